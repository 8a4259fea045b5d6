Option Compare Text

Imports NXOpen
Imports NXOpen.UF

Partial Public Class FormCharDistanceTable
    Inherits Form

    ''' <summary>
    ''' Walks the character slots TextBoxShowChar_0 to TextBoxShowChar_31 from left to right. For
    ''' each neighbouring pair it writes the scaled spacing into the box between them and colours
    ''' that box. A non-zero value gets the active colours; a zero gets the default ones. TextBox_k
    ''' holds the pair (k, k+1), so TextBox_0 to TextBox_30 cover 31 pairs. When the space option is
    ''' on and a lone space sits between two non-space characters, the value across the space goes
    ''' into TextBoxComboChar_k instead, where k is the slot before the space. Spaces at slot 0 and
    ''' slot 31 are marked only by colour, through TextBoxShowSpaceFlag1 and TextBoxShowSpaceFlag2,
    ''' which get no text. The walk stops at the first empty slot. Boxes to the right of it are not
    ''' touched by this method and keep what they held.
    ''' </summary>
    Private Sub ShowCharPairDistValueToTextBox()
        ' Both are reused for every pair. Each branch assigns them just before the lookup, so
        ' nothing carries over from one slot to the next.
        Dim valCharUnicode, valNextCharUnicode As Integer
        ' Read once at the start. Toggling the check box during the walk has no effect until the
        ' next call.
        Dim UseVarSpace As Boolean = CheckBoxUseVarSpaceChar.Checked
        ' The 1.0 never reaches a product, because every path that multiplies first assigns
        ' ScaleFactor from a slot's colour.
        Dim ScaleFactor As Double = 1.0

        ' Runs before any slot is read. Whatever it leaves in the character boxes, text and
        ' colour, is what the tests below see.
        SetTextBoxComboCharShow()

        ' If slot 0 is empty, nothing is updated at all, not even the edge flag. Each nested If
        ' repeats this for the next slot, so a filled slot after an empty one is never processed.
        If TextBoxShowChar_0.Text <> "" Then
            ' The = on System.Drawing.Color compares how the colour was made, not just its ARGB
            ' value. Color.Red and Color.FromArgb(255, 0, 0) are not equal. The second scale
            ' applies only when ForeColor was set from RTBoxMainColor2 or an identical Color
            ' value. Any other colour, including one that looks the same, selects CharDistScale.
            If TextBoxShowChar_0.ForeColor = RTBoxMainColor2 Then
                ' The scale follows the colour of the right-hand character of a pair. For example,
                ' with CharDistScale2 = 0.5 and a table value of 0.4, a slot drawn in
                ' RTBoxMainColor2 shows 0.2. A slot in any other colour uses CharDistScale.
                ScaleFactor = CharDistScale2
            Else
                ' Any slot-0 colour that is not an exact match for RTBoxMainColor2 lands here. At
                ' this level the scale feeds only the TextBoxShowSpaceFlag1 colour test, because
                ' no number is written for slot 0, and level 1 replaces it before any text is
                ' produced.
                ScaleFactor = CharDistScale
            End If

            ' A space in slot 0 is measured from the character in TextBox_Ref1 to the one in slot
            ' 1. And does not short-circuit, so every operand runs even when UseVarSpace is False.
            ' Anything added to this condition must not fail on an empty box.
            If UseVarSpace And TextBoxShowChar_0.Text = " " And
                TextBoxShowChar_1.Text <> " " And TextBox_Ref1.Text <> " " Then
                ' AscW needs a non-empty string. This branch relies on TextBox_Ref1 holding a
                ' character, because the condition only rules out a space there; AscW on an empty
                ' string raises an ArgumentException.
                valCharUnicode = AscW(TextBox_Ref1.Text)
                ' Slot 1 is compared only with a space in the condition, so it must also hold a
                ' character whenever this branch runs; its own emptiness test comes later, at
                ' level 1. The left code comes from TextBox_Ref1, not from a slot, so this edge
                ' pair spans the reference character and slot 1.
                valNextCharUnicode = AscW(TextBoxShowChar_1.Text)
                ' For this edge pair only a colour is shown. No number is written, unlike the
                ' TextBoxComboChar boxes used for spaces further along the row.
                TextBoxShowSpaceFlag1.BringToFront()
                ' Only pairs accepted by RangeInAscii reach the lookup, so neither table is
                ' indexed with codes it rejects.
                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                    ' Rounding to 12 decimals treats floating-point leftovers as zero. A scaled
                    ' value of 3E-13 rounds to 0 and gets the default colours, while 2E-12 stays
                    ' non-zero and is highlighted. The product is recomputed rather than stored,
                    ' so the text written and the colour test must be changed together.
                    If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                        ' Rounded to zero: the flag takes the same default pair of colours that a
                        ' zero-valued TextBox_k gets, so a zero edge spacing looks like any other
                        ' zero in the row.
                        TextBoxShowSpaceFlag1.BackColor = LocalDefaultTextBoxBackColor
                        TextBoxShowSpaceFlag1.ForeColor = LocalDefaultTextBoxForeColor
                    Else
                        ' Any product that survives rounding is highlighted, including a negative
                        ' one. With CharDistScale = 0.5 and a space-table entry of -0.5 the
                        ' product is -0.25, which is not 0, so the flag turns active.
                        TextBoxShowSpaceFlag1.BackColor = LocalActiveTextBoxBackColor
                        TextBoxShowSpaceFlag1.ForeColor = LocalActiveTextBoxForeColor
                    End If
                Else
                    ' A pair the table cannot serve gets the plain control background. This sets
                    ' it apart from both the zero and the non-zero colours.
                    TextBoxShowSpaceFlag1.BackColor = LocalDefaultControlBackColor
                    ' The foreground is the same default text colour as in the zero case, so only
                    ' BackColor tells a rejected edge pair apart from one that rounded to zero.
                    TextBoxShowSpaceFlag1.ForeColor = LocalDefaultTextBoxForeColor
                End If
            Else
                ' Outside the space case the flag drops behind its siblings. Its colours stay as
                ' they were last set.
                TextBoxShowSpaceFlag1.SendToBack()
            End If

            ' Slot 1 starts the first real pair, (0, 1). If slot 1 is empty, the method ends after
            ' the edge-flag check above and TextBox_0 keeps its previous state. From here each
            ' level handles slot N, either as the pair (N-1, N) or, across a space in N, as the
            ' pair (N-1, N+1).
            If TextBoxShowChar_1.Text <> "" Then

                ' ScaleFactor is reassigned from slot 1's colour. The value chosen for slot 0 is
                ' not used again.
                If TextBoxShowChar_1.ForeColor = RTBoxMainColor2 Then
                    ' Slot 1 is drawn in RTBoxMainColor2. The scale applies to whichever pair this
                    ' level writes: (0, 1) in TextBox_0 or, across a space in slot 1, (0, 2) in
                    ' TextBoxComboChar_0.
                    ScaleFactor = CharDistScale2
                Else
                    ' Every other colour. With CharDistScale = 2 and a table entry of 0.75 the box
                    ' written at this level reads 1.5; with CharDistScale = 1 the table value is
                    ' shown unchanged.
                    ScaleFactor = CharDistScale
                End If

                ' Two spaces in a row fail this test on both slots. Each space then gets ordinary
                ' pairs such as (char, space), (space, space) and (space, char) from
                ' TheTransCombStrValue.
                If UseVarSpace And TextBoxShowChar_1.Text = " " And
                    TextBoxShowChar_0.Text <> " " And TextBoxShowChar_2.Text <> " " Then
                    ' Skips over the space. The value is for the characters on either side of it,
                    ' slot 0 and slot 2, scaled by the colour of the space slot.
                    valCharUnicode = AscW(TextBoxShowChar_0.Text)
                    ' The same precondition holds for TextBoxShowChar_2. The condition rules out a
                    ' space but not an empty box, so slot 2 must hold a character whenever slot 1
                    ' is a space that passes the test.
                    valNextCharUnicode = AscW(TextBoxShowChar_2.Text)
                    ' The combo box is raised above overlapping siblings only in this branch;
                    ' every other path for slot 1 sends it back. TextBox_0 is not written on this
                    ' path, so the pair (0, 1) keeps its previous value and colours.
                    TextBoxComboChar_0.BringToFront()
                    ' The gate receives the codes on either side of the space, slots 0 and 2; the
                    ' space itself is never looked up on this path. For slots 0 to 2 holding "a",
                    ' " ", "b" it is asked about 97 and 98.
                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                        ' Double.ToString uses the current culture and the general format, which
                        ' on .NET Framework keeps 15 significant digits. The product 0.1 * 3 is
                        ' stored as 0.30000000000000004 but shows as 0.3. Under a culture with a
                        ' decimal comma, 0.25 shows as 0,25. The text may therefore read 0 while
                        ' the colour test above still finds a value that is not zero.
                        TextBoxComboChar_0.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                        ' If the lookup gave NaN, Math.Round keeps NaN, NaN = 0 is False, and the
                        ' box takes the active colours while its text shows the culture's NaN
                        ' symbol.
                        If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                            ' The text written above is not rounded. A product of 4E-13 is written
                            ' as 4E-13, yet it rounds to 0 here, so that number appears in the
                            ' default colours.
                            TextBoxComboChar_0.BackColor = LocalDefaultTextBoxBackColor
                            TextBoxComboChar_0.ForeColor = LocalDefaultTextBoxForeColor
                        Else
                            ' Any product that survives rounding, for example 1E-12 or -0.125,
                            ' takes the active colours.
                            TextBoxComboChar_0.BackColor = LocalActiveTextBoxBackColor
                            TextBoxComboChar_0.ForeColor = LocalActiveTextBoxForeColor
                        End If
                    Else
                        ' When RangeInAscii rejects the pair, Text is not updated. A number from
                        ' an earlier call can remain visible against the plain control background.
                        TextBoxComboChar_0.BackColor = LocalDefaultControlBackColor
                        ' ForeColor is the default text colour here as well; the control
                        ' background is what separates a rejected pair from a zero.
                        TextBoxComboChar_0.ForeColor = LocalDefaultTextBoxForeColor
                    End If
                Else
                    ' This is the normal case: slot 0 and slot 1 as they stand. It also covers a
                    ' space on either side whenever the space rule does not apply.
                    valCharUnicode = AscW(TextBoxShowChar_0.Text)
                    ' Slot 1 can be a space on this path when the option is off or a neighbour is
                    ' also a space; its code, 32, is then looked up in the string table like any
                    ' other character. After a handled space in slot 0, this pair is (space, slot
                    ' 1).
                    valNextCharUnicode = AscW(TextBoxShowChar_1.Text)
                    ' Unlike the space branch, a pair rejected by RangeInAscii leaves TextBox_0
                    ' untouched. Neither its text nor its colours change, so it keeps whatever it
                    ' showed before.
                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                        ' Uses the string table. TheTransCombSpaceValue is consulted only for
                        ' pairs taken across a space.
                        TextBox_0.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                        ' Math.Round(x, 12) rounds half to even by default. A product of 4E-13
                        ' becomes 0 and takes the default colours; 7E-13 becomes 1E-12 and takes
                        ' the active ones.
                        If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                            TextBox_0.BackColor = LocalDefaultTextBoxBackColor
                            TextBox_0.ForeColor = LocalDefaultTextBoxForeColor
                        Else
                            ' These colours stay on TextBox_0 across calls until this test runs
                            ' for it again; a call in which slot 1 is a handled space leaves them
                            ' as they are.
                            TextBox_0.BackColor = LocalActiveTextBoxBackColor
                            TextBox_0.ForeColor = LocalActiveTextBoxForeColor
                        End If
                    End If

                    ' Sent back whenever slot 1 is not a handled space, including when
                    ' RangeInAscii rejected the pair.
                    TextBoxComboChar_0.SendToBack()
                End If

                ' Slot 2 is reached only when slots 0 and 1 are filled. The pair (1, 2) goes to
                ' TextBox_1, or, if slot 2 is a lone space, the pair (1, 3) goes to
                ' TextBoxComboChar_1. If slot 1 was a handled space, this level still fills
                ' TextBox_1 with the pair (space, slot 2) from the string table.
                If TextBoxShowChar_2.Text <> "" Then

                    ' Slot 2's colour now sets the scale. The value chosen for slot 1 is
                    ' overwritten, so no level inherits its neighbour's scale.
                    If TextBoxShowChar_2.ForeColor = RTBoxMainColor2 Then
                        ScaleFactor = CharDistScale2
                    Else
                        ' Any colour that fails the equality above uses CharDistScale; with
                        ' CharDistScale = 0.5 and an entry of 0.25, the box for this level reads
                        ' 0.125.
                        ScaleFactor = CharDistScale
                    End If

                    ' For the row "to be" (slots 0 to 4: t, o, space, b, e) this test passes at
                    ' slot 2. Level 2 writes TextBoxComboChar_1 with (o, b), level 3 writes
                    ' TextBox_2 with (space, b), level 4 writes TextBox_3 with (b, e), and
                    ' TextBox_1 is not written in that call.
                    If UseVarSpace And TextBoxShowChar_2.Text = " " And
                        TextBoxShowChar_1.Text <> " " And TextBoxShowChar_3.Text <> " " Then
                        ' Slot 1 is filled, since level 1 ran, and is not a space, by the
                        ' condition, so this read always has a character; only the right-hand read
                        ' depends on slot 3.
                        valCharUnicode = AscW(TextBoxShowChar_1.Text)
                        ' As at slot 1, TextBoxShowChar_3 must hold a character here. Only a space
                        ' is ruled out, and AscW rejects an empty string.
                        valNextCharUnicode = AscW(TextBoxShowChar_3.Text)
                        ' Raised before RangeInAscii runs, so the box comes to the front even when
                        ' the pair is then rejected.
                        TextBoxComboChar_1.BringToFront()
                        ' Checked for the codes of slots 1 and 3; the space in slot 2 only selects
                        ' the table and, through its colour, the scale.
                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                            ' The scale was read from the space's own colour, so a space drawn in
                            ' RTBoxMainColor2 between two letters of another colour scales this
                            ' value by CharDistScale2.
                            TextBoxComboChar_1.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                            If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                ' The text set just above stays in the box; only its colours fall
                                ' back to the defaults when the product rounds to zero.
                                TextBoxComboChar_1.BackColor = LocalDefaultTextBoxBackColor
                                TextBoxComboChar_1.ForeColor = LocalDefaultTextBoxForeColor
                            Else
                                TextBoxComboChar_1.BackColor = LocalActiveTextBoxBackColor
                                TextBoxComboChar_1.ForeColor = LocalActiveTextBoxForeColor
                            End If
                        Else
                            ' A rejected pair changes only the colours of TextBoxComboChar_1; the
                            ' box is already in front from the call above.
                            TextBoxComboChar_1.BackColor = LocalDefaultControlBackColor
                            TextBoxComboChar_1.ForeColor = LocalDefaultTextBoxForeColor
                        End If
                    Else
                        ' This is the pair (1, 2) as it stands. TextBox_1 keeps its old contents
                        ' if RangeInAscii rejects it.
                        valCharUnicode = AscW(TextBoxShowChar_1.Text)
                        ' Reached when slot 2 is not a space, is a space beside another space, or
                        ' the option is off. For slots 1 to 3 holding "a", " ", " ", the pair (a,
                        ' space) is written here with codes 97 and 32.
                        valNextCharUnicode = AscW(TextBoxShowChar_2.Text)
                        ' With no Else, a rejected pair leaves TextBox_1 and its colours from the
                        ' previous call; the combo box is still sent back below.
                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                            ' With CharDistScale = 2 and a string-table entry of 0.75 for slots 1
                            ' and 2, TextBox_1 reads 1.5.
                            TextBox_1.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                            ' A product of -4E-13 rounds to negative zero, which equals 0, so tiny
                            ' negative leftovers get the default colours as well.
                            If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                TextBox_1.BackColor = LocalDefaultTextBoxBackColor
                                TextBox_1.ForeColor = LocalDefaultTextBoxForeColor
                            Else
                                TextBox_1.BackColor = LocalActiveTextBoxBackColor
                                TextBox_1.ForeColor = LocalActiveTextBoxForeColor
                            End If
                        End If

                        ' The pair (1, 3) over the space is no longer in front. TextBox_1 now
                        ' carries the value for this slot.
                        TextBoxComboChar_1.SendToBack()
                    End If

                    ' Slot 3 is reached only when slots 0 to 2 are filled. The pair (2, 3) goes to
                    ' TextBox_2, or across a lone space the pair (2, 4) goes to
                    ' TextBoxComboChar_2.
                    If TextBoxShowChar_3.Text <> "" Then

                        ' Level 3 runs with slots 0 to 3 filled; slot 4 may still be empty when
                        ' the space test below reads it.
                        If TextBoxShowChar_3.ForeColor = RTBoxMainColor2 Then
                            ScaleFactor = CharDistScale2
                        Else
                            ' With CharDistScale = 0.5, a string-table entry of 0.25 for slots 2
                            ' and 3 appears in TextBox_2 as 0.125.
                            ScaleFactor = CharDistScale
                        End If

                        ' Option Compare Text makes these = and <> tests use the current culture's
                        ' text comparison rather than a binary one, so whether slot 3 counts as a
                        ' space follows that comparison.
                        If UseVarSpace And TextBoxShowChar_3.Text = " " And
                            TextBoxShowChar_2.Text <> " " And TextBoxShowChar_4.Text <> " " Then
                            ' AscW returns the code of the first UTF-16 unit only. If slot 2 held
                            ' several characters, only the first would be looked up.
                            valCharUnicode = AscW(TextBoxShowChar_2.Text)
                            ' TextBoxShowChar_4 must hold a character here; the condition rules
                            ' out only a space.
                            valNextCharUnicode = AscW(TextBoxShowChar_4.Text)
                            ' BringToFront reorders the parent's Controls collection, so
                            ' TextBoxComboChar_2 draws above every sibling it overlaps until a
                            ' later SendToBack.
                            TextBoxComboChar_2.BringToFront()
                            ' The gate sees the codes of slots 2 and 4, the characters around the
                            ' space.
                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                ' Example: CharDistScale = 0.5 and a space-table entry of -0.5 for
                                ' slots 2 and 4 give -0.25 in TextBoxComboChar_2.
                                TextBoxComboChar_2.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                ' -0.25 survives rounding, so a negative spacing is highlighted
                                ' just like a positive one.
                                If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                    TextBoxComboChar_2.BackColor = LocalDefaultTextBoxBackColor
                                    TextBoxComboChar_2.ForeColor = LocalDefaultTextBoxForeColor
                                Else
                                    ' Active colours mark any non-zero spacing across the space in
                                    ' slot 3.
                                    TextBoxComboChar_2.BackColor = LocalActiveTextBoxBackColor
                                    TextBoxComboChar_2.ForeColor = LocalActiveTextBoxForeColor
                                End If
                            Else
                                TextBoxComboChar_2.BackColor = LocalDefaultControlBackColor
                                TextBoxComboChar_2.ForeColor = LocalDefaultTextBoxForeColor
                            End If
                        Else
                            ' This is the pair (2, 3) as it stands, including a space on either
                            ' side when the space rule does not apply.
                            valCharUnicode = AscW(TextBoxShowChar_2.Text)
                            ' For slots 2 and 3 holding "a" and "b" the string table is read at 97
                            ' and 98.
                            valNextCharUnicode = AscW(TextBoxShowChar_3.Text)
                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                ' Level 4 will replace the scale, but the product here has already
                                ' been turned into text, so nothing later in the call changes
                                ' TextBox_2.
                                TextBox_2.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                ' Rounding only affects this test; the text above keeps every
                                ' digit of the product.
                                If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                    TextBox_2.BackColor = LocalDefaultTextBoxBackColor
                                    TextBox_2.ForeColor = LocalDefaultTextBoxForeColor
                                Else
                                    TextBox_2.BackColor = LocalActiveTextBoxBackColor
                                    TextBox_2.ForeColor = LocalActiveTextBoxForeColor
                                End If
                            End If

                            ' TextBoxComboChar_2 goes behind its siblings whenever slot 3 is not a
                            ' handled space, including when the pair was rejected.
                            TextBoxComboChar_2.SendToBack()
                        End If

                        ' Slot 4 is reached only when slots 0 to 3 are filled. The pair (3, 4)
                        ' goes to TextBox_3, or across a lone space the pair (3, 5) goes to
                        ' TextBoxComboChar_3.
                        If TextBoxShowChar_4.Text <> "" Then

                            ' Slot 4's colour selects the scale for the pair (3, 4), or for (3, 5)
                            ' when slot 4 is a lone space.
                            If TextBoxShowChar_4.ForeColor = RTBoxMainColor2 Then
                                ScaleFactor = CharDistScale2
                            Else
                                ' With CharDistScale = 1, multiplying leaves the table value
                                ' exactly as stored.
                                ScaleFactor = CharDistScale
                            End If

                            ' For slots 3 to 5 holding "x", " ", "y" this passes:
                            ' TextBoxComboChar_3 gets (x, y), level 5 then writes TextBox_4 with
                            ' (space, y), and TextBox_3 is not touched in this call.
                            If UseVarSpace And TextBoxShowChar_4.Text = " " And
                                TextBoxShowChar_3.Text <> " " And TextBoxShowChar_5.Text <> " " Then
                                ' Slot 3 passed its own emptiness test at level 3 and is not a
                                ' space by this condition, so it always yields a real code here.
                                valCharUnicode = AscW(TextBoxShowChar_3.Text)
                                ' TextBoxShowChar_5 must hold a character here; the condition
                                ' rules out only a space.
                                valNextCharUnicode = AscW(TextBoxShowChar_5.Text)
                                ' Brought forward only on this path; any later call where slot 4
                                ' is not a lone space sends it back.
                                TextBoxComboChar_3.BringToFront()
                                ' The space is skipped: the gate is asked about slots 3 and 5,
                                ' neither of which is a space on this path.
                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                    ' The space table is read here and on the other lone-space
                                    ' paths only; pairs that include the space itself come from
                                    ' the string table.
                                    TextBoxComboChar_3.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                    ' The text above shows the unrounded product, so a value of
                                    ' 4E-13 is written as 4E-13 yet coloured as zero here.
                                    If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                        TextBoxComboChar_3.BackColor = LocalDefaultTextBoxBackColor
                                        TextBoxComboChar_3.ForeColor = LocalDefaultTextBoxForeColor
                                    Else
                                        TextBoxComboChar_3.BackColor = LocalActiveTextBoxBackColor
                                        TextBoxComboChar_3.ForeColor = LocalActiveTextBoxForeColor
                                    End If
                                Else
                                    ' The plain control background marks a pair (3, 5) that
                                    ' RangeInAscii rejected.
                                    TextBoxComboChar_3.BackColor = LocalDefaultControlBackColor
                                    TextBoxComboChar_3.ForeColor = LocalDefaultTextBoxForeColor
                                End If
                            Else
                                ' This is the pair (3, 4) as it stands. TextBox_3 keeps its old
                                ' contents if RangeInAscii rejects it.
                                valCharUnicode = AscW(TextBoxShowChar_3.Text)
                                ' The right-hand character is slot 4 itself; it may be a space
                                ' when the space rule did not apply, giving code 32.
                                valNextCharUnicode = AscW(TextBoxShowChar_4.Text)
                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                    ' With CharDistScale2 = 0.5 and an entry of 0.25, a slot 4
                                    ' drawn in RTBoxMainColor2 writes 0.125 into TextBox_3.
                                    TextBox_3.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                    ' 1E-12 stays 1E-12 after rounding to 12 decimals and is
                                    ' highlighted; anything below 5E-13 in size becomes 0.
                                    If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                        TextBox_3.BackColor = LocalDefaultTextBoxBackColor
                                        TextBox_3.ForeColor = LocalDefaultTextBoxForeColor
                                    Else
                                        TextBox_3.BackColor = LocalActiveTextBoxBackColor
                                        TextBox_3.ForeColor = LocalActiveTextBoxForeColor
                                    End If
                                End If

                                ' Sent back on every non-space path for slot 4, including a
                                ' rejected pair, so TextBox_3 is the box in front for this gap.
                                TextBoxComboChar_3.SendToBack()
                            End If

                            ' Slot 5 is reached only when slots 0 to 4 are filled. The pair (4, 5)
                            ' goes to TextBox_4, or across a lone space the pair (4, 6) goes to
                            ' TextBoxComboChar_4.
                            If TextBoxShowChar_5.Text <> "" Then

                                ' Level 5 replaces the scale again; the one from slot 4 is never
                                ' used for the pairs written here.
                                If TextBoxShowChar_5.ForeColor = RTBoxMainColor2 Then
                                    ScaleFactor = CharDistScale2
                                Else
                                    ' CharDistScale applies whenever slot 5's ForeColor is not
                                    ' equal to RTBoxMainColor2.
                                    ScaleFactor = CharDistScale
                                End If

                                ' Because And evaluates every operand, slot 6's Text is read here
                                ' even when UseVarSpace is False or slot 5 holds a letter.
                                If UseVarSpace And TextBoxShowChar_5.Text = " " And
                                    TextBoxShowChar_4.Text <> " " And TextBoxShowChar_6.Text <> " " Then
                                    ' valCharUnicode is overwritten before use at every level, so
                                    ' nothing from slot 4's work reaches this lookup.
                                    valCharUnicode = AscW(TextBoxShowChar_4.Text)
                                    ' TextBoxShowChar_6 must hold a character here; the condition
                                    ' rules out only a space.
                                    valNextCharUnicode = AscW(TextBoxShowChar_6.Text)
                                    ' TextBoxComboChar_4 comes forward here, while TextBox_4 is
                                    ' left as the previous call set it.
                                    TextBoxComboChar_4.BringToFront()
                                    ' Codes of slots 4 and 6 are checked.
                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                        ' Worked example: slot 5, the space, drawn in
                                        ' RTBoxMainColor2, with CharDistScale2 = 0.5 and a
                                        ' space-table entry of 0.25 for slots 4 and 6, writes
                                        ' 0.125.
                                        TextBoxComboChar_4.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                        ' Negative zero from a tiny negative product counts as
                                        ' zero in this test.
                                        If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                            TextBoxComboChar_4.BackColor = LocalDefaultTextBoxBackColor
                                            TextBoxComboChar_4.ForeColor = LocalDefaultTextBoxForeColor
                                        Else
                                            TextBoxComboChar_4.BackColor = LocalActiveTextBoxBackColor
                                            TextBoxComboChar_4.ForeColor = LocalActiveTextBoxForeColor
                                        End If
                                    Else
                                        ' Rejected: the control background, and the text from an
                                        ' earlier call if there was one.
                                        TextBoxComboChar_4.BackColor = LocalDefaultControlBackColor
                                        TextBoxComboChar_4.ForeColor = LocalDefaultTextBoxForeColor
                                    End If
                                Else
                                    ' This is the pair (4, 5) as it stands. TextBox_4 keeps its
                                    ' old contents if RangeInAscii rejects it.
                                    valCharUnicode = AscW(TextBoxShowChar_4.Text)
                                    ' Default path for slot 5. With slots 4 to 6 holding "a", " ",
                                    ' " ", the pair (a, space) is read with codes 97 and 32.
                                    valNextCharUnicode = AscW(TextBoxShowChar_5.Text)
                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                        ' With CharDistScale = 2 and an entry of 0.75 for slots 4
                                        ' and 5, TextBox_4 reads 1.5.
                                        TextBox_4.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                        ' A NaN from the string table would fail the = 0 test and
                                        ' be highlighted.
                                        If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                            TextBox_4.BackColor = LocalDefaultTextBoxBackColor
                                            TextBox_4.ForeColor = LocalDefaultTextBoxForeColor
                                        Else
                                            TextBox_4.BackColor = LocalActiveTextBoxBackColor
                                            TextBox_4.ForeColor = LocalActiveTextBoxForeColor
                                        End If
                                    End If
                                    ' Sent back whether or not TextBox_4 was written.
                                    TextBoxComboChar_4.SendToBack()
                                End If

                                ' Slot 6 is reached only when slots 0 to 5 are filled. The pair
                                ' (5, 6) goes to TextBox_5, or across a lone space the pair (5, 7)
                                ' goes to TextBoxComboChar_5.
                                If TextBoxShowChar_6.Text <> "" Then

                                    ' Slot 6 sets the scale for the pair (5, 6) or, across a lone
                                    ' space in slot 6, (5, 7).
                                    If TextBoxShowChar_6.ForeColor = RTBoxMainColor2 Then
                                        ScaleFactor = CharDistScale2
                                    Else
                                        ' With CharDistScale = 2 and an entry of -0.25, the box
                                        ' for this level reads -0.5.
                                        ScaleFactor = CharDistScale
                                    End If

                                    ' Double-space example: slots 5 to 7 hold "a", " ", " ". This
                                    ' test fails at slot 6 because slot 7 is a space, so TextBox_5
                                    ' gets (a, space); at level 7 it fails again because slot 6 is
                                    ' a space, so TextBox_6 gets (space, space).
                                    If UseVarSpace And TextBoxShowChar_6.Text = " " And
                                        TextBoxShowChar_5.Text <> " " And TextBoxShowChar_7.Text <> " " Then
                                        ' Slot 5 holds a non-space character here, by the nesting
                                        ' and by the test above.
                                        valCharUnicode = AscW(TextBoxShowChar_5.Text)
                                        ' TextBoxShowChar_7 must hold a character here; the
                                        ' condition rules out only a space.
                                        valNextCharUnicode = AscW(TextBoxShowChar_7.Text)
                                        ' Only one of TextBoxComboChar_5 and TextBox_5 is
                                        ' refreshed in a call, and this branch decides which.
                                        TextBoxComboChar_5.BringToFront()
                                        ' The gate is asked about slots 5 and 7.
                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                            ' The written text is the raw product, for example 1.5
                                            ' for CharDistScale = 2 and an entry of 0.75.
                                            TextBoxComboChar_5.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                            ' Rounded to zero: default colours, text unchanged
                                            ' from the line above.
                                            If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                TextBoxComboChar_5.BackColor = LocalDefaultTextBoxBackColor
                                                TextBoxComboChar_5.ForeColor = LocalDefaultTextBoxForeColor
                                            Else
                                                TextBoxComboChar_5.BackColor = LocalActiveTextBoxBackColor
                                                TextBoxComboChar_5.ForeColor = LocalActiveTextBoxForeColor
                                            End If
                                        Else
                                            ' ForeColor goes to the default text colour, as in the
                                            ' zero case.
                                            TextBoxComboChar_5.BackColor = LocalDefaultControlBackColor
                                            TextBoxComboChar_5.ForeColor = LocalDefaultTextBoxForeColor
                                        End If
                                    Else
                                        ' This is the pair (5, 6) as it stands. TextBox_5 keeps
                                        ' its old contents if RangeInAscii rejects it.
                                        valCharUnicode = AscW(TextBoxShowChar_5.Text)
                                        ' Slot 6 is the right-hand character; its colour has
                                        ' already chosen the scale above.
                                        valNextCharUnicode = AscW(TextBoxShowChar_6.Text)
                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                            ' The string-table entry for slots 5 and 6, multiplied
                                            ' by the scale.
                                            TextBox_5.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                            ' A product of 7E-13 rounds to 1E-12 and is
                                            ' highlighted.
                                            If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                TextBox_5.BackColor = LocalDefaultTextBoxBackColor
                                                TextBox_5.ForeColor = LocalDefaultTextBoxForeColor
                                            Else
                                                TextBox_5.BackColor = LocalActiveTextBoxBackColor
                                                TextBox_5.ForeColor = LocalActiveTextBoxForeColor
                                            End If
                                        End If
                                        ' Sends the combo box for gap 5 back; it returns only when
                                        ' slot 6 is again a lone space.
                                        TextBoxComboChar_5.SendToBack()
                                    End If

                                    ' Slot 7 is reached only when slots 0 to 6 are filled. The
                                    ' pair (6, 7) goes to TextBox_6, or across a lone space the
                                    ' pair (6, 8) goes to TextBoxComboChar_6.
                                    If TextBoxShowChar_7.Text <> "" Then

                                        ' Slot 7's colour decides the scale for gap 6.
                                        If TextBoxShowChar_7.ForeColor = RTBoxMainColor2 Then
                                            ScaleFactor = CharDistScale2
                                        Else
                                            ' With CharDistScale = 0.5, a table entry of 0.25
                                            ' shows as 0.125 at this level.
                                            ScaleFactor = CharDistScale
                                        End If

                                        ' With the option off, UseVarSpace is False and this whole
                                        ' And is False, so every space from slot 1 to slot 30
                                        ' takes the default branch and is paired directly with its
                                        ' neighbours.
                                        If UseVarSpace And TextBoxShowChar_7.Text = " " And
                                            TextBoxShowChar_6.Text <> " " And TextBoxShowChar_8.Text <> " " Then
                                            ' Slot 6 is filled and not a space, so this read has a
                                            ' character.
                                            valCharUnicode = AscW(TextBoxShowChar_6.Text)
                                            ' TextBoxShowChar_8 must hold a character here; the
                                            ' condition rules out only a space.
                                            valNextCharUnicode = AscW(TextBoxShowChar_8.Text)
                                            ' The combo box for gap 6 is raised whether or not the
                                            ' lookup below succeeds.
                                            TextBoxComboChar_6.BringToFront()
                                            ' Codes of slots 6 and 8 are checked; the space in
                                            ' slot 7 is not.
                                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                ' With CharDistScale = 1 the box shows the
                                                ' space-table entry for slots 6 and 8 unchanged.
                                                TextBoxComboChar_6.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                ' 4E-13 rounds to 0 here, while the text above still
                                                ' reads 4E-13.
                                                If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                    TextBoxComboChar_6.BackColor = LocalDefaultTextBoxBackColor
                                                    TextBoxComboChar_6.ForeColor = LocalDefaultTextBoxForeColor
                                                Else
                                                    ' Non-zero, positive or negative: active colours.
                                                    TextBoxComboChar_6.BackColor = LocalActiveTextBoxBackColor
                                                    TextBoxComboChar_6.ForeColor = LocalActiveTextBoxForeColor
                                                End If
                                            Else
                                                ' Rejected pairs (6, 8) get the control background.
                                                TextBoxComboChar_6.BackColor = LocalDefaultControlBackColor
                                                TextBoxComboChar_6.ForeColor = LocalDefaultTextBoxForeColor
                                            End If
                                        Else
                                            ' This is the pair (6, 7) as it stands. TextBox_6
                                            ' keeps its old contents if RangeInAscii rejects it.
                                            valCharUnicode = AscW(TextBoxShowChar_6.Text)
                                            ' Slot 7 is the right-hand character here, a letter or
                                            ' a space that failed the space rule.
                                            valNextCharUnicode = AscW(TextBoxShowChar_7.Text)
                                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                ' For slots 6 and 7 holding "a" and "b", the
                                                ' string-table entry at 97 and 98 times the scale is
                                                ' written.
                                                TextBox_6.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                ' -0.125 survives rounding and is highlighted.
                                                If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                    TextBox_6.BackColor = LocalDefaultTextBoxBackColor
                                                    TextBox_6.ForeColor = LocalDefaultTextBoxForeColor
                                                Else
                                                    TextBox_6.BackColor = LocalActiveTextBoxBackColor
                                                    TextBox_6.ForeColor = LocalActiveTextBoxForeColor
                                                End If
                                            End If

                                            ' The combo box for gap 6 goes back whenever slot 7 is
                                            ' not a handled space.
                                            TextBoxComboChar_6.SendToBack()
                                        End If

                                        ' Slot 8 is reached only when slots 0 to 7 are filled. The
                                        ' pair (7, 8) goes to TextBox_7, or across a lone space
                                        ' the pair (7, 9) goes to TextBoxComboChar_7.
                                        If TextBoxShowChar_8.Text <> "" Then

                                            ' Level 8 runs only with slots 0 to 8 filled.
                                            If TextBoxShowChar_8.ForeColor = RTBoxMainColor2 Then
                                                ScaleFactor = CharDistScale2
                                            Else
                                                ' With CharDistScale = 2 and an entry of 0.75, the
                                                ' box for gap 7 reads 1.5.
                                                ScaleFactor = CharDistScale
                                            End If

                                            ' Alternating example: slots 7 to 11 hold "a", " ",
                                            ' "b", " ", "c". Level 8 writes TextBoxComboChar_7
                                            ' with (a, b), level 9 writes TextBox_8 with (space,
                                            ' b), level 10 writes TextBoxComboChar_9 with (b, c),
                                            ' level 11 writes TextBox_10 with (space, c);
                                            ' TextBox_7 and TextBox_9 are not written.
                                            If UseVarSpace And TextBoxShowChar_8.Text = " " And
                                                TextBoxShowChar_7.Text <> " " And TextBoxShowChar_9.Text <> " " Then
                                                ' Slot 7 passed its own level and this test, so it
                                                ' holds a non-space character.
                                                valCharUnicode = AscW(TextBoxShowChar_7.Text)
                                                ' TextBoxShowChar_9 must hold a character here; the
                                                ' condition rules out only a space.
                                                valNextCharUnicode = AscW(TextBoxShowChar_9.Text)
                                                ' TextBoxComboChar_7 comes to the front of the
                                                ' z-order.
                                                TextBoxComboChar_7.BringToFront()
                                                ' The gate is asked about slots 7 and 9.
                                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                    ' The scale came from the space in slot 8.
                                                    TextBoxComboChar_7.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                    ' The test repeats the product written above and
                                                    ' rounds only for colouring.
                                                    If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                        ' Zero after rounding: default colours.
                                                        TextBoxComboChar_7.BackColor = LocalDefaultTextBoxBackColor
                                                        TextBoxComboChar_7.ForeColor = LocalDefaultTextBoxForeColor
                                                    Else
                                                        TextBoxComboChar_7.BackColor = LocalActiveTextBoxBackColor
                                                        TextBoxComboChar_7.ForeColor = LocalActiveTextBoxForeColor
                                                    End If
                                                Else
                                                    ' Rejected: the control background.
                                                    TextBoxComboChar_7.BackColor = LocalDefaultControlBackColor
                                                    TextBoxComboChar_7.ForeColor = LocalDefaultTextBoxForeColor
                                                End If
                                            Else
                                                ' This is the pair (7, 8) as it stands. TextBox_7
                                                ' keeps its old contents if RangeInAscii rejects it.
                                                valCharUnicode = AscW(TextBoxShowChar_7.Text)
                                                ' Slot 8 as the right-hand character, code 32 if it
                                                ' is a space that failed the rule.
                                                valNextCharUnicode = AscW(TextBoxShowChar_8.Text)
                                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                    ' With CharDistScale2 = 0.5 and an entry of 0.25, a
                                                    ' slot 8 in RTBoxMainColor2 writes 0.125.
                                                    TextBox_7.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                    ' Negative zero compares equal to 0, so -4E-13 gets
                                                    ' the default colours.
                                                    If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                        TextBox_7.BackColor = LocalDefaultTextBoxBackColor
                                                        TextBox_7.ForeColor = LocalDefaultTextBoxForeColor
                                                    Else
                                                        TextBox_7.BackColor = LocalActiveTextBoxBackColor
                                                        TextBox_7.ForeColor = LocalActiveTextBoxForeColor
                                                    End If
                                                End If

                                                ' Sent back on the default path for slot 8.
                                                TextBoxComboChar_7.SendToBack()
                                            End If

                                            ' Slot 9 is reached only when slots 0 to 8 are filled.
                                            ' The pair (8, 9) goes to TextBox_8, or across a lone
                                            ' space the pair (8, 10) goes to TextBoxComboChar_8.
                                            If TextBoxShowChar_9.Text <> "" Then

                                                ' Slot 9 selects the scale for gap 8.
                                                If TextBoxShowChar_9.ForeColor = RTBoxMainColor2 Then
                                                    ScaleFactor = CharDistScale2
                                                Else
                                                    ' CharDistScale for any colour not equal to
                                                    ' RTBoxMainColor2.
                                                    ScaleFactor = CharDistScale
                                                End If

                                                ' For slots 8 to 10 holding " ", " ", "b", the test
                                                ' fails at slot 9 because slot 8 is a space, so
                                                ' TextBox_8 gets (space, space).
                                                If UseVarSpace And TextBoxShowChar_9.Text = " " And
                                                    TextBoxShowChar_8.Text <> " " And TextBoxShowChar_10.Text <> " " Then
                                                    ' Slot 8 is filled and, by this test, not a space.
                                                    valCharUnicode = AscW(TextBoxShowChar_8.Text)
                                                    ' TextBoxShowChar_10 must hold a character here; the
                                                    ' condition rules out only a space.
                                                    valNextCharUnicode = AscW(TextBoxShowChar_10.Text)
                                                    ' The combo box for gap 8 is raised before the gate.
                                                    TextBoxComboChar_8.BringToFront()
                                                    ' Codes of slots 8 and 10 are checked.
                                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                        ' With CharDistScale = 2 and a space-table entry of
                                                        ' 0.75 for slots 8 and 10, the box reads 1.5.
                                                        TextBoxComboChar_8.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                        ' A NaN product fails the = 0 test and is
                                                        ' highlighted.
                                                        If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                            TextBoxComboChar_8.BackColor = LocalDefaultTextBoxBackColor
                                                            TextBoxComboChar_8.ForeColor = LocalDefaultTextBoxForeColor
                                                        Else
                                                            TextBoxComboChar_8.BackColor = LocalActiveTextBoxBackColor
                                                            TextBoxComboChar_8.ForeColor = LocalActiveTextBoxForeColor
                                                        End If
                                                    Else
                                                        ' Rejected: the control background for gap 8.
                                                        TextBoxComboChar_8.BackColor = LocalDefaultControlBackColor
                                                        TextBoxComboChar_8.ForeColor = LocalDefaultTextBoxForeColor
                                                    End If
                                                Else
                                                    ' This is the pair (8, 9) as it stands. TextBox_8
                                                    ' keeps its old contents if RangeInAscii rejects it.
                                                    valCharUnicode = AscW(TextBoxShowChar_8.Text)
                                                    ' Default pair for slot 9, read from the string
                                                    ' table.
                                                    valNextCharUnicode = AscW(TextBoxShowChar_9.Text)
                                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                        ' The product of the scale and the string-table
                                                        ' entry for slots 8 and 9 becomes the text of
                                                        ' TextBox_8.
                                                        TextBox_8.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                        ' 7E-13 rounds to 1E-12 and is highlighted; 4E-13
                                                        ' rounds to 0.
                                                        If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                            TextBox_8.BackColor = LocalDefaultTextBoxBackColor
                                                            TextBox_8.ForeColor = LocalDefaultTextBoxForeColor
                                                        Else
                                                            TextBox_8.BackColor = LocalActiveTextBoxBackColor
                                                            TextBox_8.ForeColor = LocalActiveTextBoxForeColor
                                                        End If
                                                    End If
                                                    ' The combo box for gap 8 drops behind its siblings.
                                                    TextBoxComboChar_8.SendToBack()
                                                End If

                                                ' Slot 10 is reached only when slots 0 to 9 are
                                                ' filled. The pair (9, 10) goes to TextBox_9, or
                                                ' across a lone space the pair (9, 11) goes to
                                                ' TextBoxComboChar_9.
                                                If TextBoxShowChar_10.Text <> "" Then

                                                    ' Slot 10's colour sets the scale for gap 9.
                                                    If TextBoxShowChar_10.ForeColor = RTBoxMainColor2 Then
                                                        ScaleFactor = CharDistScale2
                                                    Else
                                                        ' With CharDistScale = 0.5 and an entry of -0.5, the
                                                        ' box for gap 9 reads -0.25.
                                                        ScaleFactor = CharDistScale
                                                    End If

                                                    ' For slots 9 to 11 holding "a", " ", "b", the space
                                                    ' table gives the pair (a, b) to TextBoxComboChar_9.
                                                    If UseVarSpace And TextBoxShowChar_10.Text = " " And
                                                        TextBoxShowChar_9.Text <> " " And TextBoxShowChar_11.Text <> " " Then
                                                        ' Slot 9 holds a non-space character here.
                                                        valCharUnicode = AscW(TextBoxShowChar_9.Text)
                                                        ' TextBoxShowChar_11 must hold a character here; the
                                                        ' condition rules out only a space.
                                                        valNextCharUnicode = AscW(TextBoxShowChar_11.Text)
                                                        ' Raised ahead of the gate.
                                                        TextBoxComboChar_9.BringToFront()
                                                        ' The gate is asked about slots 9 and 11.
                                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                            ' The text is the unrounded product.
                                                            TextBoxComboChar_9.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                            ' -0.25 survives rounding, so it is highlighted.
                                                            If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                TextBoxComboChar_9.BackColor = LocalDefaultTextBoxBackColor
                                                                TextBoxComboChar_9.ForeColor = LocalDefaultTextBoxForeColor
                                                            Else
                                                                TextBoxComboChar_9.BackColor = LocalActiveTextBoxBackColor
                                                                TextBoxComboChar_9.ForeColor = LocalActiveTextBoxForeColor
                                                            End If
                                                        Else
                                                            ' Rejected pairs get the control background.
                                                            TextBoxComboChar_9.BackColor = LocalDefaultControlBackColor
                                                            TextBoxComboChar_9.ForeColor = LocalDefaultTextBoxForeColor
                                                        End If
                                                    Else
                                                        ' This is the pair (9, 10) as it stands. TextBox_9
                                                        ' keeps its old contents if RangeInAscii rejects it.
                                                        valCharUnicode = AscW(TextBoxShowChar_9.Text)
                                                        ' Slot 10 is the right-hand character on this path.
                                                        valNextCharUnicode = AscW(TextBoxShowChar_10.Text)
                                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                            ' With CharDistScale2 = 3 and an entry of 0.5, a
                                                            ' slot 10 in RTBoxMainColor2 gives TextBox_9 the
                                                            ' text 1.5.
                                                            TextBox_9.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                            ' Colours follow the product rounded to 12 decimals.
                                                            If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                TextBox_9.BackColor = LocalDefaultTextBoxBackColor
                                                                TextBox_9.ForeColor = LocalDefaultTextBoxForeColor
                                                            Else
                                                                TextBox_9.BackColor = LocalActiveTextBoxBackColor
                                                                TextBox_9.ForeColor = LocalActiveTextBoxForeColor
                                                            End If
                                                        End If

                                                        ' Sent back whenever slot 10 is not a handled space.
                                                        TextBoxComboChar_9.SendToBack()
                                                    End If

                                                    ' Slot 11 is reached only when slots 0 to 10 are
                                                    ' filled. The pair (10, 11) goes to TextBox_10, or
                                                    ' across a lone space the pair (10, 12) goes to
                                                    ' TextBoxComboChar_10.
                                                    If TextBoxShowChar_11.Text <> "" Then

                                                        ' Slot 11 selects the scale for gap 10.
                                                        If TextBoxShowChar_11.ForeColor = RTBoxMainColor2 Then
                                                            ScaleFactor = CharDistScale2
                                                        Else
                                                            ' With CharDistScale = 1 the table value is shown
                                                            ' unchanged.
                                                            ScaleFactor = CharDistScale
                                                        End If

                                                        ' For slots 10 to 12 holding "a", " ", "b" and the
                                                        ' option on, this passes and gap 10 shows the pair
                                                        ' (a, b).
                                                        If UseVarSpace And TextBoxShowChar_11.Text = " " And
                                                            TextBoxShowChar_10.Text <> " " And TextBoxShowChar_12.Text <> " " Then
                                                            ' Only the first UTF-16 unit of slot 10 is used.
                                                            valCharUnicode = AscW(TextBoxShowChar_10.Text)
                                                            ' TextBoxShowChar_12 must hold a character here; the
                                                            ' condition rules out only a space.
                                                            valNextCharUnicode = AscW(TextBoxShowChar_12.Text)
                                                            ' TextBoxComboChar_10 comes to the front; TextBox_10
                                                            ' keeps its last value.
                                                            TextBoxComboChar_10.BringToFront()
                                                            ' Codes of slots 10 and 12 are checked.
                                                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                ' The space in slot 11 supplied the scale for this
                                                                ' value.
                                                                TextBoxComboChar_10.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                ' 4E-13 rounds to 0 here even though its text reads
                                                                ' 4E-13.
                                                                If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                    TextBoxComboChar_10.BackColor = LocalDefaultTextBoxBackColor
                                                                    TextBoxComboChar_10.ForeColor = LocalDefaultTextBoxForeColor
                                                                Else
                                                                    TextBoxComboChar_10.BackColor = LocalActiveTextBoxBackColor
                                                                    TextBoxComboChar_10.ForeColor = LocalActiveTextBoxForeColor
                                                                End If
                                                            Else
                                                                ' Rejected: the control background.
                                                                TextBoxComboChar_10.BackColor = LocalDefaultControlBackColor
                                                                TextBoxComboChar_10.ForeColor = LocalDefaultTextBoxForeColor
                                                            End If
                                                        Else
                                                            ' This is the pair (10, 11) as it stands. TextBox_10
                                                            ' keeps its old contents if RangeInAscii rejects it.
                                                            valCharUnicode = AscW(TextBoxShowChar_10.Text)
                                                            ' Slot 11 may be a space here with code 32.
                                                            valNextCharUnicode = AscW(TextBoxShowChar_11.Text)
                                                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                ' The string-table value for slots 10 and 11,
                                                                ' scaled, becomes the text.
                                                                TextBox_10.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                ' -0.125 stays non-zero after rounding.
                                                                If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                    TextBox_10.BackColor = LocalDefaultTextBoxBackColor
                                                                    TextBox_10.ForeColor = LocalDefaultTextBoxForeColor
                                                                Else
                                                                    TextBox_10.BackColor = LocalActiveTextBoxBackColor
                                                                    TextBox_10.ForeColor = LocalActiveTextBoxForeColor
                                                                End If
                                                            End If

                                                            ' The combo box for gap 10 goes back.
                                                            TextBoxComboChar_10.SendToBack()
                                                        End If

                                                        ' Slot 12 is reached only when slots 0 to 11 are
                                                        ' filled. The pair (11, 12) goes to TextBox_11, or
                                                        ' across a lone space the pair (11, 13) goes to
                                                        ' TextBoxComboChar_11.
                                                        If TextBoxShowChar_12.Text <> "" Then

                                                            ' Slot 12's colour selects the scale for gap 11.
                                                            If TextBoxShowChar_12.ForeColor = RTBoxMainColor2 Then
                                                                ScaleFactor = CharDistScale2
                                                            Else
                                                                ' With CharDistScale = 2 and an entry of 0.75, gap
                                                                ' 11 reads 1.5.
                                                                ScaleFactor = CharDistScale
                                                            End If

                                                            ' If slot 12 is a lone space at the end of the row,
                                                            ' slot 13 is empty and passes the <> " " test, so
                                                            ' the AscW call below receives an empty string; the
                                                            ' option relies on a space before slot 31 always
                                                            ' having a filled slot after it.
                                                            If UseVarSpace And TextBoxShowChar_12.Text = " " And
                                                                TextBoxShowChar_11.Text <> " " And TextBoxShowChar_13.Text <> " " Then
                                                                ' Slot 11 holds a non-space character here.
                                                                valCharUnicode = AscW(TextBoxShowChar_11.Text)
                                                                ' TextBoxShowChar_13 must hold a character here; the
                                                                ' condition rules out only a space.
                                                                valNextCharUnicode = AscW(TextBoxShowChar_13.Text)
                                                                ' Raised before the gate runs.
                                                                TextBoxComboChar_11.BringToFront()
                                                                ' Codes of slots 11 and 13 are checked.
                                                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                    ' With CharDistScale2 = 0.5 and a space-table entry
                                                                    ' of 0.25 for a space in RTBoxMainColor2, the box
                                                                    ' reads 0.125.
                                                                    TextBoxComboChar_11.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                    ' A tiny negative product becomes negative zero and
                                                                    ' counts as zero.
                                                                    If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                        TextBoxComboChar_11.BackColor = LocalDefaultTextBoxBackColor
                                                                        TextBoxComboChar_11.ForeColor = LocalDefaultTextBoxForeColor
                                                                    Else
                                                                        TextBoxComboChar_11.BackColor = LocalActiveTextBoxBackColor
                                                                        TextBoxComboChar_11.ForeColor = LocalActiveTextBoxForeColor
                                                                    End If
                                                                Else
                                                                    ' Rejected: the control background.
                                                                    TextBoxComboChar_11.BackColor = LocalDefaultControlBackColor
                                                                    TextBoxComboChar_11.ForeColor = LocalDefaultTextBoxForeColor
                                                                End If
                                                            Else
                                                                ' This is the pair (11, 12) as it stands. TextBox_11
                                                                ' keeps its old contents if RangeInAscii rejects it.
                                                                valCharUnicode = AscW(TextBoxShowChar_11.Text)
                                                                ' Default pair for slot 12.
                                                                valNextCharUnicode = AscW(TextBoxShowChar_12.Text)
                                                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                    ' The string-table entry for slots 11 and 12 times
                                                                    ' the scale.
                                                                    TextBox_11.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                    ' 7E-13 rounds to 1E-12 and takes the active
                                                                    ' colours.
                                                                    If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                        TextBox_11.BackColor = LocalDefaultTextBoxBackColor
                                                                        TextBox_11.ForeColor = LocalDefaultTextBoxForeColor
                                                                    Else
                                                                        TextBox_11.BackColor = LocalActiveTextBoxBackColor
                                                                        TextBox_11.ForeColor = LocalActiveTextBoxForeColor
                                                                    End If
                                                                End If

                                                                ' Sent back on the default path.
                                                                TextBoxComboChar_11.SendToBack()
                                                            End If

                                                            ' Slot 13 is reached only when slots 0 to 12 are
                                                            ' filled. The pair (12, 13) goes to TextBox_12, or
                                                            ' across a lone space the pair (12, 14) goes to
                                                            ' TextBoxComboChar_12.
                                                            If TextBoxShowChar_13.Text <> "" Then

                                                                ' Slot 13 selects the scale for gap 12.
                                                                If TextBoxShowChar_13.ForeColor = RTBoxMainColor2 Then
                                                                    ScaleFactor = CharDistScale2
                                                                Else
                                                                    ' CharDistScale for any colour that is not exactly
                                                                    ' RTBoxMainColor2.
                                                                    ScaleFactor = CharDistScale
                                                                End If

                                                                ' For slots 12 to 14 holding " ", " ", " ", all
                                                                ' three spaces fail the test, and the gaps get
                                                                ' (space, space) pairs from the string table.
                                                                If UseVarSpace And TextBoxShowChar_13.Text = " " And
                                                                    TextBoxShowChar_12.Text <> " " And TextBoxShowChar_14.Text <> " " Then
                                                                    ' Slot 12 holds a non-space character here.
                                                                    valCharUnicode = AscW(TextBoxShowChar_12.Text)
                                                                    ' TextBoxShowChar_14 must hold a character here; the
                                                                    ' condition rules out only a space.
                                                                    valNextCharUnicode = AscW(TextBoxShowChar_14.Text)
                                                                    ' The combo box for gap 12 comes forward.
                                                                    TextBoxComboChar_12.BringToFront()
                                                                    ' The gate is asked about slots 12 and 14.
                                                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                        ' The text is the product of the scale from slot 13
                                                                        ' and the space-table entry.
                                                                        TextBoxComboChar_12.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                        ' A NaN product fails the = 0 test and is
                                                                        ' highlighted.
                                                                        If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                            TextBoxComboChar_12.BackColor = LocalDefaultTextBoxBackColor
                                                                            TextBoxComboChar_12.ForeColor = LocalDefaultTextBoxForeColor
                                                                        Else
                                                                            TextBoxComboChar_12.BackColor = LocalActiveTextBoxBackColor
                                                                            TextBoxComboChar_12.ForeColor = LocalActiveTextBoxForeColor
                                                                        End If
                                                                    Else
                                                                        ' Rejected: the control background.
                                                                        TextBoxComboChar_12.BackColor = LocalDefaultControlBackColor
                                                                        TextBoxComboChar_12.ForeColor = LocalDefaultTextBoxForeColor
                                                                    End If
                                                                Else
                                                                    ' This is the pair (12, 13) as it stands. TextBox_12
                                                                    ' keeps its old contents if RangeInAscii rejects it.
                                                                    valCharUnicode = AscW(TextBoxShowChar_12.Text)
                                                                    ' Slot 13 is the right-hand character.
                                                                    valNextCharUnicode = AscW(TextBoxShowChar_13.Text)
                                                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                        ' With CharDistScale = 0.5 and an entry of 0.25 for
                                                                        ' slots 12 and 13, TextBox_12 reads 0.125.
                                                                        TextBox_12.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                        ' Colours follow the rounded product.
                                                                        If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                            TextBox_12.BackColor = LocalDefaultTextBoxBackColor
                                                                            TextBox_12.ForeColor = LocalDefaultTextBoxForeColor
                                                                        Else
                                                                            TextBox_12.BackColor = LocalActiveTextBoxBackColor
                                                                            TextBox_12.ForeColor = LocalActiveTextBoxForeColor
                                                                        End If
                                                                    End If

                                                                    ' The combo box for gap 12 goes back.
                                                                    TextBoxComboChar_12.SendToBack()
                                                                End If

                                                                ' Slot 14 is reached only when slots 0 to 13 are
                                                                ' filled. The pair (13, 14) goes to TextBox_13, or
                                                                ' across a lone space the pair (13, 15) goes to
                                                                ' TextBoxComboChar_13.
                                                                If TextBoxShowChar_14.Text <> "" Then

                                                                    ' Slot 14's colour sets the scale for gap 13.
                                                                    If TextBoxShowChar_14.ForeColor = RTBoxMainColor2 Then
                                                                        ScaleFactor = CharDistScale2
                                                                    Else
                                                                        ' With CharDistScale = 2 and an entry of -0.25, gap
                                                                        ' 13 reads -0.5.
                                                                        ScaleFactor = CharDistScale
                                                                    End If

                                                                    ' For slots 13 to 15 holding "a", " ", "b", this
                                                                    ' passes; TextBox_13 is then left as the previous
                                                                    ' call set it, and level 15 writes TextBox_14 with
                                                                    ' (space, b).
                                                                    If UseVarSpace And TextBoxShowChar_14.Text = " " And
                                                                        TextBoxShowChar_13.Text <> " " And TextBoxShowChar_15.Text <> " " Then
                                                                        ' Slot 13 holds a non-space character here.
                                                                        valCharUnicode = AscW(TextBoxShowChar_13.Text)
                                                                        ' TextBoxShowChar_15 must hold a character here; the
                                                                        ' condition rules out only a space.
                                                                        valNextCharUnicode = AscW(TextBoxShowChar_15.Text)
                                                                        ' TextBoxComboChar_13 comes forward whether or not
                                                                        ' the gate accepts.
                                                                        TextBoxComboChar_13.BringToFront()
                                                                        ' Codes of slots 13 and 15 are checked.
                                                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                            ' The scale was taken from the space in slot 14.
                                                                            TextBoxComboChar_13.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                            ' -0.5 survives rounding and is highlighted.
                                                                            If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                TextBoxComboChar_13.BackColor = LocalDefaultTextBoxBackColor
                                                                                TextBoxComboChar_13.ForeColor = LocalDefaultTextBoxForeColor
                                                                            Else
                                                                                TextBoxComboChar_13.BackColor = LocalActiveTextBoxBackColor
                                                                                TextBoxComboChar_13.ForeColor = LocalActiveTextBoxForeColor
                                                                            End If
                                                                        Else
                                                                            ' Rejected: the control background.
                                                                            TextBoxComboChar_13.BackColor = LocalDefaultControlBackColor
                                                                            TextBoxComboChar_13.ForeColor = LocalDefaultTextBoxForeColor
                                                                        End If
                                                                    Else
                                                                        ' This is the pair (13, 14) as it stands. TextBox_13
                                                                        ' keeps its old contents if RangeInAscii rejects it.
                                                                        valCharUnicode = AscW(TextBoxShowChar_13.Text)
                                                                        ' Slot 14 as the right-hand character, code 32 if it
                                                                        ' is a space.
                                                                        valNextCharUnicode = AscW(TextBoxShowChar_14.Text)
                                                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                            ' The string-table entry for slots 13 and 14 times
                                                                            ' the scale.
                                                                            TextBox_13.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                            ' 4E-13 rounds to 0.
                                                                            If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                TextBox_13.BackColor = LocalDefaultTextBoxBackColor
                                                                                TextBox_13.ForeColor = LocalDefaultTextBoxForeColor
                                                                            Else
                                                                                TextBox_13.BackColor = LocalActiveTextBoxBackColor
                                                                                TextBox_13.ForeColor = LocalActiveTextBoxForeColor
                                                                            End If
                                                                        End If
                                                                        ' Sent back on the default path for slot 14.
                                                                        TextBoxComboChar_13.SendToBack()
                                                                    End If

                                                                    ' Slot 15 is reached only when slots 0 to 14 are
                                                                    ' filled. The pair (14, 15) goes to TextBox_14, or
                                                                    ' across a lone space the pair (14, 16) goes to
                                                                    ' TextBoxComboChar_14.
                                                                    If TextBoxShowChar_15.Text <> "" Then

                                                                        ' Slot 15 selects the scale for gap 14.
                                                                        If TextBoxShowChar_15.ForeColor = RTBoxMainColor2 Then
                                                                            ScaleFactor = CharDistScale2
                                                                        Else
                                                                            ' With CharDistScale = 1 the table value is shown as
                                                                            ' stored.
                                                                            ScaleFactor = CharDistScale
                                                                        End If

                                                                        ' For slots 14 to 16 holding "a", " ", "b", the pair
                                                                        ' (a, b) goes to TextBoxComboChar_14.
                                                                        If UseVarSpace And TextBoxShowChar_15.Text = " " And
                                                                            TextBoxShowChar_14.Text <> " " And TextBoxShowChar_16.Text <> " " Then
                                                                            ' Slot 14 holds a non-space character here.
                                                                            valCharUnicode = AscW(TextBoxShowChar_14.Text)
                                                                            ' TextBoxShowChar_16 must hold a character here; the
                                                                            ' condition rules out only a space.
                                                                            valNextCharUnicode = AscW(TextBoxShowChar_16.Text)
                                                                            ' Each BringToFront moves the box to the front of
                                                                            ' its parent's Controls collection.
                                                                            TextBoxComboChar_14.BringToFront()
                                                                            ' The gate is asked about slots 14 and 16.
                                                                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                ' With CharDistScale = 2 and a space-table entry of
                                                                                ' 0.75, the box reads 1.5.
                                                                                TextBoxComboChar_14.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                ' 7E-13 rounds to 1E-12 and is highlighted.
                                                                                If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                    TextBoxComboChar_14.BackColor = LocalDefaultTextBoxBackColor
                                                                                    TextBoxComboChar_14.ForeColor = LocalDefaultTextBoxForeColor
                                                                                Else
                                                                                    TextBoxComboChar_14.BackColor = LocalActiveTextBoxBackColor
                                                                                    TextBoxComboChar_14.ForeColor = LocalActiveTextBoxForeColor
                                                                                End If
                                                                            Else
                                                                                ' Rejected: the control background.
                                                                                TextBoxComboChar_14.BackColor = LocalDefaultControlBackColor
                                                                                TextBoxComboChar_14.ForeColor = LocalDefaultTextBoxForeColor
                                                                            End If
                                                                        Else
                                                                            ' This is the pair (14, 15) as it stands. TextBox_14
                                                                            ' keeps its old contents if RangeInAscii rejects it.
                                                                            valCharUnicode = AscW(TextBoxShowChar_14.Text)
                                                                            ' Slot 15 is the right-hand character.
                                                                            valNextCharUnicode = AscW(TextBoxShowChar_15.Text)
                                                                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                ' With CharDistScale2 = 0.5 and an entry of 0.25, a
                                                                                ' slot 15 in RTBoxMainColor2 gives 0.125.
                                                                                TextBox_14.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                ' Negative zero counts as zero.
                                                                                If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                    TextBox_14.BackColor = LocalDefaultTextBoxBackColor
                                                                                    TextBox_14.ForeColor = LocalDefaultTextBoxForeColor
                                                                                Else
                                                                                    TextBox_14.BackColor = LocalActiveTextBoxBackColor
                                                                                    TextBox_14.ForeColor = LocalActiveTextBoxForeColor
                                                                                End If
                                                                            End If
                                                                            ' The combo box for gap 14 goes back.
                                                                            TextBoxComboChar_14.SendToBack()
                                                                        End If

                                                                        ' Slot 16 is reached only when slots 0 to 15 are
                                                                        ' filled. The pair (15, 16) goes to TextBox_15, or
                                                                        ' across a lone space the pair (15, 17) goes to
                                                                        ' TextBoxComboChar_15.
                                                                        If TextBoxShowChar_16.Text <> "" Then

                                                                            ' Slot 16's colour selects the scale for gap 15.
                                                                            If TextBoxShowChar_16.ForeColor = RTBoxMainColor2 Then
                                                                                ScaleFactor = CharDistScale2
                                                                            Else
                                                                                ' CharDistScale for every colour except
                                                                                ' RTBoxMainColor2.
                                                                                ScaleFactor = CharDistScale
                                                                            End If

                                                                            ' For slots 15 to 17 holding "a", " ", " ", the test
                                                                            ' fails and TextBox_15 gets (a, space).
                                                                            If UseVarSpace And TextBoxShowChar_16.Text = " " And
                                                                                TextBoxShowChar_15.Text <> " " And TextBoxShowChar_17.Text <> " " Then
                                                                                ' Slot 15 holds a non-space character here.
                                                                                valCharUnicode = AscW(TextBoxShowChar_15.Text)
                                                                                ' TextBoxShowChar_17 must hold a character here; the
                                                                                ' condition rules out only a space.
                                                                                valNextCharUnicode = AscW(TextBoxShowChar_17.Text)
                                                                                ' Raised ahead of the gate.
                                                                                TextBoxComboChar_15.BringToFront()
                                                                                ' Codes of slots 15 and 17 are checked.
                                                                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                    ' The text is the unrounded product.
                                                                                    TextBoxComboChar_15.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                    ' A NaN product is highlighted.
                                                                                    If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                        TextBoxComboChar_15.BackColor = LocalDefaultTextBoxBackColor
                                                                                        TextBoxComboChar_15.ForeColor = LocalDefaultTextBoxForeColor
                                                                                    Else
                                                                                        TextBoxComboChar_15.BackColor = LocalActiveTextBoxBackColor
                                                                                        TextBoxComboChar_15.ForeColor = LocalActiveTextBoxForeColor
                                                                                    End If
                                                                                Else
                                                                                    ' Rejected: the control background.
                                                                                    TextBoxComboChar_15.BackColor = LocalDefaultControlBackColor
                                                                                    TextBoxComboChar_15.ForeColor = LocalDefaultTextBoxForeColor
                                                                                End If
                                                                            Else
                                                                                ' This is the pair (15, 16) as it stands. TextBox_15
                                                                                ' keeps its old contents if RangeInAscii rejects it.
                                                                                valCharUnicode = AscW(TextBoxShowChar_15.Text)
                                                                                ' Slot 16 may be a space on this path.
                                                                                valNextCharUnicode = AscW(TextBoxShowChar_16.Text)
                                                                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                    ' The string-table value for slots 15 and 16,
                                                                                    ' scaled.
                                                                                    TextBox_15.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                    ' -0.125 survives rounding.
                                                                                    If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                        TextBox_15.BackColor = LocalDefaultTextBoxBackColor
                                                                                        TextBox_15.ForeColor = LocalDefaultTextBoxForeColor
                                                                                    Else
                                                                                        TextBox_15.BackColor = LocalActiveTextBoxBackColor
                                                                                        TextBox_15.ForeColor = LocalActiveTextBoxForeColor
                                                                                    End If
                                                                                End If
                                                                                ' The combo box for gap 15 goes back.
                                                                                TextBoxComboChar_15.SendToBack()
                                                                            End If

                                                                            ' Slot 17 is reached only when slots 0 to 16 are
                                                                            ' filled. The pair (16, 17) goes to TextBox_16, or
                                                                            ' across a lone space the pair (16, 18) goes to
                                                                            ' TextBoxComboChar_16.
                                                                            If TextBoxShowChar_17.Text <> "" Then

                                                                                ' Slot 17 selects the scale for gap 16.
                                                                                If TextBoxShowChar_17.ForeColor = RTBoxMainColor2 Then
                                                                                    ScaleFactor = CharDistScale2
                                                                                Else
                                                                                    ' With CharDistScale = 0.5 and an entry of -0.5, gap
                                                                                    ' 16 reads -0.25.
                                                                                    ScaleFactor = CharDistScale
                                                                                End If

                                                                                ' For slots 16 to 18 holding "a", " ", "b", gap 16
                                                                                ' shows (a, b), and level 18 writes TextBox_17 with
                                                                                ' (space, b).
                                                                                If UseVarSpace And TextBoxShowChar_17.Text = " " And
                                                                                    TextBoxShowChar_16.Text <> " " And TextBoxShowChar_18.Text <> " " Then
                                                                                    ' Slot 16 holds a non-space character here.
                                                                                    valCharUnicode = AscW(TextBoxShowChar_16.Text)
                                                                                    ' TextBoxShowChar_18 must hold a character here; the
                                                                                    ' condition rules out only a space.
                                                                                    valNextCharUnicode = AscW(TextBoxShowChar_18.Text)
                                                                                    ' The combo box for gap 16 comes forward.
                                                                                    TextBoxComboChar_16.BringToFront()
                                                                                    ' The gate is asked about slots 16 and 18.
                                                                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                        ' With CharDistScale2 = 0.5 and an entry of 0.25 for
                                                                                        ' a space in RTBoxMainColor2, the box reads 0.125.
                                                                                        TextBoxComboChar_16.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                        ' 4E-13 rounds to 0.
                                                                                        If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                            TextBoxComboChar_16.BackColor = LocalDefaultTextBoxBackColor
                                                                                            TextBoxComboChar_16.ForeColor = LocalDefaultTextBoxForeColor
                                                                                        Else
                                                                                            TextBoxComboChar_16.BackColor = LocalActiveTextBoxBackColor
                                                                                            TextBoxComboChar_16.ForeColor = LocalActiveTextBoxForeColor
                                                                                        End If
                                                                                    Else
                                                                                        ' Rejected: the control background.
                                                                                        TextBoxComboChar_16.BackColor = LocalDefaultControlBackColor
                                                                                        TextBoxComboChar_16.ForeColor = LocalDefaultTextBoxForeColor
                                                                                    End If
                                                                                Else
                                                                                    ' This is the pair (16, 17) as it stands. TextBox_16
                                                                                    ' keeps its old contents if RangeInAscii rejects it.
                                                                                    valCharUnicode = AscW(TextBoxShowChar_16.Text)
                                                                                    ' Slot 17 is the right-hand character.
                                                                                    valNextCharUnicode = AscW(TextBoxShowChar_17.Text)
                                                                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                        ' With CharDistScale = 2 and an entry of 0.75,
                                                                                        ' TextBox_16 reads 1.5.
                                                                                        TextBox_16.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                        ' Colours follow the rounded product.
                                                                                        If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                            TextBox_16.BackColor = LocalDefaultTextBoxBackColor
                                                                                            TextBox_16.ForeColor = LocalDefaultTextBoxForeColor
                                                                                        Else
                                                                                            TextBox_16.BackColor = LocalActiveTextBoxBackColor
                                                                                            TextBox_16.ForeColor = LocalActiveTextBoxForeColor
                                                                                        End If
                                                                                    End If

                                                                                    ' The combo box for gap 16 goes back.
                                                                                    TextBoxComboChar_16.SendToBack()
                                                                                End If

                                                                                ' Slot 18 is reached only when slots 0 to 17 are
                                                                                ' filled. The pair (17, 18) goes to TextBox_17, or
                                                                                ' across a lone space the pair (17, 19) goes to
                                                                                ' TextBoxComboChar_17.
                                                                                If TextBoxShowChar_18.Text <> "" Then

                                                                                    ' Slot 18 sets the scale for gap 17.
                                                                                    If TextBoxShowChar_18.ForeColor = RTBoxMainColor2 Then
                                                                                        ScaleFactor = CharDistScale2
                                                                                    Else
                                                                                        ' With CharDistScale = 1 the table value is
                                                                                        ' unchanged.
                                                                                        ScaleFactor = CharDistScale
                                                                                    End If

                                                                                    ' With the option on, a lone space in slot 18 moves
                                                                                    ' gap 17's value into TextBoxComboChar_17.
                                                                                    If UseVarSpace And TextBoxShowChar_18.Text = " " And
                                                                                        TextBoxShowChar_17.Text <> " " And TextBoxShowChar_19.Text <> " " Then
                                                                                        ' Slot 17 holds a non-space character here.
                                                                                        valCharUnicode = AscW(TextBoxShowChar_17.Text)
                                                                                        ' TextBoxShowChar_19 must hold a character here; the
                                                                                        ' condition rules out only a space.
                                                                                        valNextCharUnicode = AscW(TextBoxShowChar_19.Text)
                                                                                        ' Raised ahead of the gate.
                                                                                        TextBoxComboChar_17.BringToFront()
                                                                                        ' Codes of slots 17 and 19 are checked.
                                                                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                            ' The scale was taken from the space in slot 18.
                                                                                            TextBoxComboChar_17.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                            ' -0.25 survives rounding.
                                                                                            If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                TextBoxComboChar_17.BackColor = LocalDefaultTextBoxBackColor
                                                                                                TextBoxComboChar_17.ForeColor = LocalDefaultTextBoxForeColor
                                                                                            Else
                                                                                                TextBoxComboChar_17.BackColor = LocalActiveTextBoxBackColor
                                                                                                TextBoxComboChar_17.ForeColor = LocalActiveTextBoxForeColor
                                                                                            End If
                                                                                        Else
                                                                                            ' Rejected: the control background.
                                                                                            TextBoxComboChar_17.BackColor = LocalDefaultControlBackColor
                                                                                            TextBoxComboChar_17.ForeColor = LocalDefaultTextBoxForeColor
                                                                                        End If
                                                                                    Else
                                                                                        ' This is the pair (17, 18) as it stands. TextBox_17
                                                                                        ' keeps its old contents if RangeInAscii rejects it.
                                                                                        valCharUnicode = AscW(TextBoxShowChar_17.Text)
                                                                                        ' Slot 18 is the right-hand character, code 32 if it
                                                                                        ' is a space.
                                                                                        valNextCharUnicode = AscW(TextBoxShowChar_18.Text)
                                                                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                            ' The string-table value for slots 17 and 18,
                                                                                            ' scaled.
                                                                                            TextBox_17.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                            ' 7E-13 rounds to 1E-12.
                                                                                            If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                TextBox_17.BackColor = LocalDefaultTextBoxBackColor
                                                                                                TextBox_17.ForeColor = LocalDefaultTextBoxForeColor
                                                                                            Else
                                                                                                TextBox_17.BackColor = LocalActiveTextBoxBackColor
                                                                                                TextBox_17.ForeColor = LocalActiveTextBoxForeColor
                                                                                            End If
                                                                                        End If
                                                                                        ' The combo box for gap 17 goes back.
                                                                                        TextBoxComboChar_17.SendToBack()
                                                                                    End If

                                                                                    ' Slot 19 is reached only when slots 0 to 18 are
                                                                                    ' filled. The pair (18, 19) goes to TextBox_18, or
                                                                                    ' across a lone space the pair (18, 20) goes to
                                                                                    ' TextBoxComboChar_18.
                                                                                    If TextBoxShowChar_19.Text <> "" Then

                                                                                        ' Slot 19 selects the scale for gap 18.
                                                                                        If TextBoxShowChar_19.ForeColor = RTBoxMainColor2 Then
                                                                                            ScaleFactor = CharDistScale2
                                                                                        Else
                                                                                            ' CharDistScale for any colour not equal to
                                                                                            ' RTBoxMainColor2.
                                                                                            ScaleFactor = CharDistScale
                                                                                        End If

                                                                                        ' For slots 18 to 20 holding " ", " ", "b", the test
                                                                                        ' fails because slot 18 is a space.
                                                                                        If UseVarSpace And TextBoxShowChar_19.Text = " " And
                                                                                            TextBoxShowChar_18.Text <> " " And TextBoxShowChar_20.Text <> " " Then
                                                                                            ' Slot 18 holds a non-space character here.
                                                                                            valCharUnicode = AscW(TextBoxShowChar_18.Text)
                                                                                            ' TextBoxShowChar_20 must hold a character here; the
                                                                                            ' condition rules out only a space.
                                                                                            valNextCharUnicode = AscW(TextBoxShowChar_20.Text)
                                                                                            ' The combo box for gap 18 comes forward.
                                                                                            TextBoxComboChar_18.BringToFront()
                                                                                            ' The gate is asked about slots 18 and 20.
                                                                                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                ' With CharDistScale = 2 and an entry of 0.75, the
                                                                                                ' box reads 1.5.
                                                                                                TextBoxComboChar_18.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                ' A NaN product is highlighted.
                                                                                                If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                    TextBoxComboChar_18.BackColor = LocalDefaultTextBoxBackColor
                                                                                                    TextBoxComboChar_18.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                Else
                                                                                                    TextBoxComboChar_18.BackColor = LocalActiveTextBoxBackColor
                                                                                                    TextBoxComboChar_18.ForeColor = LocalActiveTextBoxForeColor
                                                                                                End If
                                                                                            Else
                                                                                                ' Rejected: the control background.
                                                                                                TextBoxComboChar_18.BackColor = LocalDefaultControlBackColor
                                                                                                TextBoxComboChar_18.ForeColor = LocalDefaultTextBoxForeColor
                                                                                            End If
                                                                                        Else
                                                                                            ' This is the pair (18, 19) as it stands. TextBox_18
                                                                                            ' keeps its old contents if RangeInAscii rejects it.
                                                                                            valCharUnicode = AscW(TextBoxShowChar_18.Text)
                                                                                            ' Slot 19 is the right-hand character.
                                                                                            valNextCharUnicode = AscW(TextBoxShowChar_19.Text)
                                                                                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                ' With CharDistScale = 0.5 and an entry of 0.25,
                                                                                                ' TextBox_18 reads 0.125.
                                                                                                TextBox_18.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                ' Negative zero counts as zero.
                                                                                                If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                    TextBox_18.BackColor = LocalDefaultTextBoxBackColor
                                                                                                    TextBox_18.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                Else
                                                                                                    TextBox_18.BackColor = LocalActiveTextBoxBackColor
                                                                                                    TextBox_18.ForeColor = LocalActiveTextBoxForeColor
                                                                                                End If
                                                                                            End If
                                                                                            ' The combo box for gap 18 goes back.
                                                                                            TextBoxComboChar_18.SendToBack()
                                                                                        End If

                                                                                        ' Slot 20 is reached only when slots 0 to 19 are
                                                                                        ' filled. The pair (19, 20) goes to TextBox_19, or
                                                                                        ' across a lone space the pair (19, 21) goes to
                                                                                        ' TextBoxComboChar_19.
                                                                                        If TextBoxShowChar_20.Text <> "" Then

                                                                                            ' Slot 20 selects the scale for gap 19.
                                                                                            If TextBoxShowChar_20.ForeColor = RTBoxMainColor2 Then
                                                                                                ScaleFactor = CharDistScale2
                                                                                            Else
                                                                                                ' With CharDistScale = 2 and an entry of -0.25, gap
                                                                                                ' 19 reads -0.5.
                                                                                                ScaleFactor = CharDistScale
                                                                                            End If

                                                                                            ' For slots 19 to 21 holding "a", " ", "b", gap 19
                                                                                            ' shows (a, b) in its combo box.
                                                                                            If UseVarSpace And TextBoxShowChar_20.Text = " " And
                                                                                                TextBoxShowChar_19.Text <> " " And TextBoxShowChar_21.Text <> " " Then
                                                                                                ' Slot 19 holds a non-space character here.
                                                                                                valCharUnicode = AscW(TextBoxShowChar_19.Text)
                                                                                                ' TextBoxShowChar_21 must hold a character here; the
                                                                                                ' condition rules out only a space.
                                                                                                valNextCharUnicode = AscW(TextBoxShowChar_21.Text)
                                                                                                ' Raised ahead of the gate.
                                                                                                TextBoxComboChar_19.BringToFront()
                                                                                                ' Codes of slots 19 and 21 are checked.
                                                                                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                    ' The text is the unrounded product.
                                                                                                    TextBoxComboChar_19.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                    ' 4E-13 rounds to 0.
                                                                                                    If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                        TextBoxComboChar_19.BackColor = LocalDefaultTextBoxBackColor
                                                                                                        TextBoxComboChar_19.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                    Else
                                                                                                        TextBoxComboChar_19.BackColor = LocalActiveTextBoxBackColor
                                                                                                        TextBoxComboChar_19.ForeColor = LocalActiveTextBoxForeColor
                                                                                                    End If
                                                                                                Else
                                                                                                    ' Rejected: the control background.
                                                                                                    TextBoxComboChar_19.BackColor = LocalDefaultControlBackColor
                                                                                                    TextBoxComboChar_19.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                End If
                                                                                            Else
                                                                                                ' This is the pair (19, 20) as it stands. TextBox_19
                                                                                                ' keeps its old contents if RangeInAscii rejects it.
                                                                                                valCharUnicode = AscW(TextBoxShowChar_19.Text)
                                                                                                ' Slot 20 may be a space on this path.
                                                                                                valNextCharUnicode = AscW(TextBoxShowChar_20.Text)
                                                                                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                    ' The string-table value for slots 19 and 20,
                                                                                                    ' scaled.
                                                                                                    TextBox_19.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                    ' -0.5 survives rounding.
                                                                                                    If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                        TextBox_19.BackColor = LocalDefaultTextBoxBackColor
                                                                                                        TextBox_19.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                    Else
                                                                                                        TextBox_19.BackColor = LocalActiveTextBoxBackColor
                                                                                                        TextBox_19.ForeColor = LocalActiveTextBoxForeColor
                                                                                                    End If
                                                                                                End If
                                                                                                ' The combo box for gap 19 goes back.
                                                                                                TextBoxComboChar_19.SendToBack()
                                                                                            End If

                                                                                            ' Slot 21 is reached only when slots 0 to 20 are
                                                                                            ' filled. The pair (20, 21) goes to TextBox_20, or
                                                                                            ' across a lone space the pair (20, 22) goes to
                                                                                            ' TextBoxComboChar_20.
                                                                                            If TextBoxShowChar_21.Text <> "" Then

                                                                                                ' Slot 21 selects the scale for gap 20.
                                                                                                If TextBoxShowChar_21.ForeColor = RTBoxMainColor2 Then
                                                                                                    ScaleFactor = CharDistScale2
                                                                                                Else
                                                                                                    ' With CharDistScale = 1 the table value is
                                                                                                    ' unchanged.
                                                                                                    ScaleFactor = CharDistScale
                                                                                                End If

                                                                                                ' For slots 20 to 22 holding "a", " ", " ", the test
                                                                                                ' fails and TextBox_20 gets (a, space).
                                                                                                If UseVarSpace And TextBoxShowChar_21.Text = " " And
                                                                                                    TextBoxShowChar_20.Text <> " " And TextBoxShowChar_22.Text <> " " Then
                                                                                                    ' Slot 20 holds a non-space character here.
                                                                                                    valCharUnicode = AscW(TextBoxShowChar_20.Text)
                                                                                                    ' TextBoxShowChar_22 must hold a character here; the
                                                                                                    ' condition rules out only a space.
                                                                                                    valNextCharUnicode = AscW(TextBoxShowChar_22.Text)
                                                                                                    ' The combo box for gap 20 comes forward.
                                                                                                    TextBoxComboChar_20.BringToFront()
                                                                                                    ' The gate is asked about slots 20 and 22.
                                                                                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                        ' With CharDistScale2 = 0.5 and an entry of 0.25,
                                                                                                        ' the box reads 0.125.
                                                                                                        TextBoxComboChar_20.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                        ' 7E-13 rounds to 1E-12.
                                                                                                        If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                            TextBoxComboChar_20.BackColor = LocalDefaultTextBoxBackColor
                                                                                                            TextBoxComboChar_20.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                        Else
                                                                                                            TextBoxComboChar_20.BackColor = LocalActiveTextBoxBackColor
                                                                                                            TextBoxComboChar_20.ForeColor = LocalActiveTextBoxForeColor
                                                                                                        End If
                                                                                                    Else
                                                                                                        ' Rejected: the control background.
                                                                                                        TextBoxComboChar_20.BackColor = LocalDefaultControlBackColor
                                                                                                        TextBoxComboChar_20.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                    End If
                                                                                                Else
                                                                                                    ' This is the pair (20, 21) as it stands. TextBox_20
                                                                                                    ' keeps its old contents if RangeInAscii rejects it.
                                                                                                    valCharUnicode = AscW(TextBoxShowChar_20.Text)
                                                                                                    ' Slot 21 is the right-hand character.
                                                                                                    valNextCharUnicode = AscW(TextBoxShowChar_21.Text)
                                                                                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                        ' With CharDistScale = 2 and an entry of 0.75,
                                                                                                        ' TextBox_20 reads 1.5.
                                                                                                        TextBox_20.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                        ' Colours follow the rounded product.
                                                                                                        If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                            TextBox_20.BackColor = LocalDefaultTextBoxBackColor
                                                                                                            TextBox_20.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                        Else
                                                                                                            TextBox_20.BackColor = LocalActiveTextBoxBackColor
                                                                                                            TextBox_20.ForeColor = LocalActiveTextBoxForeColor
                                                                                                        End If
                                                                                                    End If
                                                                                                    ' The combo box for gap 20 goes back.
                                                                                                    TextBoxComboChar_20.SendToBack()
                                                                                                End If

                                                                                                ' Slot 22 is reached only when slots 0 to 21 are
                                                                                                ' filled. The pair (21, 22) goes to TextBox_21, or
                                                                                                ' across a lone space the pair (21, 23) goes to
                                                                                                ' TextBoxComboChar_21.
                                                                                                If TextBoxShowChar_22.Text <> "" Then

                                                                                                    ' Slot 22 selects the scale for gap 21.
                                                                                                    If TextBoxShowChar_22.ForeColor = RTBoxMainColor2 Then
                                                                                                        ScaleFactor = CharDistScale2
                                                                                                    Else
                                                                                                        ' CharDistScale for any colour not equal to
                                                                                                        ' RTBoxMainColor2.
                                                                                                        ScaleFactor = CharDistScale
                                                                                                    End If

                                                                                                    ' With the option on, a lone space in slot 22 moves
                                                                                                    ' gap 21's value into TextBoxComboChar_21.
                                                                                                    If UseVarSpace And TextBoxShowChar_22.Text = " " And
                                                                                                        TextBoxShowChar_21.Text <> " " And TextBoxShowChar_23.Text <> " " Then
                                                                                                        ' Slot 21 holds a non-space character here.
                                                                                                        valCharUnicode = AscW(TextBoxShowChar_21.Text)
                                                                                                        ' TextBoxShowChar_23 must hold a character here; the
                                                                                                        ' condition rules out only a space.
                                                                                                        valNextCharUnicode = AscW(TextBoxShowChar_23.Text)
                                                                                                        ' Raised ahead of the gate.
                                                                                                        TextBoxComboChar_21.BringToFront()
                                                                                                        ' Codes of slots 21 and 23 are checked.
                                                                                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                            ' The scale was taken from the space in slot 22.
                                                                                                            TextBoxComboChar_21.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                            ' A NaN product is highlighted.
                                                                                                            If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                TextBoxComboChar_21.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                TextBoxComboChar_21.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                            Else
                                                                                                                TextBoxComboChar_21.BackColor = LocalActiveTextBoxBackColor
                                                                                                                TextBoxComboChar_21.ForeColor = LocalActiveTextBoxForeColor
                                                                                                            End If
                                                                                                        Else
                                                                                                            ' Rejected: the control background.
                                                                                                            TextBoxComboChar_21.BackColor = LocalDefaultControlBackColor
                                                                                                            TextBoxComboChar_21.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                        End If
                                                                                                    Else
                                                                                                        ' This is the pair (21, 22) as it stands. TextBox_21
                                                                                                        ' keeps its old contents if RangeInAscii rejects it.
                                                                                                        valCharUnicode = AscW(TextBoxShowChar_21.Text)
                                                                                                        ' Slot 22 is the right-hand character.
                                                                                                        valNextCharUnicode = AscW(TextBoxShowChar_22.Text)
                                                                                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                            ' The string-table value for slots 21 and 22,
                                                                                                            ' scaled.
                                                                                                            TextBox_21.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                            ' 4E-13 rounds to 0.
                                                                                                            If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                TextBox_21.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                TextBox_21.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                            Else
                                                                                                                TextBox_21.BackColor = LocalActiveTextBoxBackColor
                                                                                                                TextBox_21.ForeColor = LocalActiveTextBoxForeColor
                                                                                                            End If
                                                                                                        End If
                                                                                                        ' The combo box for gap 21 goes back.
                                                                                                        TextBoxComboChar_21.SendToBack()
                                                                                                    End If

                                                                                                    ' Slot 23 is reached only when slots 0 to 22 are
                                                                                                    ' filled. The pair (22, 23) goes to TextBox_22, or
                                                                                                    ' across a lone space the pair (22, 24) goes to
                                                                                                    ' TextBoxComboChar_22.
                                                                                                    If TextBoxShowChar_23.Text <> "" Then

                                                                                                        ' Slot 23 selects the scale for gap 22.
                                                                                                        If TextBoxShowChar_23.ForeColor = RTBoxMainColor2 Then
                                                                                                            ScaleFactor = CharDistScale2
                                                                                                        Else
                                                                                                            ' With CharDistScale = 0.5 and an entry of -0.5, gap
                                                                                                            ' 22 reads -0.25.
                                                                                                            ScaleFactor = CharDistScale
                                                                                                        End If

                                                                                                        ' For slots 22 to 24 holding "a", " ", "b", gap 22
                                                                                                        ' shows (a, b).
                                                                                                        If UseVarSpace And TextBoxShowChar_23.Text = " " And
                                                                                                        TextBoxShowChar_22.Text <> " " And TextBoxShowChar_24.Text <> " " Then
                                                                                                            ' Slot 22 holds a non-space character here.
                                                                                                            valCharUnicode = AscW(TextBoxShowChar_22.Text)
                                                                                                            ' TextBoxShowChar_24 must hold a character here; the
                                                                                                            ' condition rules out only a space.
                                                                                                            valNextCharUnicode = AscW(TextBoxShowChar_24.Text)
                                                                                                            ' The combo box for gap 22 comes forward.
                                                                                                            TextBoxComboChar_22.BringToFront()
                                                                                                            ' The gate is asked about slots 22 and 24.
                                                                                                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                ' The text is the unrounded product.
                                                                                                                TextBoxComboChar_22.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                ' -0.25 survives rounding.
                                                                                                                If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                    TextBoxComboChar_22.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                    TextBoxComboChar_22.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                Else
                                                                                                                    TextBoxComboChar_22.BackColor = LocalActiveTextBoxBackColor
                                                                                                                    TextBoxComboChar_22.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                End If
                                                                                                            Else
                                                                                                                ' Rejected: the control background.
                                                                                                                TextBoxComboChar_22.BackColor = LocalDefaultControlBackColor
                                                                                                                TextBoxComboChar_22.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                            End If
                                                                                                        Else
                                                                                                            ' This is the pair (22, 23) as it stands. TextBox_22
                                                                                                            ' keeps its old contents if RangeInAscii rejects it.
                                                                                                            valCharUnicode = AscW(TextBoxShowChar_22.Text)
                                                                                                            ' Slot 23 may be a space on this path.
                                                                                                            valNextCharUnicode = AscW(TextBoxShowChar_23.Text)
                                                                                                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                ' With CharDistScale = 2 and an entry of 0.75,
                                                                                                                ' TextBox_22 reads 1.5.
                                                                                                                TextBox_22.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                ' Negative zero counts as zero.
                                                                                                                If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                    TextBox_22.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                    TextBox_22.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                Else
                                                                                                                    TextBox_22.BackColor = LocalActiveTextBoxBackColor
                                                                                                                    TextBox_22.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                End If
                                                                                                            End If
                                                                                                            ' The combo box for gap 22 goes back.
                                                                                                            TextBoxComboChar_22.SendToBack()
                                                                                                        End If

                                                                                                        ' Slot 24 is reached only when slots 0 to 23 are
                                                                                                        ' filled. The pair (23, 24) goes to TextBox_23, or
                                                                                                        ' across a lone space the pair (23, 25) goes to
                                                                                                        ' TextBoxComboChar_23.
                                                                                                        If TextBoxShowChar_24.Text <> "" Then

                                                                                                            ' Slot 24 selects the scale for gap 23.
                                                                                                            If TextBoxShowChar_24.ForeColor = RTBoxMainColor2 Then
                                                                                                                ScaleFactor = CharDistScale2
                                                                                                            Else
                                                                                                                ' With CharDistScale = 1 the table value is
                                                                                                                ' unchanged.
                                                                                                                ScaleFactor = CharDistScale
                                                                                                            End If

                                                                                                            ' For slots 23 to 25 holding " ", " ", "b", the test
                                                                                                            ' fails because slot 23 is a space.
                                                                                                            If UseVarSpace And TextBoxShowChar_24.Text = " " And
                                                                                                                TextBoxShowChar_23.Text <> " " And TextBoxShowChar_25.Text <> " " Then
                                                                                                                ' Slot 23 holds a non-space character here.
                                                                                                                valCharUnicode = AscW(TextBoxShowChar_23.Text)
                                                                                                                ' TextBoxShowChar_25 must hold a character here; the
                                                                                                                ' condition rules out only a space.
                                                                                                                valNextCharUnicode = AscW(TextBoxShowChar_25.Text)
                                                                                                                ' Raised ahead of the gate.
                                                                                                                TextBoxComboChar_23.BringToFront()
                                                                                                                ' Codes of slots 23 and 25 are checked.
                                                                                                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                    ' With CharDistScale2 = 0.5 and an entry of 0.25,
                                                                                                                    ' the box reads 0.125.
                                                                                                                    TextBoxComboChar_23.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                    ' 7E-13 rounds to 1E-12.
                                                                                                                    If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                        TextBoxComboChar_23.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                        TextBoxComboChar_23.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                    Else
                                                                                                                        TextBoxComboChar_23.BackColor = LocalActiveTextBoxBackColor
                                                                                                                        TextBoxComboChar_23.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                    End If
                                                                                                                Else
                                                                                                                    ' Rejected: the control background.
                                                                                                                    TextBoxComboChar_23.BackColor = LocalDefaultControlBackColor
                                                                                                                    TextBoxComboChar_23.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                End If
                                                                                                            Else
                                                                                                                ' This is the pair (23, 24) as it stands. TextBox_23
                                                                                                                ' keeps its old contents if RangeInAscii rejects it.
                                                                                                                valCharUnicode = AscW(TextBoxShowChar_23.Text)
                                                                                                                ' Slot 24 is the right-hand character.
                                                                                                                valNextCharUnicode = AscW(TextBoxShowChar_24.Text)
                                                                                                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                    ' The string-table value for slots 23 and 24,
                                                                                                                    ' scaled.
                                                                                                                    TextBox_23.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                    ' Colours follow the rounded product.
                                                                                                                    If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                        TextBox_23.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                        TextBox_23.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                    Else
                                                                                                                        TextBox_23.BackColor = LocalActiveTextBoxBackColor
                                                                                                                        TextBox_23.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                    End If
                                                                                                                End If
                                                                                                                ' The combo box for gap 23 goes back.
                                                                                                                TextBoxComboChar_23.SendToBack()
                                                                                                            End If

                                                                                                            ' Slot 25 is reached only when slots 0 to 24 are
                                                                                                            ' filled. The pair (24, 25) goes to TextBox_24, or
                                                                                                            ' across a lone space the pair (24, 26) goes to
                                                                                                            ' TextBoxComboChar_24.
                                                                                                            If TextBoxShowChar_25.Text <> "" Then

                                                                                                                ' Slot 25 selects the scale for gap 24.
                                                                                                                If TextBoxShowChar_25.ForeColor = RTBoxMainColor2 Then
                                                                                                                    ScaleFactor = CharDistScale2
                                                                                                                Else
                                                                                                                    ' CharDistScale for any colour not equal to
                                                                                                                    ' RTBoxMainColor2.
                                                                                                                    ScaleFactor = CharDistScale
                                                                                                                End If

                                                                                                                ' With the option on, a lone space in slot 25 moves
                                                                                                                ' gap 24's value into TextBoxComboChar_24.
                                                                                                                If UseVarSpace And TextBoxShowChar_25.Text = " " And
                                                                                                                    TextBoxShowChar_24.Text <> " " And TextBoxShowChar_26.Text <> " " Then
                                                                                                                    ' Slot 24 holds a non-space character here.
                                                                                                                    valCharUnicode = AscW(TextBoxShowChar_24.Text)
                                                                                                                    ' TextBoxShowChar_26 must hold a character here; the
                                                                                                                    ' condition rules out only a space.
                                                                                                                    valNextCharUnicode = AscW(TextBoxShowChar_26.Text)
                                                                                                                    ' The combo box for gap 24 comes forward.
                                                                                                                    TextBoxComboChar_24.BringToFront()
                                                                                                                    ' The gate is asked about slots 24 and 26.
                                                                                                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                        ' The scale was taken from the space in slot 25.
                                                                                                                        TextBoxComboChar_24.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                        ' A NaN product is highlighted.
                                                                                                                        If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                            TextBoxComboChar_24.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                            TextBoxComboChar_24.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                        Else
                                                                                                                            TextBoxComboChar_24.BackColor = LocalActiveTextBoxBackColor
                                                                                                                            TextBoxComboChar_24.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                        End If
                                                                                                                    Else
                                                                                                                        ' Rejected: the control background.
                                                                                                                        TextBoxComboChar_24.BackColor = LocalDefaultControlBackColor
                                                                                                                        TextBoxComboChar_24.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                    End If
                                                                                                                Else
                                                                                                                    ' This is the pair (24, 25) as it stands. TextBox_24
                                                                                                                    ' keeps its old contents if RangeInAscii rejects it.
                                                                                                                    valCharUnicode = AscW(TextBoxShowChar_24.Text)
                                                                                                                    ' Slot 25 is the right-hand character.
                                                                                                                    valNextCharUnicode = AscW(TextBoxShowChar_25.Text)
                                                                                                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                        ' With CharDistScale = 0.5 and an entry of 0.25,
                                                                                                                        ' TextBox_24 reads 0.125.
                                                                                                                        TextBox_24.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                        ' 4E-13 rounds to 0.
                                                                                                                        If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                            TextBox_24.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                            TextBox_24.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                        Else
                                                                                                                            TextBox_24.BackColor = LocalActiveTextBoxBackColor
                                                                                                                            TextBox_24.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                        End If
                                                                                                                    End If
                                                                                                                    ' The combo box for gap 24 goes back.
                                                                                                                    TextBoxComboChar_24.SendToBack()
                                                                                                                End If

                                                                                                                ' Slot 26 is reached only when slots 0 to 25 are
                                                                                                                ' filled. The pair (25, 26) goes to TextBox_25, or
                                                                                                                ' across a lone space the pair (25, 27) goes to
                                                                                                                ' TextBoxComboChar_25.
                                                                                                                If TextBoxShowChar_26.Text <> "" Then

                                                                                                                    ' Slot 26 selects the scale for gap 25.
                                                                                                                    If TextBoxShowChar_26.ForeColor = RTBoxMainColor2 Then
                                                                                                                        ScaleFactor = CharDistScale2
                                                                                                                    Else
                                                                                                                        ' With CharDistScale = 2 and an entry of -0.25, gap
                                                                                                                        ' 25 reads -0.5.
                                                                                                                        ScaleFactor = CharDistScale
                                                                                                                    End If

                                                                                                                    ' For slots 25 to 27 holding "a", " ", "b", gap 25
                                                                                                                    ' shows (a, b).
                                                                                                                    If UseVarSpace And TextBoxShowChar_26.Text = " " And
                                                                                                                        TextBoxShowChar_25.Text <> " " And TextBoxShowChar_27.Text <> " " Then
                                                                                                                        ' Slot 25 holds a non-space character here.
                                                                                                                        valCharUnicode = AscW(TextBoxShowChar_25.Text)
                                                                                                                        ' TextBoxShowChar_27 must hold a character here; the
                                                                                                                        ' condition rules out only a space.
                                                                                                                        valNextCharUnicode = AscW(TextBoxShowChar_27.Text)
                                                                                                                        ' Raised ahead of the gate.
                                                                                                                        TextBoxComboChar_25.BringToFront()
                                                                                                                        ' Codes of slots 25 and 27 are checked.
                                                                                                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                            ' The text is the unrounded product.
                                                                                                                            TextBoxComboChar_25.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                            ' -0.5 survives rounding.
                                                                                                                            If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                                TextBoxComboChar_25.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                                TextBoxComboChar_25.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                            Else
                                                                                                                                TextBoxComboChar_25.BackColor = LocalActiveTextBoxBackColor
                                                                                                                                TextBoxComboChar_25.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                            End If
                                                                                                                        Else
                                                                                                                            ' Rejected: the control background.
                                                                                                                            TextBoxComboChar_25.BackColor = LocalDefaultControlBackColor
                                                                                                                            TextBoxComboChar_25.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                        End If
                                                                                                                    Else
                                                                                                                        ' This is the pair (25, 26) as it stands. TextBox_25
                                                                                                                        ' keeps its old contents if RangeInAscii rejects it.
                                                                                                                        valCharUnicode = AscW(TextBoxShowChar_25.Text)
                                                                                                                        ' Slot 26 may be a space on this path.
                                                                                                                        valNextCharUnicode = AscW(TextBoxShowChar_26.Text)
                                                                                                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                            ' With CharDistScale = 2 and an entry of 0.75,
                                                                                                                            ' TextBox_25 reads 1.5.
                                                                                                                            TextBox_25.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                            ' Negative zero counts as zero.
                                                                                                                            If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                                TextBox_25.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                                TextBox_25.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                            Else
                                                                                                                                TextBox_25.BackColor = LocalActiveTextBoxBackColor
                                                                                                                                TextBox_25.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                            End If
                                                                                                                        End If
                                                                                                                        ' The combo box for gap 25 goes back.
                                                                                                                        TextBoxComboChar_25.SendToBack()
                                                                                                                    End If

                                                                                                                    ' Slot 27 is reached only when slots 0 to 26 are
                                                                                                                    ' filled. The pair (26, 27) goes to TextBox_26, or
                                                                                                                    ' across a lone space the pair (26, 28) goes to
                                                                                                                    ' TextBoxComboChar_26.
                                                                                                                    If TextBoxShowChar_27.Text <> "" Then

                                                                                                                        ' Slot 27 selects the scale for gap 26.
                                                                                                                        If TextBoxShowChar_27.ForeColor = RTBoxMainColor2 Then
                                                                                                                            ScaleFactor = CharDistScale2
                                                                                                                        Else
                                                                                                                            ' With CharDistScale = 1 the table value is
                                                                                                                            ' unchanged.
                                                                                                                            ScaleFactor = CharDistScale
                                                                                                                        End If

                                                                                                                        ' For slots 26 to 28 holding "a", " ", " ", the test
                                                                                                                        ' fails and TextBox_26 gets (a, space).
                                                                                                                        If UseVarSpace And TextBoxShowChar_27.Text = " " And
                                                                                                                            TextBoxShowChar_26.Text <> " " And TextBoxShowChar_28.Text <> " " Then
                                                                                                                            ' Slot 26 holds a non-space character here.
                                                                                                                            valCharUnicode = AscW(TextBoxShowChar_26.Text)
                                                                                                                            ' TextBoxShowChar_28 must hold a character here; the
                                                                                                                            ' condition rules out only a space.
                                                                                                                            valNextCharUnicode = AscW(TextBoxShowChar_28.Text)
                                                                                                                            ' The combo box for gap 26 comes forward.
                                                                                                                            TextBoxComboChar_26.BringToFront()
                                                                                                                            ' The gate is asked about slots 26 and 28.
                                                                                                                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                                ' With CharDistScale2 = 0.5 and an entry of 0.25,
                                                                                                                                ' the box reads 0.125.
                                                                                                                                TextBoxComboChar_26.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                                ' 7E-13 rounds to 1E-12.
                                                                                                                                If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                                    TextBoxComboChar_26.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                                    TextBoxComboChar_26.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                Else
                                                                                                                                    TextBoxComboChar_26.BackColor = LocalActiveTextBoxBackColor
                                                                                                                                    TextBoxComboChar_26.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                                End If
                                                                                                                            Else
                                                                                                                                ' Rejected: the control background.
                                                                                                                                TextBoxComboChar_26.BackColor = LocalDefaultControlBackColor
                                                                                                                                TextBoxComboChar_26.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                            End If
                                                                                                                        Else
                                                                                                                            ' This is the pair (26, 27) as it stands. TextBox_26
                                                                                                                            ' keeps its old contents if RangeInAscii rejects it.
                                                                                                                            valCharUnicode = AscW(TextBoxShowChar_26.Text)
                                                                                                                            ' Slot 27 is the right-hand character.
                                                                                                                            valNextCharUnicode = AscW(TextBoxShowChar_27.Text)
                                                                                                                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                                ' The string-table value for slots 26 and 27,
                                                                                                                                ' scaled.
                                                                                                                                TextBox_26.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                                ' Colours follow the rounded product.
                                                                                                                                If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                                    TextBox_26.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                                    TextBox_26.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                Else
                                                                                                                                    TextBox_26.BackColor = LocalActiveTextBoxBackColor
                                                                                                                                    TextBox_26.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                                End If
                                                                                                                            End If
                                                                                                                            ' The combo box for gap 26 goes back.
                                                                                                                            TextBoxComboChar_26.SendToBack()
                                                                                                                        End If

                                                                                                                        ' Slot 28 is reached only when slots 0 to 27 are
                                                                                                                        ' filled. The pair (27, 28) goes to TextBox_27, or
                                                                                                                        ' across a lone space the pair (27, 29) goes to
                                                                                                                        ' TextBoxComboChar_27.
                                                                                                                        If TextBoxShowChar_28.Text <> "" Then

                                                                                                                            ' Slot 28 selects the scale for gap 27.
                                                                                                                            If TextBoxShowChar_28.ForeColor = RTBoxMainColor2 Then
                                                                                                                                ScaleFactor = CharDistScale2
                                                                                                                            Else
                                                                                                                                ' CharDistScale for any colour not equal to
                                                                                                                                ' RTBoxMainColor2.
                                                                                                                                ScaleFactor = CharDistScale
                                                                                                                            End If

                                                                                                                            ' With the option on, a lone space in slot 28 moves
                                                                                                                            ' gap 27's value into TextBoxComboChar_27.
                                                                                                                            If UseVarSpace And TextBoxShowChar_28.Text = " " And
                                                                                                                                TextBoxShowChar_27.Text <> " " And TextBoxShowChar_29.Text <> " " Then
                                                                                                                                ' Slot 27 holds a non-space character here.
                                                                                                                                valCharUnicode = AscW(TextBoxShowChar_27.Text)
                                                                                                                                ' TextBoxShowChar_29 must hold a character here; the
                                                                                                                                ' condition rules out only a space.
                                                                                                                                valNextCharUnicode = AscW(TextBoxShowChar_29.Text)
                                                                                                                                ' Raised ahead of the gate.
                                                                                                                                TextBoxComboChar_27.BringToFront()
                                                                                                                                ' Codes of slots 27 and 29 are checked.
                                                                                                                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                                    ' The scale was taken from the space in slot 28.
                                                                                                                                    TextBoxComboChar_27.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                                    ' A NaN product is highlighted.
                                                                                                                                    If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                                        TextBoxComboChar_27.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                                        TextBoxComboChar_27.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                    Else
                                                                                                                                        TextBoxComboChar_27.BackColor = LocalActiveTextBoxBackColor
                                                                                                                                        TextBoxComboChar_27.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                                    End If
                                                                                                                                Else
                                                                                                                                    ' Rejected: the control background.
                                                                                                                                    TextBoxComboChar_27.BackColor = LocalDefaultControlBackColor
                                                                                                                                    TextBoxComboChar_27.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                End If
                                                                                                                            Else
                                                                                                                                ' This is the pair (27, 28) as it stands. TextBox_27
                                                                                                                                ' keeps its old contents if RangeInAscii rejects it.
                                                                                                                                valCharUnicode = AscW(TextBoxShowChar_27.Text)
                                                                                                                                ' Slot 28 is the right-hand character, code 32 if it
                                                                                                                                ' is a space.
                                                                                                                                valNextCharUnicode = AscW(TextBoxShowChar_28.Text)
                                                                                                                                If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                                    ' With CharDistScale = 0.5 and an entry of 0.25,
                                                                                                                                    ' TextBox_27 reads 0.125.
                                                                                                                                    TextBox_27.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                                    ' 4E-13 rounds to 0.
                                                                                                                                    If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                                        TextBox_27.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                                        TextBox_27.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                    Else
                                                                                                                                        TextBox_27.BackColor = LocalActiveTextBoxBackColor
                                                                                                                                        TextBox_27.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                                    End If
                                                                                                                                End If
                                                                                                                                ' The combo box for gap 27 goes back.
                                                                                                                                TextBoxComboChar_27.SendToBack()
                                                                                                                            End If

                                                                                                                            ' Slot 29 is reached only when slots 0 to 28 are
                                                                                                                            ' filled. The pair (28, 29) goes to TextBox_28, or
                                                                                                                            ' across a lone space the pair (28, 30) goes to
                                                                                                                            ' TextBoxComboChar_28.
                                                                                                                            If TextBoxShowChar_29.Text <> "" Then

                                                                                                                                ' Slot 29 selects the scale for gap 28.
                                                                                                                                If TextBoxShowChar_29.ForeColor = RTBoxMainColor2 Then
                                                                                                                                    ScaleFactor = CharDistScale2
                                                                                                                                Else
                                                                                                                                    ' With CharDistScale = 0.5 and an entry of -0.5, gap
                                                                                                                                    ' 28 reads -0.25.
                                                                                                                                    ScaleFactor = CharDistScale
                                                                                                                                End If

                                                                                                                                ' For slots 28 to 30 holding "a", " ", "b", gap 28
                                                                                                                                ' shows (a, b), and level 30 writes TextBox_29 with
                                                                                                                                ' (space, b).
                                                                                                                                If UseVarSpace And TextBoxShowChar_29.Text = " " And
                                                                                                                                    TextBoxShowChar_28.Text <> " " And TextBoxShowChar_30.Text <> " " Then
                                                                                                                                    ' Slot 28 holds a non-space character here.
                                                                                                                                    valCharUnicode = AscW(TextBoxShowChar_28.Text)
                                                                                                                                    ' TextBoxShowChar_30 must hold a character here; the
                                                                                                                                    ' condition rules out only a space.
                                                                                                                                    valNextCharUnicode = AscW(TextBoxShowChar_30.Text)
                                                                                                                                    ' The combo box for gap 28 comes forward.
                                                                                                                                    TextBoxComboChar_28.BringToFront()
                                                                                                                                    ' The gate is asked about slots 28 and 30.
                                                                                                                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                                        ' The text is the unrounded product.
                                                                                                                                        TextBoxComboChar_28.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                                        ' -0.25 survives rounding.
                                                                                                                                        If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                                            TextBoxComboChar_28.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                                            TextBoxComboChar_28.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                        Else
                                                                                                                                            TextBoxComboChar_28.BackColor = LocalActiveTextBoxBackColor
                                                                                                                                            TextBoxComboChar_28.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                                        End If
                                                                                                                                    Else
                                                                                                                                        ' Rejected: the control background.
                                                                                                                                        TextBoxComboChar_28.BackColor = LocalDefaultControlBackColor
                                                                                                                                        TextBoxComboChar_28.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                    End If
                                                                                                                                Else
                                                                                                                                    ' This is the pair (28, 29) as it stands. TextBox_28
                                                                                                                                    ' keeps its old contents if RangeInAscii rejects it.
                                                                                                                                    valCharUnicode = AscW(TextBoxShowChar_28.Text)
                                                                                                                                    ' Slot 29 may be a space on this path.
                                                                                                                                    valNextCharUnicode = AscW(TextBoxShowChar_29.Text)
                                                                                                                                    If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                                        ' With CharDistScale = 2 and an entry of 0.75,
                                                                                                                                        ' TextBox_28 reads 1.5.
                                                                                                                                        TextBox_28.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                                        ' Negative zero counts as zero.
                                                                                                                                        If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                                            TextBox_28.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                                            TextBox_28.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                        Else
                                                                                                                                            TextBox_28.BackColor = LocalActiveTextBoxBackColor
                                                                                                                                            TextBox_28.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                                        End If
                                                                                                                                    End If
                                                                                                                                    ' The combo box for gap 28 goes back.
                                                                                                                                    TextBoxComboChar_28.SendToBack()
                                                                                                                                End If

                                                                                                                                ' Slot 30 is reached only when slots 0 to 29 are
                                                                                                                                ' filled. The pair (29, 30) goes to TextBox_29, or
                                                                                                                                ' across a lone space the pair (29, 31) goes to
                                                                                                                                ' TextBoxComboChar_29, the last combo box.
                                                                                                                                If TextBoxShowChar_30.Text <> "" Then

                                                                                                                                    ' Slot 30 sets the scale for the pair (29, 30) or,
                                                                                                                                    ' across a lone space in slot 30, (29, 31).
                                                                                                                                    If TextBoxShowChar_30.ForeColor = RTBoxMainColor2 Then
                                                                                                                                        ScaleFactor = CharDistScale2
                                                                                                                                    Else
                                                                                                                                        ' With CharDistScale = 1 the table value is
                                                                                                                                        ' unchanged.
                                                                                                                                        ScaleFactor = CharDistScale
                                                                                                                                    End If

                                                                                                                                    ' The right neighbour here is slot 31, the last
                                                                                                                                    ' slot. A space there fails this test, so gap 29
                                                                                                                                    ' gets the plain pair (29, 30), and the trailing
                                                                                                                                    ' space is left to TextBoxShowSpaceFlag2 at level
                                                                                                                                    ' 31.
                                                                                                                                    If UseVarSpace And TextBoxShowChar_30.Text = " " And
                                                                                                                                        TextBoxShowChar_29.Text <> " " And TextBoxShowChar_31.Text <> " " Then
                                                                                                                                        ' Slot 29 holds a non-space character here.
                                                                                                                                        valCharUnicode = AscW(TextBoxShowChar_29.Text)
                                                                                                                                        ' TextBoxShowChar_31 must hold a character here; the
                                                                                                                                        ' condition rules out only a space. Slot 31 is not
                                                                                                                                        ' otherwise checked before this point.
                                                                                                                                        valNextCharUnicode = AscW(TextBoxShowChar_31.Text)
                                                                                                                                        ' Brought forward before the gate, as at every other
                                                                                                                                        ' level.
                                                                                                                                        TextBoxComboChar_29.BringToFront()
                                                                                                                                        ' The gate is asked about slots 29 and 31.
                                                                                                                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                                            ' With slots 29 to 31 holding "k", " ", "m", this
                                                                                                                                            ' writes (k, m). Level 31 then writes TextBox_30
                                                                                                                                            ' with (space, m) and, since slot 31 is not a space,
                                                                                                                                            ' sends TextBoxShowSpaceFlag2 back.
                                                                                                                                            TextBoxComboChar_29.Text = (ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                                            ' 7E-13 rounds to 1E-12.
                                                                                                                                            If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                                                TextBoxComboChar_29.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                                                TextBoxComboChar_29.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                            Else
                                                                                                                                                TextBoxComboChar_29.BackColor = LocalActiveTextBoxBackColor
                                                                                                                                                TextBoxComboChar_29.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                                            End If
                                                                                                                                        Else
                                                                                                                                            ' Rejected: the control background.
                                                                                                                                            TextBoxComboChar_29.BackColor = LocalDefaultControlBackColor
                                                                                                                                            TextBoxComboChar_29.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                        End If
                                                                                                                                    Else
                                                                                                                                        ' This is the pair (29, 30) as it stands. TextBox_29
                                                                                                                                        ' keeps its old contents if RangeInAscii rejects it.
                                                                                                                                        valCharUnicode = AscW(TextBoxShowChar_29.Text)
                                                                                                                                        ' Slot 30 is the right-hand character.
                                                                                                                                        valNextCharUnicode = AscW(TextBoxShowChar_30.Text)
                                                                                                                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                                            ' The string-table value for slots 29 and 30,
                                                                                                                                            ' scaled.
                                                                                                                                            TextBox_29.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString
                                                                                                                                            ' Colours follow the rounded product.
                                                                                                                                            If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                                                TextBox_29.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                                                TextBox_29.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                            Else
                                                                                                                                                TextBox_29.BackColor = LocalActiveTextBoxBackColor
                                                                                                                                                TextBox_29.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                                            End If
                                                                                                                                        End If
                                                                                                                                        ' The combo box for gap 29 goes back.
                                                                                                                                        TextBoxComboChar_29.SendToBack()
                                                                                                                                    End If

                                                                                                                                    ' Slot 31 is the last slot in the row. Its pair and
                                                                                                                                    ' a trailing space are both handled at this level,
                                                                                                                                    ' with no deeper check.
                                                                                                                                    If TextBoxShowChar_31.Text <> "" Then

                                                                                                                                        ' Slot 31's colour sets the scale for TextBox_30. If
                                                                                                                                        ' the trailing-space case below applies, the scale
                                                                                                                                        ' is chosen again, this time from TextBox_Ref2.
                                                                                                                                        If TextBoxShowChar_31.ForeColor = RTBoxMainColor2 Then
                                                                                                                                            ScaleFactor = CharDistScale2
                                                                                                                                        Else
                                                                                                                                            ' With CharDistScale = 2 and an entry of 0.75,
                                                                                                                                            ' TextBox_30 reads 1.5.
                                                                                                                                            ScaleFactor = CharDistScale
                                                                                                                                        End If

                                                                                                                                        ' Unlike every other slot, the pair (30, 31) is
                                                                                                                                        ' computed before the space test. So TextBox_30 is
                                                                                                                                        ' written even when slot 31 is a space and the space
                                                                                                                                        ' rule applies. There is no TextBoxComboChar_30. A
                                                                                                                                        ' trailing space is shown only through
                                                                                                                                        ' TextBoxShowSpaceFlag2.
                                                                                                                                        valCharUnicode = AscW(TextBoxShowChar_30.Text)
                                                                                                                                        ' Slot 30 is filled, since level 30 ran, and slot 31
                                                                                                                                        ' by this level's test, so both reads have a
                                                                                                                                        ' character.
                                                                                                                                        valNextCharUnicode = AscW(TextBoxShowChar_31.Text)
                                                                                                                                        ' A space in slot 31 passes through here too, with
                                                                                                                                        ' code 32 on the right.
                                                                                                                                        If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                                            ' With slots 30 and 31 holding "k", " " and the
                                                                                                                                            ' option on, TextBox_30 gets the string-table value
                                                                                                                                            ' for (k, space) scaled by slot 31's colour, and the
                                                                                                                                            ' flag below reflects (k, TextBox_Ref2).
                                                                                                                                            TextBox_30.Text = (ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode)).ToString

                                                                                                                                            ' This is the last rounding test for a TextBox_k;
                                                                                                                                            ' the pair (30, 31) has no combo box to go to
                                                                                                                                            ' instead.
                                                                                                                                            If Math.Round(ScaleFactor * TheTransCombStrValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                                                TextBox_30.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                                                TextBox_30.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                            Else
                                                                                                                                                TextBox_30.BackColor = LocalActiveTextBoxBackColor
                                                                                                                                                TextBox_30.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                                            End If
                                                                                                                                        End If

                                                                                                                                        ' A space in slot 31 is measured from slot 30 to the
                                                                                                                                        ' character in TextBox_Ref2, mirroring the
                                                                                                                                        ' TextBox_Ref1 case at slot 0.
                                                                                                                                        If UseVarSpace And TextBoxShowChar_31.Text = " " And
                                                                                                                                            TextBoxShowChar_30.Text <> " " And TextBox_Ref2.Text <> " " Then
                                                                                                                                            ' Unlike every other pair, the scale here comes from
                                                                                                                                            ' the colour of TextBox_Ref2, the character after
                                                                                                                                            ' the space. It replaces the scale chosen from slot
                                                                                                                                            ' 31 just above. A space at slot 0, by contrast,
                                                                                                                                            ' takes its scale from the colour of the space slot.
                                                                                                                                            If TextBox_Ref2.ForeColor = RTBoxMainColor2 Then
                                                                                                                                                ' For a trailing space drawn in another colour
                                                                                                                                                ' before a TextBox_Ref2 in RTBoxMainColor2, the flag
                                                                                                                                                ' test uses CharDistScale2 while TextBox_30 used
                                                                                                                                                ' CharDistScale.
                                                                                                                                                ScaleFactor = CharDistScale2
                                                                                                                                            Else
                                                                                                                                                ' Any other TextBox_Ref2 colour selects
                                                                                                                                                ' CharDistScale.
                                                                                                                                                ScaleFactor = CharDistScale
                                                                                                                                            End If

                                                                                                                                            ' TextBox_Ref2 must hold a character here. The
                                                                                                                                            ' condition rules out only a space, and AscW rejects
                                                                                                                                            ' an empty string.
                                                                                                                                            valCharUnicode = AscW(TextBoxShowChar_30.Text)
                                                                                                                                            ' Only the first UTF-16 unit of TextBox_Ref2 is
                                                                                                                                            ' used, as with every AscW call in this method.
                                                                                                                                            valNextCharUnicode = AscW(TextBox_Ref2.Text)
                                                                                                                                            ' As at slot 0, this edge pair gets a colour only
                                                                                                                                            ' and no number.
                                                                                                                                            TextBoxShowSpaceFlag2.BringToFront()
                                                                                                                                            ' The gate is asked about slot 30 and the reference
                                                                                                                                            ' character, not about the space.
                                                                                                                                            If RangeInAscii(valCharUnicode, valNextCharUnicode) Then
                                                                                                                                                ' The same 12-decimal rounding decides between the
                                                                                                                                                ' zero and non-zero colours as for the inner pairs.
                                                                                                                                                If Math.Round(ScaleFactor * TheTransCombSpaceValue(valCharUnicode, valNextCharUnicode), 12) = 0 Then
                                                                                                                                                    ' Zero after rounding: the default colours.
                                                                                                                                                    TextBoxShowSpaceFlag2.BackColor = LocalDefaultTextBoxBackColor
                                                                                                                                                    TextBoxShowSpaceFlag2.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                                Else
                                                                                                                                                    ' Non-zero products, negative ones included,
                                                                                                                                                    ' highlight the flag.
                                                                                                                                                    TextBoxShowSpaceFlag2.BackColor = LocalActiveTextBoxBackColor
                                                                                                                                                    TextBoxShowSpaceFlag2.ForeColor = LocalActiveTextBoxForeColor
                                                                                                                                                End If
                                                                                                                                            Else
                                                                                                                                                ' A pair rejected by RangeInAscii gets the plain
                                                                                                                                                ' control background, as with TextBoxShowSpaceFlag1.
                                                                                                                                                TextBoxShowSpaceFlag2.BackColor = LocalDefaultControlBackColor
                                                                                                                                                TextBoxShowSpaceFlag2.ForeColor = LocalDefaultTextBoxForeColor
                                                                                                                                            End If
                                                                                                                                        Else
                                                                                                                                            ' The flag drops behind its siblings, but its last
                                                                                                                                            ' colours stay as they were.
                                                                                                                                            TextBoxShowSpaceFlag2.SendToBack()
                                                                                                                                        End If

                                                                                                                                    End If

                                                                                                                                Else
                                                                                                                                    'do nothing
                                                                                                                                End If
                                                                                                                            Else
                                                                                                                                'do nothing
                                                                                                                            End If
                                                                                                                        Else
                                                                                                                            'do nothing
                                                                                                                        End If
                                                                                                                    Else
                                                                                                                        'do nothing
                                                                                                                    End If
                                                                                                                Else
                                                                                                                    'do nothing
                                                                                                                End If
                                                                                                            Else
                                                                                                                'do nothing
                                                                                                            End If
                                                                                                        Else
                                                                                                            'do nothing
                                                                                                        End If
                                                                                                    Else
                                                                                                        'do nothing
                                                                                                    End If
                                                                                                Else
                                                                                                    'do nothing
                                                                                                End If
                                                                                            Else
                                                                                                'do nothing
                                                                                            End If
                                                                                        Else
                                                                                            'do nothing
                                                                                        End If
                                                                                    Else
                                                                                        'do nothing
                                                                                    End If
                                                                                Else
                                                                                    'do nothing
                                                                                End If
                                                                            Else
                                                                                'do nothing
                                                                            End If
                                                                        Else
                                                                            'do nothing
                                                                        End If
                                                                    Else
                                                                        'do nothing
                                                                    End If
                                                                Else
                                                                    'do nothing
                                                                End If
                                                            Else
                                                                'do nothing
                                                            End If
                                                        Else
                                                            'do nothing
                                                        End If
                                                    Else
                                                        'do nothing
                                                    End If
                                                Else
                                                    'do nothing
                                                End If
                                            Else
                                                'do nothing
                                            End If
                                        Else

                                        End If
                                    Else
                                        'do nothing
                                    End If
                                Else
                                    'do nothing
                                End If
                            Else
                                'do nothing
                            End If
                        Else
                            'do nothing
                        End If
                    Else
                        'do nothing
                    End If
                Else
                    'do nothing
                End If
            Else

            End If
        Else
            'do nothing
        End If


    End Sub


End Class
