Option Compare Text
Imports System.IO.Directory
Imports System.IO.Path
Imports System.Text
Imports NXOpen
Imports NXOpen.Utilities


Partial Public Class FormMain
    Inherits Form

    ''' <summary>
    ''' Builds the saved text for one text zone and returns it without writing anything. ThisBoxNum
    ''' runs from 1 to 10, and per-zone arrays are read at ThisBoxNum - 1. The format is line based:
    ''' a header line starting with "*", then entries made of a space, a key, "/" and a value, then
    ''' a line of dashes. The text ends with a line of percent signs that has no line break after
    ''' it.
    ''' </summary>
    Private Function SubProgramPrepareToSave(ThisRichText As RichTextBox, ThisBoxNum As Integer) As String
        ' Font2Found is local and only picks between the two forms of the second-library line
        ' below. FindFont2 is given this zone's RichTextBox, so its answer can differ from zone to
        ' zone. TextBoxLib2.Text is one control read for every zone.
        Dim Font2Found As Boolean
        ' FindFont2 decides whether the second library path is saved. When it returns False, the
        ' key is still written with an empty value, so that line is always present.
        Font2Found = FindFont2(ThisRichText)
        ' m drives the loops over per-code tables, whose written keys are decimal numbers. i and j
        ' drive the pair tables and the hidden-character loop, whose keys are the characters
        ' themselves. i serves both kinds of loop; each For header resets it, so no value carries
        ' over from one table to the next.
        Dim i, m, j As Integer
        ' The whole text is built in memory in one StringBuilder, in a single pass. Every line,
        ' value lines included, ends in vbCrLf (carriage return plus line feed). The section order
        ' below is fixed, so moving an Append moves that line in the output.
        Dim TheSaveStrATFile As Text.StringBuilder
        TheSaveStrATFile = New Text.StringBuilder
        TheSaveStrATFile.Clear()

        ' This first header keeps a space between its full-width colon and the line break, which
        ' no other header has. The exact characters, space included, are what land in the output.
        TheSaveStrATFile.Append("*字库文件及路径： " & vbCrLf)
        ' The library path is copied from TextBoxLib1.Text verbatim, with no escaping or trimming.
        ' An empty box still yields the key followed by a bare "/".
        TheSaveStrATFile.Append(" 完整名称/" & TextBoxLib1.Text & vbCrLf)
        ' Only this key has two forms of its value: the box text when FindFont2 returned True, and
        ' nothing after the "/" otherwise. The key is the same in both branches, so this section
        ' always holds a header, two entries and a dashes line.
        If Font2Found = True Then
            TheSaveStrATFile.Append(" 二类字库/" & TextBoxLib2.Text & vbCrLf)
        Else
            TheSaveStrATFile.Append(" 二类字库/" & vbCrLf)
        End If
        ' Every section is closed by this same 25-dash line; only the final terminator differs.
        ' Changing the dash count here alone would make this separator differ from all the others
        ' below.
        TheSaveStrATFile.Append("-------------------------" & vbCrLf)

        ' This header ends right after its full-width colon, with no trailing space, unlike the
        ' header above.
        TheSaveStrATFile.Append("*一类字二类字颜色：" & vbCrLf)
        ' Each zone keeps its two colours in separate fields, hence one branch per zone. The key
        ' text itself names the zone. If ThisBoxNum is outside 1 to 10, only the header line is
        ' written.
        Select Case ThisBoxNum
            ' Zone 1 reads the RTBox1 colour fields. Colours are written with ToString, so the
            ' value text is whatever that member's ToString returns; nothing here turns it into a
            ' number.
            Case 1
                TheSaveStrATFile.Append(" 一区一类字颜色/" & RTBox1MainColor1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 一区二类字颜色/" & RTBox1MainColor2.ToString & vbCrLf)
            Case 2
                TheSaveStrATFile.Append(" 二区一类字颜色/" & RTBox2MainColor1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 二区二类字颜色/" & RTBox2MainColor2.ToString & vbCrLf)
            Case 3
                TheSaveStrATFile.Append(" 三区一类字颜色/" & RTBox3MainColor1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 三区二类字颜色/" & RTBox3MainColor2.ToString & vbCrLf)
            Case 4
                TheSaveStrATFile.Append(" 四区一类字颜色/" & RTBox4MainColor1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 四区二类字颜色/" & RTBox4MainColor2.ToString & vbCrLf)
            Case 5
                TheSaveStrATFile.Append(" 五区一类字颜色/" & RTBox5MainColor1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 五区二类字颜色/" & RTBox5MainColor2.ToString & vbCrLf)
            Case 6
                TheSaveStrATFile.Append(" 六区一类字颜色/" & RTBox6MainColor1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 六区二类字颜色/" & RTBox6MainColor2.ToString & vbCrLf)
            Case 7
                TheSaveStrATFile.Append(" 七区一类字颜色/" & RTBox7MainColor1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 七区二类字颜色/" & RTBox7MainColor2.ToString & vbCrLf)
            Case 8
                TheSaveStrATFile.Append(" 八区一类字颜色/" & RTBox8MainColor1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 八区二类字颜色/" & RTBox8MainColor2.ToString & vbCrLf)
            Case 9
                TheSaveStrATFile.Append(" 九区一类字颜色/" & RTBox9MainColor1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 九区二类字颜色/" & RTBox9MainColor2.ToString & vbCrLf)
            Case 10
                TheSaveStrATFile.Append(" 十区一类字颜色/" & RTBox10MainColor1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 十区二类字颜色/" & RTBox10MainColor2.ToString & vbCrLf)
        End Select
        ' The closing dashes are appended outside the Select Case, so an unmatched ThisBoxNum
        ' still leaves this section closed by its separator.
        TheSaveStrATFile.Append("-------------------------" & vbCrLf)

        TheSaveStrATFile.Append("*输出目标：" & vbCrLf)
        ' This output-target line depends on no control and appears in every saved zone, always
        ' before any of the optional arrangement lines.
        TheSaveStrATFile.Append(" 输出到NX" & vbCrLf)
        ' These are three separate checks rather than one choice. The fixed output line above is
        ' always written. After it comes one line for each of these buttons that is checked, and
        ' none if no button is checked.
        If RdB_Arc.Checked = True Then
            ' The optional lines come out in the order arc, restore, line, which is simply the
            ' order of the three If blocks.
            TheSaveStrATFile.Append(" 圆弧排列" & vbCrLf)
        End If
        ' Rdb_Ini is tested on its own, not as an alternative to RdB_Arc. If both report checked,
        ' both lines are written, the arc line first.
        If Rdb_Ini.Checked = True Then
            TheSaveStrATFile.Append(" 还原字库" & vbCrLf)
        End If
        If RdB_Line.Checked = True Then
            TheSaveStrATFile.Append(" 水平排列" & vbCrLf)
        End If
        TheSaveStrATFile.Append("-------------------------" & vbCrLf)

        TheSaveStrATFile.Append("*充填类型：" & vbCrLf)
        ' Unlike the target section, this is an If/Else, so exactly one fill-type line is always
        ' written. RdbFill checked gives the full-area line. Every other case, including no fill
        ' button checked at all, gives the normal-fill line.
        If RdbFill.Checked = True Then
            TheSaveStrATFile.Append(" 充满排布区" & vbCrLf)
        Else
            TheSaveStrATFile.Append(" 正常充填" & vbCrLf)
        End If
        ' These three values are copied from the text boxes exactly as typed. Nothing here parses
        ' or checks them.
        TheSaveStrATFile.Append(" 排布区宽度/" & TextBoxFill.Text & vbCrLf)
        ' The spacing ratio is saved as typed. A value such as "1.5" and one such as "1,5" are
        ' both written unchanged.
        TheSaveStrATFile.Append(" 字间距与空格比值/" & TextBoxFillFac.Text & vbCrLf)
        ' This key is plain ASCII while its neighbours are not. Each key's spelling must stay
        ' exactly as written here, because the key text is the only thing that names the value on
        ' its line.
        TheSaveStrATFile.Append(" WidthParamFillJournal/" & TextBoxParamFill.Text & vbCrLf)
        TheSaveStrATFile.Append("-------------------------" & vbCrLf)

        ' These entries follow the dashes line directly and have no "*" header of their own. They
        ' run up to the next dashes line. Values passed through ToLower are written as lower-case
        ' text.
        TheSaveStrATFile.Append(" OutLineOffset_ID1/" & TheTextFormatParam(ThisBoxNum - 1).OutLineOffset_ID1.ToString.ToLower & vbCrLf)
        ' Offset values are written with ToString and no ToLower, so their text keeps the casing
        ' ToString gives. With no culture argument, a floating-point ToString follows the current
        ' culture. For example, 0.5 may appear as "0,5" on a machine that uses a comma as decimal
        ' separator.
        TheSaveStrATFile.Append(" OutLineOffset_Value1/" & TheTextFormatParam(ThisBoxNum - 1).OutLineOffset_Value1.ToString & vbCrLf)
        ' ToLower turns a "True" from ToString into "true", so the lower-cased switches in this
        ' block read "true" or "false".
        TheSaveStrATFile.Append(" DeleteInputCurve_ID1/" & TheTextFormatParam(ThisBoxNum - 1).DeleteInputCurve_ID1.ToString.ToLower & vbCrLf)
        ' Here the member is joined with & and no ToString; Visual Basic converts it to text as
        ' part of the concatenation.
        TheSaveStrATFile.Append(" OutLineExtensionValue1/" & TheTextFormatParam(ThisBoxNum - 1).OutLineExtensionValue1 & vbCrLf)
        TheSaveStrATFile.Append(" OutLineExtensionSingle_ID1/" & TheTextFormatParam(ThisBoxNum - 1).OutLineExtensionSingle_ID1.ToString.ToLower & vbCrLf)
        ' OutLineCharShow1 is also concatenated directly, so its text goes out exactly as stored,
        ' even when empty.
        TheSaveStrATFile.Append(" OutLineCharShow1/" & TheTextFormatParam(ThisBoxNum - 1).OutLineCharShow1 & vbCrLf)
        ' Start and End marker lines carry the "/" with an empty value.
        TheSaveStrATFile.Append(" OutLineExtensionSingleStart1/" & vbCrLf)
        ' The loop covers every UTF-16 code unit from 0 to 65535. Only entries whose
        ' ValueChangedID is True are written, as three spaces, the code, "/" and the value. The
        ' Start and End marker lines are written even when nothing lies between them, so an empty
        ' list is still bracketed.
        For m = 0 To TheWindowsCharUpBoundary
            ' A slot is written only if its ValueChangedID flag is set, whatever its Value holds.
            ' A changed slot whose Value is zero is still saved, and an unchanged slot with a
            ' nonzero Value is not.
            If TheTextFormatParam(ThisBoxNum - 1).OutLineExtensionSingleValue1(m).ValueChangedID = True Then
                ' The key is the decimal code from m.ToString, not the character, so slot 65 is
                ' written as "   65/" followed by the value. The three leading spaces set these
                ' lines apart from the one-space entries around them.
                TheSaveStrATFile.Append("   " & m.ToString & "/" & TheTextFormatParam(ThisBoxNum - 1).OutLineExtensionSingleValue1(m).Value.ToString & vbCrLf)
            End If
        Next
        ' The End marker follows the whole loop, so every slot line for class 1 sits between its
        ' Start and End markers.
        TheSaveStrATFile.Append(" OutLineExtensionSingleEnd1/" & vbCrLf)
        ' RectOffsetCurveEnd_ID1 follows the End marker, outside the bracketed list, and closes
        ' the class 1 group.
        TheSaveStrATFile.Append(" RectOffsetCurveEnd_ID1/" & TheTextFormatParam(ThisBoxNum - 1).RectOffsetCurveEnd_ID1.ToString.ToLower & vbCrLf)

        ' Class 2 repeats the class 1 sequence line for line: ID, value, delete flag, extension
        ' value, single-extension flag, show text, bracketed list, rect flag. Both sequences must
        ' stay in the same order so the two blocks line up key for key.
        TheSaveStrATFile.Append(" OutLineOffset_ID2/" & TheTextFormatParam(ThisBoxNum - 1).OutLineOffset_ID2.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" OutLineOffset_Value2/" & TheTextFormatParam(ThisBoxNum - 1).OutLineOffset_Value2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" DeleteInputCurve_ID2/" & TheTextFormatParam(ThisBoxNum - 1).DeleteInputCurve_ID2.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" OutLineExtensionValue2/" & TheTextFormatParam(ThisBoxNum - 1).OutLineExtensionValue2 & vbCrLf)
        TheSaveStrATFile.Append(" OutLineExtensionSingle_ID2/" & TheTextFormatParam(ThisBoxNum - 1).OutLineExtensionSingle_ID2.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" OutLineCharShow2/" & TheTextFormatParam(ThisBoxNum - 1).OutLineCharShow2 & vbCrLf)
        TheSaveStrATFile.Append(" OutLineExtensionSingleStart2/" & vbCrLf)
        ' The second character class uses the same layout. The trailing "2" on every key keeps its
        ' lists apart from the first class.
        For m = 0 To TheWindowsCharUpBoundary
            If TheTextFormatParam(ThisBoxNum - 1).OutLineExtensionSingleValue2(m).ValueChangedID = True Then
                ' Class 2 slot lines use the same three-space indent and decimal code, so slot 66
                ' gives "   66/" followed by its Value.
                TheSaveStrATFile.Append("   " & m.ToString & "/" & TheTextFormatParam(ThisBoxNum - 1).OutLineExtensionSingleValue2(m).Value.ToString & vbCrLf)
            End If
        Next
        ' The class 2 End marker follows its loop in the same way, so an empty class 2 list is
        ' just the Start and End markers on consecutive lines.
        TheSaveStrATFile.Append(" OutLineExtensionSingleEnd2/" & vbCrLf)
        TheSaveStrATFile.Append(" RectOffsetCurveEnd_ID2/" & TheTextFormatParam(ThisBoxNum - 1).RectOffsetCurveEnd_ID2.ToString.ToLower & vbCrLf)

        ' From here on the two classes are interleaved, with each class 1 key directly before its
        ' class 2 partner, unlike the grouped blocks above.
        TheSaveStrATFile.Append(" CharFillLine_ID1/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLine_ID1.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" CharFillLine_ID2/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLine_ID2.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" CharFillLineByLib1/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineByLib1.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" CharFillLineByLib2/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineByLib2.ToString.ToLower & vbCrLf)
        ' HoleMoveFollowSingleOffsetID carries no class suffix, so it is one lower-cased switch
        ' for the whole zone.
        TheSaveStrATFile.Append(" HoleMoveFollowSingleOffsetID/" & TheTextFormatParam(ThisBoxNum - 1).HoleMoveFollowSingleOffsetID.ToString.ToLower & vbCrLf)

        ' Types, angles and distances are written with plain ToString and no ToLower.
        TheSaveStrATFile.Append(" CharFillLineType1/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineType1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" CharFillLineType2/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineType2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" CharFillLineAngle1/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineAngle1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" CharFillLineAngle2/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineAngle2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" CharFillLineDist1/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineDist1.ToString & vbCrLf)
        ' The Show entries are concatenated without ToString and are interleaved with the
        ' distances in the order Dist1, Show1, Dist2, Show2.
        TheSaveStrATFile.Append(" CharFillLineShow1/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineShow1 & vbCrLf)
        TheSaveStrATFile.Append(" CharFillLineDist2/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineDist2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" CharFillLineShow2/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineShow2 & vbCrLf)
        ' Font library width names are written as stored. An empty name gives the key with nothing
        ' after the "/".
        TheSaveStrATFile.Append(" CharFontLibWidthName1/" & TheTextFormatParam(ThisBoxNum - 1).CharFontLibWidthName1 & vbCrLf)
        TheSaveStrATFile.Append(" CharFontLibWidthName2/" & TheTextFormatParam(ThisBoxNum - 1).CharFontLibWidthName2 & vbCrLf)

        ' The start-delta list for class 1 is bracketed by CharFillDelatStart1 and
        ' CharFillDelatEnd1. Each entry inside carries the code, the Delat and the Scale, so these
        ' lines hold two "/" characters instead of one.
        TheSaveStrATFile.Append(" CharFillDelatStart1/" & vbCrLf)
        ' All 65536 slots are tested. Slots with Delat 0 and Scale 1 fall inside the tolerance and
        ' are skipped, so the list only grows with slots that differ from those two values.
        For m = 0 To TheWindowsCharUpBoundary
            ' An entry is kept when its Delat is more than 0.001 away from 0 or its Scale is more
            ' than 0.001 away from 1. For example, Delat 0.0005 with Scale 1.0008 is left out.
            ' Delat 0 with Scale 1.002 is written as code, Delat and Scale separated by "/".
            If Math.Abs(TheTextFormatParam(ThisBoxNum - 1).CharFillLineStartDelat1(m).Delat) > 0.001 Or Math.Abs(TheTextFormatParam(ThisBoxNum - 1).CharFillLineStartDelat1(m).Scale - 1) > 0.001 Then TheSaveStrATFile.Append("   " & m.ToString & "/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineStartDelat1(m).Delat.ToString & "/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineStartDelat1(m).Scale.ToString & vbCrLf)
        Next
        ' CharFillDelatEnd1 is written directly before CharFillDelatStart2, so the two delta lists
        ' sit back to back with no other line between them.
        TheSaveStrATFile.Append(" CharFillDelatEnd1/" & vbCrLf)
        TheSaveStrATFile.Append(" CharFillDelatStart2/" & vbCrLf)
        For m = 0 To TheWindowsCharUpBoundary
            ' Or evaluates both comparisons, and either one beyond the 0.001 tolerance is enough
            ' to keep the entry. For example, Delat 0.01 with Scale 1 is written as the code,
            ' "0.01" and "1", each separated by "/".
            If Math.Abs(TheTextFormatParam(ThisBoxNum - 1).CharFillLineStartDelat2(m).Delat) > 0.001 Or Math.Abs(TheTextFormatParam(ThisBoxNum - 1).CharFillLineStartDelat2(m).Scale - 1) > 0.001 Then TheSaveStrATFile.Append("   " & m.ToString & "/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineStartDelat2(m).Delat.ToString & "/" & TheTextFormatParam(ThisBoxNum - 1).CharFillLineStartDelat2(m).Scale.ToString & vbCrLf)
        Next
        TheSaveStrATFile.Append(" CharFillDelatEnd2/" & vbCrLf)

        ' The width-scale list and the width-value list for class 1 each get their own Start and
        ' End markers, and both class 1 lists come before the class 2 lists.
        TheSaveStrATFile.Append(" CharFontLibWidthScaleStart1/" & vbCrLf)
        For m = 0 To TheWindowsCharUpBoundary
            ' A width scale counts as set only when it is more than 0.001 away from 1. For
            ' example, 0.9995 is left out and 0.998 is written. These lines start with the code
            ' itself, with no leading spaces, unlike the delta lists above.
            If Math.Abs(TheTextFormatParam(ThisBoxNum - 1).CharFontLibWidthScale1(m) - 1) > 0.001 Then TheSaveStrATFile.Append(m.ToString & "/" & TheTextFormatParam(ThisBoxNum - 1).CharFontLibWidthScale1(m).ToString & vbCrLf)
        Next
        ' This End marker closes the class 1 width scales; the class 1 width-value list starts on
        ' the very next line.
        TheSaveStrATFile.Append(" CharFontLibWidthScaleEnd1/" & vbCrLf)
        TheSaveStrATFile.Append(" CharFontLibWidthValueStart1/" & vbCrLf)
        ' An entry is dropped only when the stored string equals "-1" exactly. Option Compare Text
        ' makes the comparison text based, so a value such as "-1.0" or " -1" does not match and
        ' is written.
        For m = 0 To TheWindowsCharUpBoundary
            ' The string "-1" marks a width value that was never set. Every other entry is written
            ' as code, "/" and value, with no leading spaces.
            If TheTextFormatParam(ThisBoxNum - 1).CharFontLibWidthValue1(m) <> "-1" Then TheSaveStrATFile.Append(m.ToString & "/" & TheTextFormatParam(ThisBoxNum - 1).CharFontLibWidthValue1(m) & vbCrLf)
        Next
        TheSaveStrATFile.Append(" CharFontLibWidthValueEnd1/" & vbCrLf)

        TheSaveStrATFile.Append(" CharFontLibWidthScaleStart2/" & vbCrLf)
        For m = 0 To TheWindowsCharUpBoundary
            ' Class 2 width scales use the same 0.001 tolerance around 1, so 1.0004 is dropped and
            ' 1.002 is written as the code, "/" and 1.002.
            If Math.Abs(TheTextFormatParam(ThisBoxNum - 1).CharFontLibWidthScale2(m) - 1) > 0.001 Then TheSaveStrATFile.Append(m.ToString & "/" & TheTextFormatParam(ThisBoxNum - 1).CharFontLibWidthScale2(m).ToString & vbCrLf)
        Next
        TheSaveStrATFile.Append(" CharFontLibWidthScaleEnd2/" & vbCrLf)
        TheSaveStrATFile.Append(" CharFontLibWidthValueStart2/" & vbCrLf)
        For m = 0 To TheWindowsCharUpBoundary
            ' This is the same "-1" test as class 1, applied to CharFontLibWidthValue2, and these
            ' lines also start with the code and no leading spaces.
            If TheTextFormatParam(ThisBoxNum - 1).CharFontLibWidthValue2(m) <> "-1" Then TheSaveStrATFile.Append(m.ToString & "/" & TheTextFormatParam(ThisBoxNum - 1).CharFontLibWidthValue2(m) & vbCrLf)
        Next
        ' After CharFontLibWidthValueEnd2, all bracketed per-code lists of the zone block are
        ' done; the rest of the block holds one value per key.
        TheSaveStrATFile.Append(" CharFontLibWidthValueEnd2/" & vbCrLf)

        ' ControlCharWidthType is a single zone-wide setting with no class suffix, written with
        ' plain ToString.
        TheSaveStrATFile.Append(" ControlCharWidthType/" & TheTextFormatParam(ThisBoxNum - 1).ControlCharWidthType.ToString & vbCrLf)

        ' These offset, overlap and connection switches go out through ToLower, so a True value is
        ' written as "true".
        TheSaveStrATFile.Append(" SingleOffsetID/" & TheTextFormatParam(ThisBoxNum - 1).SingleOffsetID.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" StandardOffsetID/" & TheTextFormatParam(ThisBoxNum - 1).StandardOffsetID.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" LockCharHight/" & TheTextFormatParam(ThisBoxNum - 1).LockCharHight.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" AllLineOverlap/" & TheTextFormatParam(ThisBoxNum - 1).AllLineOverlap.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" ExtensionFillLineID/" & TheTextFormatParam(ThisBoxNum - 1).ExtensionFillLineID.ToString.ToLower & vbCrLf)
        ' FillLineExtenValue is written with plain ToString, between lower-cased switches on
        ' either side.
        TheSaveStrATFile.Append(" FillLineExtenValue/" & TheTextFormatParam(ThisBoxNum - 1).FillLineExtenValue.ToString & vbCrLf)
        TheSaveStrATFile.Append(" ConnectTanCurveForOffset/" & TheTextFormatParam(ThisBoxNum - 1).ConnectTanCurveForOffset.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" BlendOffsetCurveVert/" & TheTextFormatParam(ThisBoxNum - 1).BlendOffsetCurveVert.ToString.ToLower & vbCrLf)
        ' BlendOffsetUseMaxNotchAngle is lower-cased while the angle on the next line is not, so
        ' the pair reads as a lower-case switch followed by its value.
        TheSaveStrATFile.Append(" BlendOffsetUseMaxNotchAngle/" & TheTextFormatParam(ThisBoxNum - 1).BlendOffsetUseMaxNotchAngle.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" BlendOffsetMaxNotchAngle/" & TheTextFormatParam(ThisBoxNum - 1).BlendOffsetMaxNotchAngle.ToString & vbCrLf)
        TheSaveStrATFile.Append(" BlendOffsetCurveRad/" & TheTextFormatParam(ThisBoxNum - 1).BlendOffsetCurveRad.ToString & vbCrLf)

        ' AddArcOption is the only lower-cased entry in this group. The five AddArcCharAsc entries
        ' after it go out in order 1 to 5 with plain ToString.
        TheSaveStrATFile.Append(" AddArcOption/" & TheTextFormatParam(ThisBoxNum - 1).AddArcOption.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" AddArcCharAsc1/" & TheTextFormatParam(ThisBoxNum - 1).AddArcCharAsc1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddArcCharAsc2/" & TheTextFormatParam(ThisBoxNum - 1).AddArcCharAsc2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddArcCharAsc3/" & TheTextFormatParam(ThisBoxNum - 1).AddArcCharAsc3.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddArcCharAsc4/" & TheTextFormatParam(ThisBoxNum - 1).AddArcCharAsc4.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddArcCharAsc5/" & TheTextFormatParam(ThisBoxNum - 1).AddArcCharAsc5.ToString & vbCrLf)
        ' UseRefAlignForAngle is written without ToLower, so its text keeps whatever casing
        ' ToString gives. If it is a Boolean, that is "True" or "False", unlike the lower-cased
        ' switches above.
        TheSaveStrATFile.Append(" UseRefAlignForAngle/" & TheTextFormatParam(ThisBoxNum - 1).UseRefAlignForAngle.ToString & vbCrLf)
        ' The two reference part indexes come next, then the two block alignment types, all with
        ' plain ToString.
        TheSaveStrATFile.Append(" RefRadiaPartIndex/" & TheTextFormatParam(ThisBoxNum - 1).RefRadiaPartIndex.ToString & vbCrLf)
        TheSaveStrATFile.Append(" RefAnglePartIndex/" & TheTextFormatParam(ThisBoxNum - 1).RefAnglePartIndex.ToString & vbCrLf)
        TheSaveStrATFile.Append(" BlockAlignFromType/" & TheTextFormatParam(ThisBoxNum - 1).BlockAlignFromType.ToString & vbCrLf)
        TheSaveStrATFile.Append(" BlockAlignToType/" & TheTextFormatParam(ThisBoxNum - 1).BlockAlignToType.ToString & vbCrLf)
        ' The key LastPArcLen_ArcLenght repeats the member name exactly. The written key text is
        ' what identifies the value, so its spelling must be kept as it is.
        TheSaveStrATFile.Append(" LastPArcLen_ArcLenght/" & TheTextFormatParam(ThisBoxNum - 1).LastPArcLen_ArcLenght.ToString & vbCrLf)
        TheSaveStrATFile.Append(" LastPartWidth/" & TheTextFormatParam(ThisBoxNum - 1).LastPartWidth.ToString & vbCrLf)

        ' The preview group opens with the lower-cased PreviewFont_ID, followed by tool and chord
        ' values in plain ToString.
        TheSaveStrATFile.Append(" PreviewFont_ID/" & TheTextFormatParam(ThisBoxNum - 1).PreviewFont_ID.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" PrevToolTipDia/" & TheTextFormatParam(ThisBoxNum - 1).PrevToolTipDia.ToString & vbCrLf)
        TheSaveStrATFile.Append(" PrevToolDepth/" & TheTextFormatParam(ThisBoxNum - 1).PrevToolDepth.ToString & vbCrLf)
        TheSaveStrATFile.Append(" PrevToolTapAng/" & TheTextFormatParam(ThisBoxNum - 1).PrevToolTapAng.ToString & vbCrLf)
        TheSaveStrATFile.Append(" PreviewType/" & TheTextFormatParam(ThisBoxNum - 1).PreviewType.ToString & vbCrLf)
        TheSaveStrATFile.Append(" PrevMaxChord/" & TheTextFormatParam(ThisBoxNum - 1).PrevMaxChord.ToString & vbCrLf)
        TheSaveStrATFile.Append(" PrevMaxLen/" & TheTextFormatParam(ThisBoxNum - 1).PrevMaxLen.ToString & vbCrLf)
        ' PrevUseRealCurve is lower-cased like PreviewFont_ID and closes the preview group.
        TheSaveStrATFile.Append(" PrevUseRealCurve/" & TheTextFormatParam(ThisBoxNum - 1).PrevUseRealCurve.ToString.ToLower & vbCrLf)

        ' These two character-distance switches are lower-cased and carry no class suffix.
        TheSaveStrATFile.Append(" UseComboCharDistance/" & TheTextFormatParam(ThisBoxNum - 1).UseComboCharDistance.ToString.ToLower & vbCrLf)
        TheSaveStrATFile.Append(" CharDistanceLinkByFontHorScale/" & TheTextFormatParam(ThisBoxNum - 1).CharDistanceLinkByFontHorScale.ToString.ToLower & vbCrLf)
        ' TheFillDistType holds one column per character class: column 0 for the first class and
        ' column 1 for the second.
        TheSaveStrATFile.Append(" TheFillDistType1/" & TheFillDistType(ThisBoxNum - 1, 0).ToString & vbCrLf)
        ' Column 1 holds class 2, and the row is the zero-based zone index, so zone 4 reads
        ' TheFillDistType(3, 1).
        TheSaveStrATFile.Append(" TheFillDistType2/" & TheFillDistType(ThisBoxNum - 1, 1).ToString & vbCrLf)

        TheSaveStrATFile.Append("-------------------------" & vbCrLf)
        ' This header ends in an ASCII colon, while most headers use the full-width colon and a
        ' few have none. Each header's exact spelling has to be kept as written.
        TheSaveStrATFile.Append("*字体排列方式:" & vbCrLf)
        ' Select Case True takes the first checked button in the listed order. If none is checked,
        ' the section has only its header line.
        Select Case True
            Case RdBNoARC.Checked
                TheSaveStrATFile.Append(" 单字整体旋转" & vbCrLf)
            Case RdB_ARC_VER.Checked
                TheSaveStrATFile.Append(" 圆弧化（水平线除外）" & vbCrLf)
            Case RdBAllARC.Checked
                TheSaveStrATFile.Append(" 完全圆弧化" & vbCrLf)
            Case RdB_ARC_HOR.Checked
                TheSaveStrATFile.Append(" 水平圆弧化" & vbCrLf)
        End Select
        ' The tilt angle, radius and normal angle are copied from their text boxes as typed, after
        ' the arrangement line.
        TheSaveStrATFile.Append(" 字体倾角1/" & TextBoxTitleAngle1.Text & vbCrLf)
        TheSaveStrATFile.Append(" 排布半径/" & TextBoxRadius.Text & vbCrLf)
        TheSaveStrATFile.Append(" 法向偏角/" & TextBoxNormalAngle.Text & vbCrLf)

        ' These five entries come from TheTextFormatParam and are written without ToLower, so they
        ' keep their ToString casing.
        TheSaveStrATFile.Append(" UseUGNX_SystemFont1/" & TheTextFormatParam(ThisBoxNum - 1).UseUGNX_SystemFont1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" UseUGNX_SystemFont2/" & TheTextFormatParam(ThisBoxNum - 1).UseUGNX_SystemFont2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" UseAutoNormalAngle/" & TheTextFormatParam(ThisBoxNum - 1).UseAutoNormalAngle.ToString & vbCrLf)
        TheSaveStrATFile.Append(" UseAutoLineNormalAngle/" & TheTextFormatParam(ThisBoxNum - 1).UseAutoLineNormalAngle.ToString & vbCrLf)
        TheSaveStrATFile.Append(" UseAutoAccurateNormalAngle/" & TheTextFormatParam(ThisBoxNum - 1).UseAutoAccurateNormalAngle.ToString & vbCrLf)

        TheSaveStrATFile.Append("-------------------------" & vbCrLf)
        ' Unlike the other headers, this "*" line carries its own value after the "/".
        TheSaveStrATFile.Append("*字体倾角2/" & TextBoxTitleAngle2.Text & vbCrLf)

        ' The spacing-mode line and the alignment line below share this one section and one
        ' closing separator.
        TheSaveStrATFile.Append("*字间距与扇形角：" & vbCrLf)
        ' At most one spacing-mode line is written, and none when neither button is checked.
        Select Case True
            ' RdBRadLine is tested before RdBDist, so if both report checked only the sector-angle
            ' line is written.
            Case RdBRadLine.Checked
                TheSaveStrATFile.Append(" 扇形角" & vbCrLf)
            Case RdBDist.Checked
                TheSaveStrATFile.Append(" 字间距" & vbCrLf)
        End Select

        ' AlignMth values 0 to 6 each map to one label. Any other value writes no alignment line,
        ' and the section closes straight after the spacing mode.
        If AlignMth = 0 Then TheSaveStrATFile.Append(" 默认" & vbCrLf)
        ' These are separate If statements, but AlignMth holds one value at a time, so at most one
        ' of them fires. For example, AlignMth = 3 writes only the right-aligned line.
        If AlignMth = 1 Then TheSaveStrATFile.Append(" 左对齐" & vbCrLf)
        If AlignMth = 2 Then TheSaveStrATFile.Append(" 中间对齐" & vbCrLf)
        If AlignMth = 3 Then TheSaveStrATFile.Append(" 右对齐" & vbCrLf)
        If AlignMth = 4 Then TheSaveStrATFile.Append(" 块对齐" & vbCrLf)
        If AlignMth = 5 Then TheSaveStrATFile.Append(" 块中" & vbCrLf)
        If AlignMth = 6 Then TheSaveStrATFile.Append(" 块右" & vbCrLf)
        TheSaveStrATFile.Append("-------------------------" & vbCrLf)

        TheSaveStrATFile.Append("*一类字、二类字水平对齐位置：" & vbCrLf)
        ' The same ThisHorDefValue is written whichever alignment is chosen; only the key shows
        ' which one. If no button is checked, the section has only its header.
        If RdBTop.Checked = True Then
            ' Each checked button writes its own key with the shared ThisHorDefValue. With only
            ' RdBMid checked and a value of 2, the section holds the middle-alignment key, "/" and
            ' 2.
            TheSaveStrATFile.Append(" 顶部对齐/" & TheTextFormatParam(ThisBoxNum - 1).ThisHorDefValue.ToString & vbCrLf)
        End If
        If RdBMid.Checked = True Then
            TheSaveStrATFile.Append(" 中间对齐/" & TheTextFormatParam(ThisBoxNum - 1).ThisHorDefValue.ToString & vbCrLf)
        End If
        If RdBBottom.Checked = True Then
            TheSaveStrATFile.Append(" 底部对齐/" & TheTextFormatParam(ThisBoxNum - 1).ThisHorDefValue.ToString & vbCrLf)
        End If
        TheSaveStrATFile.Append("-------------------------" & vbCrLf)

        ' The class 1 and class 2 sections reuse the same two keys for height and spacing. Only
        ' the header above each pair tells them apart, so both the headers and their order must be
        ' kept.
        TheSaveStrATFile.Append("*一类字：" & vbCrLf)
        ' Height and spacing are copied from TextBoxH1 and TextBoxD1 as typed.
        TheSaveStrATFile.Append(" 字高/" & TextBoxH1.Text & vbCrLf)
        TheSaveStrATFile.Append(" 字间距/" & TextBoxD1.Text & vbCrLf)

        TheSaveStrATFile.Append("-------------------------" & vbCrLf)
        ' This class 2 section carries the same key names as class 1, filled from TextBoxH2 and
        ' TextBoxD2.
        TheSaveStrATFile.Append("*二类字：" & vbCrLf)
        TheSaveStrATFile.Append(" 字高/" & TextBoxH2.Text & vbCrLf)
        TheSaveStrATFile.Append(" 字间距/" & TextBoxD2.Text & vbCrLf)

        TheSaveStrATFile.Append("-------------------------" & vbCrLf)
        TheSaveStrATFile.Append("*字体宽度系数：" & vbCrLf)
        ' Width factors for both classes share one section and are told apart by the 1 and 2
        ' suffixes on their keys.
        TheSaveStrATFile.Append(" 宽度系数1/" & TextBoxW1.Text & vbCrLf)
        TheSaveStrATFile.Append(" 宽度系数2/" & TextBoxW2.Text & vbCrLf)

        TheSaveStrATFile.Append("-------------------------" & vbCrLf)
        TheSaveStrATFile.Append("*线条宽度：" & vbCrLf)
        ' Only the two line widths are formatted with the invariant culture, so they always use a
        ' period as decimal separator; for example, 0.25 is written as "0.25". The other numeric
        ' ToString calls here pass no culture.
        TheSaveStrATFile.Append(" 线宽1/" & TheTextFormatParam(ThisBoxNum - 1).LineWidth(0).ToString(System.Globalization.CultureInfo.InvariantCulture) & vbCrLf)
        ' Class 2 reads index 1 of LineWidth with the same invariant formatting, so 0.1 is written
        ' as "0.1" under any current culture.
        TheSaveStrATFile.Append(" 线宽2/" & TheTextFormatParam(ThisBoxNum - 1).LineWidth(1).ToString(System.Globalization.CultureInfo.InvariantCulture) & vbCrLf)

        TheSaveStrATFile.Append("-------------------------" & vbCrLf)
        ' This header has no colon at all.
        TheSaveStrATFile.Append("*空格与行间距" & vbCrLf)
        ' The key here is the label's current caption, so changing that caption changes the key in
        ' the saved text.
        TheSaveStrATFile.Append(" " & Label_012.Text & "/" & TextBoxLD.Text & vbCrLf)
        ' The key follows the label caption, not a flag. Only the exact default caption gives the
        ' default key; any other caption gives the defined key. Option Compare Text makes this
        ' comparison case-insensitive.
        If LabelSpace.Text = "默认空格" Then
            ' Exactly one of the two space keys is always written, and both take TextBoxSPACE.Text
            ' as their value.
            TheSaveStrATFile.Append(" 默认空格/" & TextBoxSPACE.Text & vbCrLf)
        Else
            TheSaveStrATFile.Append(" 定义空格/" & TextBoxSPACE.Text & vbCrLf)
        End If
        TheSaveStrATFile.Append("-------------------------" & vbCrLf)

        ' The system-font usage keys name the zone in their own text, so zone 5 writes the
        ' fifth-zone keys with values from TheTextFormatParam(4).
        TheSaveStrATFile.Append("*系统字库使用情况" & vbCrLf)
        ' The array index is written as a literal 0 to 9 in each case, matching ThisBoxNum - 1 for
        ' that zone.
        Select Case ThisBoxNum
            Case 1
                ' UseSystemFont1 and UseSystemFont2 are written with plain ToString. The name
                ' section below treats any nonzero value of them as in use.
                TheSaveStrATFile.Append(" 一区一类字使用系统字库/" & TheTextFormatParam(0).UseSystemFont1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 一区二类字使用系统字库/" & TheTextFormatParam(0).UseSystemFont2.ToString & vbCrLf)
            Case 2
                TheSaveStrATFile.Append(" 二区一类字使用系统字库/" & TheTextFormatParam(1).UseSystemFont1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 二区二类字使用系统字库/" & TheTextFormatParam(1).UseSystemFont2.ToString & vbCrLf)
            Case 3
                TheSaveStrATFile.Append(" 三区一类字使用系统字库/" & TheTextFormatParam(2).UseSystemFont1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 三区二类字使用系统字库/" & TheTextFormatParam(2).UseSystemFont2.ToString & vbCrLf)
            Case 4
                TheSaveStrATFile.Append(" 四区一类字使用系统字库/" & TheTextFormatParam(3).UseSystemFont1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 四区二类字使用系统字库/" & TheTextFormatParam(3).UseSystemFont2.ToString & vbCrLf)
            Case 5
                TheSaveStrATFile.Append(" 五区一类字使用系统字库/" & TheTextFormatParam(4).UseSystemFont1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 五区二类字使用系统字库/" & TheTextFormatParam(4).UseSystemFont2.ToString & vbCrLf)
            Case 6
                TheSaveStrATFile.Append(" 六区一类字使用系统字库/" & TheTextFormatParam(5).UseSystemFont1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 六区二类字使用系统字库/" & TheTextFormatParam(5).UseSystemFont2.ToString & vbCrLf)
            Case 7
                TheSaveStrATFile.Append(" 七区一类字使用系统字库/" & TheTextFormatParam(6).UseSystemFont1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 七区二类字使用系统字库/" & TheTextFormatParam(6).UseSystemFont2.ToString & vbCrLf)
            Case 8
                TheSaveStrATFile.Append(" 八区一类字使用系统字库/" & TheTextFormatParam(7).UseSystemFont1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 八区二类字使用系统字库/" & TheTextFormatParam(7).UseSystemFont2.ToString & vbCrLf)
            Case 9
                TheSaveStrATFile.Append(" 九区一类字使用系统字库/" & TheTextFormatParam(8).UseSystemFont1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 九区二类字使用系统字库/" & TheTextFormatParam(8).UseSystemFont2.ToString & vbCrLf)
            Case 10
                TheSaveStrATFile.Append(" 十区一类字使用系统字库/" & TheTextFormatParam(9).UseSystemFont1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 十区二类字使用系统字库/" & TheTextFormatParam(9).UseSystemFont2.ToString & vbCrLf)
        End Select
        TheSaveStrATFile.Append("-------------------------" & vbCrLf)

        TheSaveStrATFile.Append("*系统字库名称" & vbCrLf)
        Select Case ThisBoxNum
            ' Zone 1 writes keys with the suffix _0 and reads TheTextFormatParam(0).
            Case 1
                ' When a class uses a system font, its stored last name is overwritten with a
                ' fixed marker before it is written, so the in-memory field changes too. When
                ' UseSystemFont1 is 0, the stored name is written as it stands.
                If TheTextFormatParam(0).UseSystemFont1 <> 0 Then TheTextFormatParam(0).SystemFont1LastName = "selbelixnonelib1"
                ' The class 2 name gets its own marker and depends only on UseSystemFont2, so the
                ' two classes are marked independently. Because the test is <> 0, a negative value
                ' counts as in use too.
                If TheTextFormatParam(0).UseSystemFont2 <> 0 Then TheTextFormatParam(0).SystemFont2LastName = "selbelixnonelib2"
                ' The key suffix is the zero-based zone index, so zone 3 writes
                ' SystemFont1LastName_2.
                TheSaveStrATFile.Append(" SystemFont1LastName_0/" & TheTextFormatParam(0).SystemFont1LastName & vbCrLf)
                ' Both names are appended only after both markers have been applied, so each
                ' written name already reflects its class's usage flag.
                TheSaveStrATFile.Append(" SystemFont2LastName_0/" & TheTextFormatParam(0).SystemFont2LastName & vbCrLf)
            Case 2
                If TheTextFormatParam(1).UseSystemFont1 <> 0 Then TheTextFormatParam(1).SystemFont1LastName = "selbelixnonelib1"
                If TheTextFormatParam(1).UseSystemFont2 <> 0 Then TheTextFormatParam(1).SystemFont2LastName = "selbelixnonelib2"
                TheSaveStrATFile.Append(" SystemFont1LastName_1/" & TheTextFormatParam(1).SystemFont1LastName & vbCrLf)
                TheSaveStrATFile.Append(" SystemFont2LastName_1/" & TheTextFormatParam(1).SystemFont2LastName & vbCrLf)
            Case 3
                If TheTextFormatParam(2).UseSystemFont1 <> 0 Then TheTextFormatParam(2).SystemFont1LastName = "selbelixnonelib1"
                If TheTextFormatParam(2).UseSystemFont2 <> 0 Then TheTextFormatParam(2).SystemFont2LastName = "selbelixnonelib2"
                TheSaveStrATFile.Append(" SystemFont1LastName_2/" & TheTextFormatParam(2).SystemFont1LastName & vbCrLf)
                TheSaveStrATFile.Append(" SystemFont2LastName_2/" & TheTextFormatParam(2).SystemFont2LastName & vbCrLf)
            Case 4
                If TheTextFormatParam(3).UseSystemFont1 <> 0 Then TheTextFormatParam(3).SystemFont1LastName = "selbelixnonelib1"
                If TheTextFormatParam(3).UseSystemFont2 <> 0 Then TheTextFormatParam(3).SystemFont2LastName = "selbelixnonelib2"
                TheSaveStrATFile.Append(" SystemFont1LastName_3/" & TheTextFormatParam(3).SystemFont1LastName & vbCrLf)
                TheSaveStrATFile.Append(" SystemFont2LastName_3/" & TheTextFormatParam(3).SystemFont2LastName & vbCrLf)
            Case 5
                If TheTextFormatParam(4).UseSystemFont1 <> 0 Then TheTextFormatParam(4).SystemFont1LastName = "selbelixnonelib1"
                If TheTextFormatParam(4).UseSystemFont2 <> 0 Then TheTextFormatParam(4).SystemFont2LastName = "selbelixnonelib2"
                TheSaveStrATFile.Append(" SystemFont1LastName_4/" & TheTextFormatParam(4).SystemFont1LastName & vbCrLf)
                TheSaveStrATFile.Append(" SystemFont2LastName_4/" & TheTextFormatParam(4).SystemFont2LastName & vbCrLf)
            Case 6
                If TheTextFormatParam(5).UseSystemFont1 <> 0 Then TheTextFormatParam(5).SystemFont1LastName = "selbelixnonelib1"
                If TheTextFormatParam(5).UseSystemFont2 <> 0 Then TheTextFormatParam(5).SystemFont2LastName = "selbelixnonelib2"
                TheSaveStrATFile.Append(" SystemFont1LastName_5/" & TheTextFormatParam(5).SystemFont1LastName & vbCrLf)
                TheSaveStrATFile.Append(" SystemFont2LastName_5/" & TheTextFormatParam(5).SystemFont2LastName & vbCrLf)
            Case 7
                If TheTextFormatParam(6).UseSystemFont1 <> 0 Then TheTextFormatParam(6).SystemFont1LastName = "selbelixnonelib1"
                If TheTextFormatParam(6).UseSystemFont2 <> 0 Then TheTextFormatParam(6).SystemFont2LastName = "selbelixnonelib2"
                TheSaveStrATFile.Append(" SystemFont1LastName_6/" & TheTextFormatParam(6).SystemFont1LastName & vbCrLf)
                TheSaveStrATFile.Append(" SystemFont2LastName_6/" & TheTextFormatParam(6).SystemFont2LastName & vbCrLf)
            Case 8
                If TheTextFormatParam(7).UseSystemFont1 <> 0 Then TheTextFormatParam(7).SystemFont1LastName = "selbelixnonelib1"
                If TheTextFormatParam(7).UseSystemFont2 <> 0 Then TheTextFormatParam(7).SystemFont2LastName = "selbelixnonelib2"
                TheSaveStrATFile.Append(" SystemFont1LastName_7/" & TheTextFormatParam(7).SystemFont1LastName & vbCrLf)
                TheSaveStrATFile.Append(" SystemFont2LastName_7/" & TheTextFormatParam(7).SystemFont2LastName & vbCrLf)
            Case 9
                If TheTextFormatParam(8).UseSystemFont1 <> 0 Then TheTextFormatParam(8).SystemFont1LastName = "selbelixnonelib1"
                If TheTextFormatParam(8).UseSystemFont2 <> 0 Then TheTextFormatParam(8).SystemFont2LastName = "selbelixnonelib2"
                TheSaveStrATFile.Append(" SystemFont1LastName_8/" & TheTextFormatParam(8).SystemFont1LastName & vbCrLf)
                TheSaveStrATFile.Append(" SystemFont2LastName_8/" & TheTextFormatParam(8).SystemFont2LastName & vbCrLf)
            Case 10
                If TheTextFormatParam(9).UseSystemFont1 <> 0 Then TheTextFormatParam(9).SystemFont1LastName = "selbelixnonelib1"
                If TheTextFormatParam(9).UseSystemFont2 <> 0 Then TheTextFormatParam(9).SystemFont2LastName = "selbelixnonelib2"
                TheSaveStrATFile.Append(" SystemFont1LastName_9/" & TheTextFormatParam(9).SystemFont1LastName & vbCrLf)
                TheSaveStrATFile.Append(" SystemFont2LastName_9/" & TheTextFormatParam(9).SystemFont2LastName & vbCrLf)
        End Select
        TheSaveStrATFile.Append("-------------------------" & vbCrLf)
        ' This header is plain ASCII, unlike the sections around it.
        TheSaveStrATFile.Append("*InterFontLib" & vbCrLf)
        Select Case ThisBoxNum
            Case 1
                ' These keys use the same zero-based zone suffix as the system font names.
                TheSaveStrATFile.Append(" InsideFontLib1Name_0/" & TheTextFormatParam(0).InsideFont1Name & vbCrLf)
                ' Inside-font names are written as stored and are not touched by the system-font
                ' markers above.
                TheSaveStrATFile.Append(" InsideFontLib2Name_0/" & TheTextFormatParam(0).InsideFont2Name & vbCrLf)
            Case 2
                TheSaveStrATFile.Append(" InsideFontLib1Name_1/" & TheTextFormatParam(1).InsideFont1Name & vbCrLf)
                TheSaveStrATFile.Append(" InsideFontLib2Name_1/" & TheTextFormatParam(1).InsideFont2Name & vbCrLf)
            Case 3
                TheSaveStrATFile.Append(" InsideFontLib1Name_2/" & TheTextFormatParam(2).InsideFont1Name & vbCrLf)
                TheSaveStrATFile.Append(" InsideFontLib2Name_2/" & TheTextFormatParam(2).InsideFont2Name & vbCrLf)
            Case 4
                TheSaveStrATFile.Append(" InsideFontLib1Name_3/" & TheTextFormatParam(3).InsideFont1Name & vbCrLf)
                TheSaveStrATFile.Append(" InsideFontLib2Name_3/" & TheTextFormatParam(3).InsideFont2Name & vbCrLf)
            Case 5
                TheSaveStrATFile.Append(" InsideFontLib1Name_4/" & TheTextFormatParam(4).InsideFont1Name & vbCrLf)
                TheSaveStrATFile.Append(" InsideFontLib2Name_4/" & TheTextFormatParam(4).InsideFont2Name & vbCrLf)
            Case 6
                TheSaveStrATFile.Append(" InsideFontLib1Name_5/" & TheTextFormatParam(5).InsideFont1Name & vbCrLf)
                TheSaveStrATFile.Append(" InsideFontLib2Name_5/" & TheTextFormatParam(5).InsideFont2Name & vbCrLf)
            Case 7
                TheSaveStrATFile.Append(" InsideFontLib1Name_6/" & TheTextFormatParam(6).InsideFont1Name & vbCrLf)
                TheSaveStrATFile.Append(" InsideFontLib2Name_6/" & TheTextFormatParam(6).InsideFont2Name & vbCrLf)
            Case 8
                TheSaveStrATFile.Append(" InsideFontLib1Name_7/" & TheTextFormatParam(7).InsideFont1Name & vbCrLf)
                TheSaveStrATFile.Append(" InsideFontLib2Name_7/" & TheTextFormatParam(7).InsideFont2Name & vbCrLf)
            Case 9
                TheSaveStrATFile.Append(" InsideFontLib1Name_8/" & TheTextFormatParam(8).InsideFont1Name & vbCrLf)
                TheSaveStrATFile.Append(" InsideFontLib2Name_8/" & TheTextFormatParam(8).InsideFont2Name & vbCrLf)
            Case 10
                TheSaveStrATFile.Append(" InsideFontLib1Name_9/" & TheTextFormatParam(9).InsideFont1Name & vbCrLf)
                TheSaveStrATFile.Append(" InsideFontLib2Name_9/" & TheTextFormatParam(9).InsideFont2Name & vbCrLf)
        End Select

        TheSaveStrATFile.Append("-------------------------" & vbCrLf)
        ' In this fixed-width section, the zone is named inside each key, as in the system-font
        ' usage section.
        TheSaveStrATFile.Append("*字体等宽情况" & vbCrLf)
        Select Case ThisBoxNum
            Case 1
                ' FixedWidth1 and FixedWidth2 are written with plain ToString, class 1 first.
                TheSaveStrATFile.Append(" 一区一类字等宽/" & TheTextFormatParam(0).FixedWidth1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 一区二类字等宽/" & TheTextFormatParam(0).FixedWidth2.ToString & vbCrLf)
            Case 2
                TheSaveStrATFile.Append(" 二区一类字等宽/" & TheTextFormatParam(1).FixedWidth1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 二区二类字等宽/" & TheTextFormatParam(1).FixedWidth2.ToString & vbCrLf)
            Case 3
                TheSaveStrATFile.Append(" 三区一类字等宽/" & TheTextFormatParam(2).FixedWidth1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 三区二类字等宽/" & TheTextFormatParam(2).FixedWidth2.ToString & vbCrLf)
            Case 4
                TheSaveStrATFile.Append(" 四区一类字等宽/" & TheTextFormatParam(3).FixedWidth1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 四区二类字等宽/" & TheTextFormatParam(3).FixedWidth2.ToString & vbCrLf)
            Case 5
                TheSaveStrATFile.Append(" 五区一类字等宽/" & TheTextFormatParam(4).FixedWidth1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 五区二类字等宽/" & TheTextFormatParam(4).FixedWidth2.ToString & vbCrLf)
            Case 6
                TheSaveStrATFile.Append(" 六区一类字等宽/" & TheTextFormatParam(5).FixedWidth1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 六区二类字等宽/" & TheTextFormatParam(5).FixedWidth2.ToString & vbCrLf)
            Case 7
                TheSaveStrATFile.Append(" 七区一类字等宽/" & TheTextFormatParam(6).FixedWidth1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 七区二类字等宽/" & TheTextFormatParam(6).FixedWidth2.ToString & vbCrLf)
            Case 8
                TheSaveStrATFile.Append(" 八区一类字等宽/" & TheTextFormatParam(7).FixedWidth1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 八区二类字等宽/" & TheTextFormatParam(7).FixedWidth2.ToString & vbCrLf)
            Case 9
                TheSaveStrATFile.Append(" 九区一类字等宽/" & TheTextFormatParam(8).FixedWidth1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 九区二类字等宽/" & TheTextFormatParam(8).FixedWidth2.ToString & vbCrLf)
            Case 10
                TheSaveStrATFile.Append(" 十区一类字等宽/" & TheTextFormatParam(9).FixedWidth1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 十区二类字等宽/" & TheTextFormatParam(9).FixedWidth2.ToString & vbCrLf)
        End Select

        TheSaveStrATFile.Append("-------------------------" & vbCrLf)
        TheSaveStrATFile.Append("*相对半径" & vbCrLf)
        Select Case ThisBoxNum
            Case 1
                ' The usage key names the zone, but the radius key on the next line is the same
                ' for every zone. DelatRadiusStr is written exactly as stored.
                TheSaveStrATFile.Append(" 一区使用/" & TheTextFormatParam(0).UseRelativeRadius.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 半径/" & TheTextFormatParam(0).DelatRadiusStr & vbCrLf)
            Case 2
                TheSaveStrATFile.Append(" 二区使用/" & TheTextFormatParam(1).UseRelativeRadius.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 半径/" & TheTextFormatParam(1).DelatRadiusStr & vbCrLf)
            Case 3
                TheSaveStrATFile.Append(" 三区使用/" & TheTextFormatParam(2).UseRelativeRadius.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 半径/" & TheTextFormatParam(2).DelatRadiusStr & vbCrLf)
            Case 4
                TheSaveStrATFile.Append(" 四区使用/" & TheTextFormatParam(3).UseRelativeRadius.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 半径/" & TheTextFormatParam(3).DelatRadiusStr & vbCrLf)
            Case 5
                TheSaveStrATFile.Append(" 五区使用/" & TheTextFormatParam(4).UseRelativeRadius.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 半径/" & TheTextFormatParam(4).DelatRadiusStr & vbCrLf)
            Case 6
                TheSaveStrATFile.Append(" 六区使用/" & TheTextFormatParam(5).UseRelativeRadius.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 半径/" & TheTextFormatParam(5).DelatRadiusStr & vbCrLf)
            Case 7
                TheSaveStrATFile.Append(" 七区使用/" & TheTextFormatParam(6).UseRelativeRadius.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 半径/" & TheTextFormatParam(6).DelatRadiusStr & vbCrLf)
            Case 8
                TheSaveStrATFile.Append(" 八区使用/" & TheTextFormatParam(7).UseRelativeRadius.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 半径/" & TheTextFormatParam(7).DelatRadiusStr & vbCrLf)
            Case 9
                TheSaveStrATFile.Append(" 九区使用/" & TheTextFormatParam(8).UseRelativeRadius.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 半径/" & TheTextFormatParam(8).DelatRadiusStr & vbCrLf)
            Case 10
                TheSaveStrATFile.Append(" 十区使用/" & TheTextFormatParam(9).UseRelativeRadius.ToString & vbCrLf)
                TheSaveStrATFile.Append(" 半径/" & TheTextFormatParam(9).DelatRadiusStr & vbCrLf)
        End Select
        ' From here on, entries are read from TheTextFormatParam at ThisBoxNum - 1 without a
        ' per-zone branch.
        TheSaveStrATFile.Append(" DelatLocat/" & TheTextFormatParam(ThisBoxNum - 1).DelatRadLocation.ToString & vbCrLf)
        ' These two radius-location values follow the zone-specific pair directly and use plain
        ' ToString.
        TheSaveStrATFile.Append(" DelatThisRadLocation/" & TheTextFormatParam(ThisBoxNum - 1).DelatThisRadLocation.ToString & vbCrLf)

        ' BlockOffsetStructDstStr is written exactly as stored, and the three block alignment
        ' values after it use plain ToString.
        TheSaveStrATFile.Append(" BlockOffsetDst/" & TheTextFormatParam(ThisBoxNum - 1).BlockOffsetStructDstStr & vbCrLf)
        TheSaveStrATFile.Append(" BlockAlignType/" & TheTextFormatParam(ThisBoxNum - 1).BlockAlignType.ToString & vbCrLf)
        TheSaveStrATFile.Append(" BlockAlignDir/" & TheTextFormatParam(ThisBoxNum - 1).BlockAlignDir.ToString & vbCrLf)
        TheSaveStrATFile.Append(" BlockAlignSelfType/" & TheTextFormatParam(ThisBoxNum - 1).BlockAlignSelfType.ToString & vbCrLf)

        TheSaveStrATFile.Append(" Width0_1/" & TheTextFormatParam(ThisBoxNum - 1).Width0_1.ToString & vbCrLf)
        ' Width0_1 and Width0_2 form a class 1 and class 2 pair.
        TheSaveStrATFile.Append(" Width0_2/" & TheTextFormatParam(ThisBoxNum - 1).Width0_2.ToString & vbCrLf)

        ' The six add-arc entries for class 1 come first, then the same six for class 2. Key
        ' spellings such as AddARcCenHor1 match their member names and must stay as written.
        TheSaveStrATFile.Append(" AddArcChk1/" & TheTextFormatParam(ThisBoxNum - 1).AddArcChk1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddArcRad1/" & TheTextFormatParam(ThisBoxNum - 1).AddArcRad1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddArcNum1/" & TheTextFormatParam(ThisBoxNum - 1).AddArcNum1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddArcDlt1/" & TheTextFormatParam(ThisBoxNum - 1).AddArcDlt1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddARcCenHor1/" & TheTextFormatParam(ThisBoxNum - 1).AddARcCenHor1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddARcCenVer1/" & TheTextFormatParam(ThisBoxNum - 1).AddARcCenVer1.ToString & vbCrLf)

        TheSaveStrATFile.Append(" AddArcChk2/" & TheTextFormatParam(ThisBoxNum - 1).AddArcChk2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddArcRad2/" & TheTextFormatParam(ThisBoxNum - 1).AddArcRad2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddArcNum2/" & TheTextFormatParam(ThisBoxNum - 1).AddArcNum2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddArcDlt2/" & TheTextFormatParam(ThisBoxNum - 1).AddArcDlt2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddARcCenHor2/" & TheTextFormatParam(ThisBoxNum - 1).AddARcCenHor2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" AddARcCenVer2/" & TheTextFormatParam(ThisBoxNum - 1).AddARcCenVer2.ToString & vbCrLf)

        ' Each zone's check box, radius and angle are separate members, hence one branch per zone.
        ' Unlike the font name keys, these keys carry no zone suffix. Checked.ToString writes
        ' "True" or "False".
        Select Case ThisBoxNum
            Case 1
                ' Zone 1 reads Chk_LocalHZK_1, Radius_1 and Angle_1. Every case writes the same
                ' three keys in the same order, so only the values differ between zones.
                TheSaveStrATFile.Append(" CHK_HZK_L/" & Chk_LocalHZK_1.Checked.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_LRAD_L/" & Radius_1.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_ANGLE_L/" & Angle_1.ToString & vbCrLf)
            Case 2
                TheSaveStrATFile.Append(" CHK_HZK_L/" & Chk_LocalHZK_2.Checked.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_LRAD_L/" & Radius_2.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_ANGLE_L/" & Angle_2.ToString & vbCrLf)
            Case 3
                TheSaveStrATFile.Append(" CHK_HZK_L/" & Chk_LocalHZK_3.Checked.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_LRAD_L/" & Radius_3.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_ANGLE_L/" & Angle_3.ToString & vbCrLf)
            Case 4
                TheSaveStrATFile.Append(" CHK_HZK_L/" & Chk_LocalHZK_4.Checked.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_LRAD_L/" & Radius_4.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_ANGLE_L/" & Angle_4.ToString & vbCrLf)
            Case 5
                TheSaveStrATFile.Append(" CHK_HZK_L/" & Chk_LocalHZK_5.Checked.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_LRAD_L/" & Radius_5.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_ANGLE_L/" & Angle_5.ToString & vbCrLf)
            Case 6
                TheSaveStrATFile.Append(" CHK_HZK_L/" & Chk_LocalHZK_6.Checked.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_LRAD_L/" & Radius_6.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_ANGLE_L/" & Angle_6.ToString & vbCrLf)
            Case 7
                TheSaveStrATFile.Append(" CHK_HZK_L/" & Chk_LocalHZK_7.Checked.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_LRAD_L/" & Radius_7.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_ANGLE_L/" & Angle_7.ToString & vbCrLf)
            Case 8
                TheSaveStrATFile.Append(" CHK_HZK_L/" & Chk_LocalHZK_8.Checked.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_LRAD_L/" & Radius_8.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_ANGLE_L/" & Angle_8.ToString & vbCrLf)
            Case 9
                TheSaveStrATFile.Append(" CHK_HZK_L/" & Chk_LocalHZK_9.Checked.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_LRAD_L/" & Radius_9.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_ANGLE_L/" & Angle_9.ToString & vbCrLf)
            Case 10
                TheSaveStrATFile.Append(" CHK_HZK_L/" & Chk_LocalHZK_10.Checked.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_LRAD_L/" & Radius_10.ToString & vbCrLf)
                TheSaveStrATFile.Append(" HZK_ANGLE_L/" & Angle_10.ToString & vbCrLf)
        End Select
        ' Slot data comes from HZK_Data_Local at ThisBoxNum - 1. Every key in this block ends in
        ' "_L", and none names the zone.
        TheSaveStrATFile.Append(" HZK_NAME_L/" & HZK_Data_Local(ThisBoxNum - 1).Hzk_Name & vbCrLf)
        TheSaveStrATFile.Append(" HZK_TYPE_L/" & HZK_Data_Local(ThisBoxNum - 1).Type.ToString & vbCrLf)
        ' Several keys here differ from their member names. HZK_ARCLEN_L holds
        ' ArcLengthOfCenLine_Bak, HZK_WIDTH_L holds Width_Bak, HoleCinkDia_L holds HoleSinkDia,
        ' MiddleThick_L holds HzkThickValue, HoleToDraw_L holds HoleBoltToDraw and HoleEndDist1_L
        ' holds HoleEndDist. Trace a saved value by its key text, not by the member name.
        TheSaveStrATFile.Append(" HZK_ARCLEN_L/" & HZK_Data_Local(ThisBoxNum - 1).ArcLengthOfCenLine_Bak.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_WIDTH_L/" & HZK_Data_Local(ThisBoxNum - 1).Width_Bak.ToString & vbCrLf)
        ' The two corner radii go out under separate keys, HZK_RAD_L and HZK_RAD2_L, in that
        ' order.
        TheSaveStrATFile.Append(" HZK_RAD_L/" & HZK_Data_Local(ThisBoxNum - 1).CornerRadius.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_RAD2_L/" & HZK_Data_Local(ThisBoxNum - 1).CornerRadius2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" Left_Right_Angle_L/" & HZK_Data_Local(ThisBoxNum - 1).Left_Right_Angle.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_BD_CNT_L/" & HZK_Data_Local(ThisBoxNum - 1).BoundaryCount.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_BD_OFT_L/" & HZK_Data_Local(ThisBoxNum - 1).BoundaryOffset.ToString & vbCrLf)
        ' RadiusDelat, like ArcLenDelat two lines down, is concatenated without ToString, so it
        ' goes out as its plain text conversion.
        TheSaveStrATFile.Append(" HZK_RADIUS_DELAT_L/" & HZK_Data_Local(ThisBoxNum - 1).RadiusDelat & vbCrLf)
        TheSaveStrATFile.Append(" HZK_ANG_DELAT_L/" & HZK_Data_Local(ThisBoxNum - 1).AngleDelat.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_ARCLEN_DELAT_L/" & HZK_Data_Local(ThisBoxNum - 1).ArcLenDelat & vbCrLf)
        TheSaveStrATFile.Append(" HZK_USELEN_DELAT_L/" & HZK_Data_Local(ThisBoxNum - 1).UseArcLenDelat.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_DRAW_CEN_L/" & HZK_Data_Local(ThisBoxNum - 1).DrawCenterLine.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_CEN_EXT_L/" & HZK_Data_Local(ThisBoxNum - 1).CenterLineExten.ToString & vbCrLf)

        TheSaveStrATFile.Append(" HZK_ARC_ARR_NUM_L/" & HZK_Data_Local(ThisBoxNum - 1).ArcArrayNum.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_ARC_ARR_LEN_L/" & HZK_Data_Local(ThisBoxNum - 1).ArcArrayLen.ToString & vbCrLf)

        TheSaveStrATFile.Append(" HZK_FixedType_L/" & HZK_Data_Local(ThisBoxNum - 1).FixedType.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_FixedLength_L/" & HZK_Data_Local(ThisBoxNum - 1).FixedLength.ToString & vbCrLf)
        ' These keys keep the doubled HZK_Hzk_ prefix in their text, even where the member name
        ' has no Hzk_ part.
        TheSaveStrATFile.Append(" HZK_Hzk_AutoUpd_L/" & HZK_Data_Local(ThisBoxNum - 1).Hzk_AutoUpd.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_Hzk_HzkToLine_L/" & HZK_Data_Local(ThisBoxNum - 1).HzkToLine.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_Hzk_DrawQiCao_L/" & HZK_Data_Local(ThisBoxNum - 1).DrawQiCao.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_Hzk_DrawDalbezoQiCao_L/" & HZK_Data_Local(ThisBoxNum - 1).DrawDalbezoQiCao.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_Hzk_VentFixedType_L/" & HZK_Data_Local(ThisBoxNum - 1).VentFixedType.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_Hzk_VentSideWidth_L/" & HZK_Data_Local(ThisBoxNum - 1).VentSideWidth.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_Hzk_VentSlotWidth_L/" & HZK_Data_Local(ThisBoxNum - 1).VentSlotWidth.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_Hzk_DrawDalbezoSection_L/" & HZK_Data_Local(ThisBoxNum - 1).DrawDalbezoSection.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_Hzk_GetDalbezoSectionData_L/" & HZK_Data_Local(ThisBoxNum - 1).GetDalbezoSectionData.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_Hzk_OffsetSideDistance_L/" & HZK_Data_Local(ThisBoxNum - 1).OffsetSideDistance.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_Hzk_AutoOffsetSideID_L/" & HZK_Data_Local(ThisBoxNum - 1).AutoOffsetSideID.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_AutoHZK_L/" & HZK_Data_Local(ThisBoxNum - 1).AutoHZK.ToString & vbCrLf)
        TheSaveStrATFile.Append(" UseHZKAutoNormalScale_L/" & HZK_Data_Local(ThisBoxNum - 1).UseHZKAutoNormalScale.ToString & vbCrLf)
        TheSaveStrATFile.Append(" VirtualHzk_L/" & HZK_Data_Local(ThisBoxNum - 1).VirtualHzk.ToString & vbCrLf)
        ' The two AutoHZK_ members are saved under the shorter keys HZK_CenLenAdd_L and
        ' HZK_RadiusAdd_L.
        TheSaveStrATFile.Append(" HZK_CenLenAdd_L/" & HZK_Data_Local(ThisBoxNum - 1).AutoHZK_CenLenAdd.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HZK_RadiusAdd_L/" & HZK_Data_Local(ThisBoxNum - 1).AutoHZK_RadiusAdd.ToString & vbCrLf)
        TheSaveStrATFile.Append(" FullCircleDia_L/" & HZK_Data_Local(ThisBoxNum - 1).FullCircleDia.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HzkThickType_L/" & HZK_Data_Local(ThisBoxNum - 1).HzkThickType.ToString & vbCrLf)
        TheSaveStrATFile.Append(" MiddleThick_L/" & HZK_Data_Local(ThisBoxNum - 1).HzkThickValue.ToString & vbCrLf)
        TheSaveStrATFile.Append(" BandWidth_L/" & HZK_Data_Local(ThisBoxNum - 1).BandWidth.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HoleTipDepth_L/" & HZK_Data_Local(ThisBoxNum - 1).HoleTipDepth.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HoleThreadDepth_L/" & HZK_Data_Local(ThisBoxNum - 1).HoleThreadDepth.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HoleDalbezoLinkDepth_L/" & HZK_Data_Local(ThisBoxNum - 1).HoleDalbezoLinkDepth.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HoleDia_L/" & HZK_Data_Local(ThisBoxNum - 1).HoleDia.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HoleCinkDia_L/" & HZK_Data_Local(ThisBoxNum - 1).HoleSinkDia.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HoleBoltIndex_L/" & HZK_Data_Local(ThisBoxNum - 1).HoleBoltIndex.ToString & vbCrLf)

        ' The manual hole entries and the normal-slot bottom entries below are all written with
        ' plain ToString.
        TheSaveStrATFile.Append(" HoleNumManu_L/" & HZK_Data_Local(ThisBoxNum - 1).HoleNumManu.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HoleDiaManu_L/" & HZK_Data_Local(ThisBoxNum - 1).HoleDiaManu.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HoleToDraw_L/" & HZK_Data_Local(ThisBoxNum - 1).HoleBoltToDraw.ToString & vbCrLf)
        TheSaveStrATFile.Append(" CreateNormalHzk_L/" & HZK_Data_Local(ThisBoxNum - 1).CreateNormalHzk.ToString & vbCrLf)
        TheSaveStrATFile.Append(" NormalHzkDepth_L/" & HZK_Data_Local(ThisBoxNum - 1).NormalHzkDepth.ToString & vbCrLf)
        TheSaveStrATFile.Append(" NormalHzkBotBoltLen_L/" & HZK_Data_Local(ThisBoxNum - 1).NormalHzkBotBoltLen.ToString & vbCrLf)
        TheSaveStrATFile.Append(" NormalHzkBotBoltWidth_L/" & HZK_Data_Local(ThisBoxNum - 1).NormalHzkBotBoltWidth.ToString & vbCrLf)
        TheSaveStrATFile.Append(" NormalHzkBotBoltDepth_L/" & HZK_Data_Local(ThisBoxNum - 1).NormalHzkBotBoltDepth.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HzkDefaultLayerID_L/" & HZK_Data_Local(ThisBoxNum - 1).HzkDefaultLayerID.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HzkLayer_L/" & HZK_Data_Local(ThisBoxNum - 1).HzkLayer.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HoleNumCount_L/" & HZK_Data_Local(ThisBoxNum - 1).HoleNumCount.ToString & vbCrLf)
        TheSaveStrATFile.Append(" NormalHzkBotFaceType_L/" & HZK_Data_Local(ThisBoxNum - 1).NormalHzkBotFaceType.ToString & vbCrLf)
        TheSaveStrATFile.Append(" NormalHzkBotBoltPos_L/" & HZK_Data_Local(ThisBoxNum - 1).NormalHzkBotBoltPos.ToString & vbCrLf)
        TheSaveStrATFile.Append(" NormalHzkBotDepthType_L/" & HZK_Data_Local(ThisBoxNum - 1).NormalHzkBotDepthType.ToString & vbCrLf)
        TheSaveStrATFile.Append(" NormalHzkBotShapType_L/" & HZK_Data_Local(ThisBoxNum - 1).NormalHzkBotShapType.ToString & vbCrLf)
        TheSaveStrATFile.Append(" NormalHzkBotHoleDiameter_L/" & HZK_Data_Local(ThisBoxNum - 1).NormalHzkBotHoleDiameter.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HoleEndDist1_L/" & HZK_Data_Local(ThisBoxNum - 1).HoleEndDist.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HoleMove_L/" & HZK_Data_Local(ThisBoxNum - 1).HoleMove.ToString & vbCrLf)
        ' The block switches back to TheTextFormatParam here. All these entries still sit under
        ' the relative-radius header, with no new header line.
        TheSaveStrATFile.Append(" SlantLine_LineOut/" & TheTextFormatParam(ThisBoxNum - 1).SlantLine_LineOut.ToString & vbCrLf)
        TheSaveStrATFile.Append(" FillFromStartEndCharCen/" & TheTextFormatParam(ThisBoxNum - 1).FillFromStartEndCharCen.ToString & vbCrLf)
        TheSaveStrATFile.Append(" HorLine_LineOut/" & TheTextFormatParam(ThisBoxNum - 1).HorLine_LineOut.ToString & vbCrLf)
        TheSaveStrATFile.Append(" CharDistLocate/" & TheTextFormatParam(ThisBoxNum - 1).CharDistLocate.ToString & vbCrLf)
        TheSaveStrATFile.Append(" CharDistType/" & TheTextFormatParam(ThisBoxNum - 1).CharDistType.ToString & vbCrLf)
        ' Height additions and rough offsets come in class 1 then class 2 pairs, as do all the
        ' solid-text entries that follow.
        TheSaveStrATFile.Append(" CharHeightAdd1/" & TheTextFormatParam(ThisBoxNum - 1).CharHeightAdd1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" CharHeightAdd2/" & TheTextFormatParam(ThisBoxNum - 1).CharHeightAdd2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" RoughOffset1/" & TheTextFormatParam(ThisBoxNum - 1).RoughOffset1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" RoughOffset2/" & TheTextFormatParam(ThisBoxNum - 1).RoughOffset2.ToString & vbCrLf)
        ' The solid-text flags are written with plain ToString and no ToLower, unlike the
        ' lower-cased switches earlier in the zone block.
        TheSaveStrATFile.Append(" SolidTextOpened_ID1/" & TheTextFormatParam(ThisBoxNum - 1).SolidTextOpened_ID1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidTextOpened_ID2/" & TheTextFormatParam(ThisBoxNum - 1).SolidTextOpened_ID2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidTextCreate_ID1/" & TheTextFormatParam(ThisBoxNum - 1).SolidTextCreate_ID1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidTextCreate_ID2/" & TheTextFormatParam(ThisBoxNum - 1).SolidTextCreate_ID2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidSinkTextCreate_ID1/" & TheTextFormatParam(ThisBoxNum - 1).SolidSinkTextCreate_ID1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidSinkTextCreate_ID2/" & TheTextFormatParam(ThisBoxNum - 1).SolidSinkTextCreate_ID2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidTextHeight1/" & TheTextFormatParam(ThisBoxNum - 1).SolidTextHeight1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidTextHeight2/" & TheTextFormatParam(ThisBoxNum - 1).SolidTextHeight2.ToString & vbCrLf)

        TheSaveStrATFile.Append(" SolidTextTaper1/" & TheTextFormatParam(ThisBoxNum - 1).SolidTextTaper1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidTextTaper2/" & TheTextFormatParam(ThisBoxNum - 1).SolidTextTaper2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidFillCurveWidth1/" & TheTextFormatParam(ThisBoxNum - 1).SolidFillCurveWidth1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidFillCurveWidth2/" & TheTextFormatParam(ThisBoxNum - 1).SolidFillCurveWidth2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidSingleTextLineWidth1/" & TheTextFormatParam(ThisBoxNum - 1).SolidSingleTextLineWidth1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidSingleTextLineWidth2/" & TheTextFormatParam(ThisBoxNum - 1).SolidSingleTextLineWidth2.ToString & vbCrLf)

        TheSaveStrATFile.Append(" SolidFillCurveTaper1/" & TheTextFormatParam(ThisBoxNum - 1).SolidFillCurveTaper1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidFillCurveTaper2/" & TheTextFormatParam(ThisBoxNum - 1).SolidFillCurveTaper2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidFillHeightDelat1/" & TheTextFormatParam(ThisBoxNum - 1).SolidFillHeightDelat1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidFillHeightDelat2/" & TheTextFormatParam(ThisBoxNum - 1).SolidFillHeightDelat2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidFillTopDia1/" & TheTextFormatParam(ThisBoxNum - 1).SolidFillTopDia1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidFillTopDia2/" & TheTextFormatParam(ThisBoxNum - 1).SolidFillTopDia2.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidFillSectionShape1/" & TheTextFormatParam(ThisBoxNum - 1).SolidFillSectionShape1.ToString & vbCrLf)
        TheSaveStrATFile.Append(" SolidFillSectionShape2/" & TheTextFormatParam(ThisBoxNum - 1).SolidFillSectionShape2.ToString & vbCrLf)

        TheSaveStrATFile.Append("-------------------------" & vbCrLf)
        ' This section gets one line per pair whose value rounds to nonzero. With no such pair, it
        ' holds only its header and the dashes.
        TheSaveStrATFile.Append("*特殊字符组合调整量" & vbCrLf)
        ' The kerning, hidden-character and combination-space tables and the note are chosen by
        ' CurrentBox, not by ThisBoxNum. These sections therefore describe the zone named by
        ' ThisBoxNum only when the two numbers are equal.
        If CurrentBox = 1 Then
            ' i is the first character of the pair and j the second, so entries come out ordered
            ' by first character, then by second; "DelatAB" is written before "DelatBA". With a
            ' bound of 126, the double loop checks 127 × 127 = 16129 cells.
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    ' Every pair of character codes from 0 to 126 is checked. A kept pair is
                    ' stored under "Delat" followed by the two characters, so i = 65 and j = 86
                    ' give the key "DelatAV". Rounding to 12 decimal places treats magnitudes
                    ' below 0.5e-12 as zero, so such leftovers are not saved. Format with an empty
                    ' format string writes the number in its general form.
                    If Math.Round(TheCombStrValue1(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" Delat" & ChrW(i) & ChrW(j) & "/" & Format(TheCombStrValue1(i, j), "") & vbCrLf)
                Next
            Next
        End If
        ' Each table sits in its own If on CurrentBox. Since CurrentBox holds one value, at most
        ' one table is written, and a value outside 1 to 10 leaves only the header and the dashes.
        If CurrentBox = 2 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombStrValue2(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" Delat" & ChrW(i) & ChrW(j) & "/" & Format(TheCombStrValue2(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 3 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombStrValue3(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" Delat" & ChrW(i) & ChrW(j) & "/" & Format(TheCombStrValue3(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 4 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombStrValue4(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" Delat" & ChrW(i) & ChrW(j) & "/" & Format(TheCombStrValue4(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 5 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombStrValue5(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" Delat" & ChrW(i) & ChrW(j) & "/" & Format(TheCombStrValue5(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 6 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombStrValue6(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" Delat" & ChrW(i) & ChrW(j) & "/" & Format(TheCombStrValue6(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 7 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombStrValue7(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" Delat" & ChrW(i) & ChrW(j) & "/" & Format(TheCombStrValue7(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 8 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombStrValue8(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" Delat" & ChrW(i) & ChrW(j) & "/" & Format(TheCombStrValue8(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 9 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombStrValue9(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" Delat" & ChrW(i) & ChrW(j) & "/" & Format(TheCombStrValue9(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 10 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombStrValue10(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" Delat" & ChrW(i) & ChrW(j) & "/" & Format(TheCombStrValue10(i, j), "") & vbCrLf)
                Next
            Next
        End If
        TheSaveStrATFile.Append("-------------------------" & vbCrLf)

        ' The hidden-character section is also picked by CurrentBox and, like the section above,
        ' holds only its header when nothing qualifies.
        TheSaveStrATFile.Append("*隐形字符调整量" & vbCrLf)
        If CurrentBox = 1 Then
            ' Hidden-character keys use the character itself after "Hide_", unlike the per-code
            ' lists earlier that write the decimal code. Code 65 gives the key "Hide_A".
            For i = 0 To TheWindowsCharUpBoundary
                ' Hidden-character widths cover every code from 0 to 65535. Each is keyed by
                ' "Hide_" followed by the character itself, and the same zero test at 12 decimal
                ' places applies.
                If Math.Round(TheDistHideChar1(i).CharWidth, 12) <> 0 Then TheSaveStrATFile.Append(" Hide_" & ChrW(i) & "/" & Format(TheDistHideChar1(i).CharWidth, "") & vbCrLf)
            Next
        End If
        If CurrentBox = 2 Then
            For i = 0 To TheWindowsCharUpBoundary
                If Math.Round(TheDistHideChar2(i).CharWidth, 12) <> 0 Then TheSaveStrATFile.Append(" Hide_" & ChrW(i) & "/" & Format(TheDistHideChar2(i).CharWidth, "") & vbCrLf)
            Next
        End If
        If CurrentBox = 3 Then
            For i = 0 To TheWindowsCharUpBoundary
                If Math.Round(TheDistHideChar3(i).CharWidth, 12) <> 0 Then TheSaveStrATFile.Append(" Hide_" & ChrW(i) & "/" & Format(TheDistHideChar3(i).CharWidth, "") & vbCrLf)
            Next
        End If
        If CurrentBox = 4 Then
            For i = 0 To TheWindowsCharUpBoundary
                If Math.Round(TheDistHideChar4(i).CharWidth, 12) <> 0 Then TheSaveStrATFile.Append(" Hide_" & ChrW(i) & "/" & Format(TheDistHideChar4(i).CharWidth, "") & vbCrLf)
            Next
        End If
        If CurrentBox = 5 Then
            For i = 0 To TheWindowsCharUpBoundary
                If Math.Round(TheDistHideChar5(i).CharWidth, 12) <> 0 Then TheSaveStrATFile.Append(" Hide_" & ChrW(i) & "/" & Format(TheDistHideChar5(i).CharWidth, "") & vbCrLf)
            Next
        End If
        If CurrentBox = 6 Then
            For i = 0 To TheWindowsCharUpBoundary
                If Math.Round(TheDistHideChar6(i).CharWidth, 12) <> 0 Then TheSaveStrATFile.Append(" Hide_" & ChrW(i) & "/" & Format(TheDistHideChar6(i).CharWidth, "") & vbCrLf)
            Next
        End If
        If CurrentBox = 7 Then
            For i = 0 To TheWindowsCharUpBoundary
                If Math.Round(TheDistHideChar7(i).CharWidth, 12) <> 0 Then TheSaveStrATFile.Append(" Hide_" & ChrW(i) & "/" & Format(TheDistHideChar7(i).CharWidth, "") & vbCrLf)
            Next
        End If
        If CurrentBox = 8 Then
            For i = 0 To TheWindowsCharUpBoundary
                If Math.Round(TheDistHideChar8(i).CharWidth, 12) <> 0 Then TheSaveStrATFile.Append(" Hide_" & ChrW(i) & "/" & Format(TheDistHideChar8(i).CharWidth, "") & vbCrLf)
            Next
        End If
        If CurrentBox = 9 Then
            For i = 0 To TheWindowsCharUpBoundary
                If Math.Round(TheDistHideChar9(i).CharWidth, 12) <> 0 Then TheSaveStrATFile.Append(" Hide_" & ChrW(i) & "/" & Format(TheDistHideChar9(i).CharWidth, "") & vbCrLf)
            Next
        End If
        If CurrentBox = 10 Then
            For i = 0 To TheWindowsCharUpBoundary
                If Math.Round(TheDistHideChar10(i).CharWidth, 12) <> 0 Then TheSaveStrATFile.Append(" Hide_" & ChrW(i) & "/" & Format(TheDistHideChar10(i).CharWidth, "") & vbCrLf)
            Next
        End If
        TheSaveStrATFile.Append("-------------------------" & vbCrLf)

        TheSaveStrATFile.Append("*ComboSpaceCharWidth" & vbCrLf)
        If CurrentBox = 1 Then
            ' The combination-space table is picked by CurrentBox as well, so it always comes from
            ' the same zone as the kerning and hidden-character sections above.
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    ' This uses the same pair layout and zero test as the kerning table, with
                    ' "SpChr" as the key prefix.
                    If Math.Round(TheCombSpaceValue1(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" SpChr" & ChrW(i) & ChrW(j) & "/" & Format(TheCombSpaceValue1(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 2 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombSpaceValue2(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" SpChr" & ChrW(i) & ChrW(j) & "/" & Format(TheCombSpaceValue2(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 3 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombSpaceValue3(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" SpChr" & ChrW(i) & ChrW(j) & "/" & Format(TheCombSpaceValue3(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 4 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombSpaceValue4(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" SpChr" & ChrW(i) & ChrW(j) & "/" & Format(TheCombSpaceValue4(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 5 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombSpaceValue5(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" SpChr" & ChrW(i) & ChrW(j) & "/" & Format(TheCombSpaceValue5(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 6 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombSpaceValue6(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" SpChr" & ChrW(i) & ChrW(j) & "/" & Format(TheCombSpaceValue6(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 7 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombSpaceValue7(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" SpChr" & ChrW(i) & ChrW(j) & "/" & Format(TheCombSpaceValue7(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 8 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombSpaceValue8(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" SpChr" & ChrW(i) & ChrW(j) & "/" & Format(TheCombSpaceValue8(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 9 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombSpaceValue9(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" SpChr" & ChrW(i) & ChrW(j) & "/" & Format(TheCombSpaceValue9(i, j), "") & vbCrLf)
                Next
            Next
        End If
        If CurrentBox = 10 Then
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(TheCombSpaceValue10(i, j), 12) <> 0 Then TheSaveStrATFile.Append(" SpChr" & ChrW(i) & ChrW(j) & "/" & Format(TheCombSpaceValue10(i, j), "") & vbCrLf)
                Next
            Next
        End If
        TheSaveStrATFile.Append("-------------------------" & vbCrLf)

        ' The note is the only free-form, multi-line value in the text. Its lines are appended
        ' raw, with no leading space and no key, between this header and the dashes.
        TheSaveStrATFile.Append("*附加说明" & vbCrLf)
        ' This rewrites the stored note in place, so the change persists after this call returns.
        ' Each non-overlapping pair of line breaks becomes a single break, which drops the blank
        ' line between them. For example, "a" CRLF CRLF "b" becomes "a" CRLF "b", and three
        ' breaks in a row leave two.
        TheTextFormatParam(CurrentBox - 1).OtherModify = TheTextFormatParam(CurrentBox - 1).OtherModify.Replace(vbCrLf & vbCrLf, vbCrLf)
        ' This guarantees exactly one line break between the note and the dashes, whether or not
        ' the note already ended with one. An empty note becomes a single empty line.
        If TheTextFormatParam(CurrentBox - 1).OtherModify.EndsWith(vbCrLf) Then
            ' A note that already ends in a line break is appended as it stands, so "a" CRLF
            ' becomes the single line "a" followed by the dashes.
            TheSaveStrATFile.Append(TheTextFormatParam(CurrentBox - 1).OtherModify)
        Else
            ' A note without a final break gets one here, so "a" becomes "a" CRLF before the
            ' dashes.
            TheSaveStrATFile.Append(TheTextFormatParam(CurrentBox - 1).OtherModify & vbCrLf)
        End If
        ' This last dashes line closes the note, and the percent-sign terminator follows it
        ' directly.
        TheSaveStrATFile.Append("-------------------------" & vbCrLf)
        ' This closing line is not followed by a line break, so it is the last character run of
        ' the text.
        TheSaveStrATFile.Append("%%%%%%%%%%%%%%%%%%%%%%%%%")

        ' The caller receives the whole text and decides where it goes; nothing is written to disk
        ' here.
        SubProgramPrepareToSave = TheSaveStrATFile.ToString
    End Function


End Class
