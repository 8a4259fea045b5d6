Option Compare Text
Imports System.Math

Partial Module Comput


#Region "文字布置算法"


    ''' <summary>
    ''' Lays out every character of the current box (CurrentBox) into FinalTxt, setting local and
    ''' rotated positions. With FillAllWidth it runs twice: pass 1 (ComputFillTimes = 1) only
    ''' measures lines and fills TheFillStruct, then exits before placement; pass 2 uses those
    ''' entries. Box 1 must be laid out before the other boxes, because they read PartWidth1,
    ''' PartHigth1, Radius_1 and Block_Offset_AddValue_Temp, which box 1 writes. MyChar0 and MyChar1
    ''' are indexed by the character code with no bounds check, so they must cover every code in the
    ''' text.
    ''' </summary>
    Public Sub GetFinalPositionA(ByRef MyChar0() As UnitFontFormat, ByRef MyChar1() As UnitFontFormat)
        Dim I, J, NumColor As Integer
        Dim TotalRowNum As Integer
        Dim TotalColNum As Integer
        Dim AsciiCode As Integer
        ' CharDistance and CharPairppedDist are read only right after a FillComput call, where
        ' they are stored as the line's CharDist and SpaceCharWidth in TheFillStruct. LineMaxWidth
        ' holds the widest line seen so far. TotalLineHaigh is set once all lines have been
        ' counted.
        Dim LineMaxWidth, TotalLineHaigh, LineCentralH, CharDistance, CharPairppedDist As Double
        Dim TheCurrentPartTrueWidth As Double = 0 '' 当前部分文字的标准宽度

        ' The width loop overwrites this with each glyph's unit height. The placement loop later
        ' reuses whatever value the last character of the width loop left here.
        Dim TheNowCharHaigh As Double = 10 '' 当前要输入的默认状态下的文字的高度，单位为毫米
        Dim TheNowCharTrueUnitWith As Double '' 当前要输入的字符集标准宽度
        Dim ThePreCharPairpedDist As Double '' 匹配调整后的距离
        ' Marks the first FinalTxt entry of the line whose arc shift is still pending. It is set
        ' to 1 before placement and moved to each line-end character as lines are closed.
        Dim NowLineStartCharIndex As Integer = 0

        Dim ThePreCharUnitWith As Double
        Dim ThePreLineWidth As Double = 0 ''当前行的总宽
        Dim TheClassStrRealLen As Integer ''当前段的实际长度
        Dim ChrStr As String = ""
        Dim Str1 As String
        ' A one-element array holding a space, used as the trim set when a program name loses its
        ' first character.
        Dim TheInputisBlank() As Char = New Char(0) {}
        Dim CharDistToLeft As Double = 0
        Dim ThisCharDist As Double
        Dim TempDistancePost As Double
        ' Current upper bound of TheFillStruct. Like FinalTxt, it starts at Char_Count_Boundary
        ' and grows by 2501 when a new line entry would pass it.
        Dim FillStructBoundary As Integer = Char_Count_Boundary
        Dim FinalTxtBoundary As Integer
        TheInputisBlank(0) = " "

        ' Set for each ordinary character in the width loop. Line-end and CR characters leave it
        ' unchanged, so for them it still holds the state of the last ordinary character before
        ' them.
        Dim ThisCharIsAHideChar As Boolean
        ThisCharIsAHideChar = False

        Dim NowCharWidth As Double

        ' Pass 1 starts with a fresh TheFillStruct, which drops the results of any earlier layout.
        If TheTextFormatParam(CurrentBox - 1).FillAllWidth And ComputFillTimes = 1 Then
            ReDim TheFillStruct(FillStructBoundary)
        End If
        ' LastSpaceCharWidth is the running left edge inside the current line. Pass 2 adds the
        ' line's CharDist before every character, the first included, so the start is negative.
        ' Example: when TheFillStructNum is 0 and CharDist is 2, the start is -2, and adding 2
        ' puts the first left edge at 0.
        Dim LastSpaceCharWidth As Double
        If TheTextFormatParam(CurrentBox - 1).FillAllWidth And ComputFillTimes = 2 Then
            LastSpaceCharWidth = -TheFillStruct(0).CharDist
        Else
            LastSpaceCharWidth = 0
        End If

        Dim CharWidth As Double

        ' LineCharNum and NowCharNum count a line's characters and spaces in fill pass 1. Both
        ' restart at 0 when a line is handed to FillComput. LineWidth holds each line's width by
        ' line number, starting at 1.
        Dim LineCharNum As Integer
        Dim NowCharNum As Integer = 0
        Dim LineWidth() As Double
        ' TotalColNum is the current line number and, after the width loop, the number of lines.
        ' TotalRowNum is the upper bound of LineWidth, not a count.
        TotalColNum = 1
        TotalRowNum = Char_Count_Boundary
        ReDim LineWidth(TotalRowNum)
        ' FinalIndex restarts at 0 and FinalTxt is re-created, so entry 0 stays unused and
        ' characters are stored from 1. Every call rebuilds the whole box from ClassTxt.
        FinalIndex = 0
        LineMaxWidth = 0
        TotalLineHaigh = 0
        NumColor = 0
        FinalTxtBoundary = Char_Count_Boundary
        ReDim FinalTxt(FinalTxtBoundary)
        Dim CharIsBlank As Boolean
        Dim FeedBackChar As String
        ' True while the next character processed is the first of a line; its stored width then
        ' becomes LineFirstCharDistance, which FillComput receives. Outside fill pass 1 nothing
        ' sets it back to True, so only the first character of the text is recorded.
        Dim FirstLineIsWithZero As Boolean = True

        Dim jj As Integer

        ' Keeps the arc shift of the character with the largest angle found during placement. It
        ' drives the left-alignment correction and is added to the box's part width at the end.
        Dim TheLineLeftMoveDistance As Double

        Dim LineFirstCharDistance As Double = 0

        ' Codes of the characters on both sides of a space, used as the two indexes of the
        ' CombSpaceValue lookup.
        Dim mm As Integer
        Dim nn As Integer

        '' 下一段实现文字布局算法，确定各个字应放的准确坐标位置

        For i = 1 To StrIndex
            ' When LicenseModule.SerialNumberBeenPassed is False, the method returns as soon as
            ' the segment index passes RoundRemain. The characters of earlier segments are then in
            ' FinalTxt, but nothing has been measured or placed.
            If LicenseModule.SerialNumberBeenPassed = False Then
                If i > RoundRemain Then
                    Exit Sub
                End If
            End If

            If TheTextFormatParam(CurrentBox - 1).FillAllWidth Then
                ' In fill mode CR is removed from the segment text, so those characters never
                ' reach FinalTxt.
                Str1 = ClassTxt(i).StrName.Replace(vbCr, "")
            Else
                Str1 = ClassTxt(i).StrName

            End If


            ' Each segment records the last character of the segment before it and the first
            ' character of the one after it. This lets neighbour lookups for spacing and kerning
            ' cross segment boundaries.
            If StrIndex = 1 Then
                ClassTxt(i).LineLastChar = ""
                ClassTxt(i).LineNextChar = ""
            ElseIf i = 1 Then
                ClassTxt(i).LineLastChar = ""
                ' StrName(0) and StrName(Length - 1) are read without a check, so every segment
                ' that has a neighbour must have a non-empty StrName. The neighbours come from
                ' StrName, not Str1, so in fill mode a neighbour can still be a CR.
                ClassTxt(i).LineNextChar = ClassTxt(i + 1).StrName(0)
            ElseIf i = StrIndex Then
                ClassTxt(i).LineLastChar = ClassTxt(i - 1).StrName(ClassTxt(i - 1).StrName.Length - 1)
                ClassTxt(i).LineNextChar = ""
            Else
                ClassTxt(i).LineNextChar = ClassTxt(i + 1).StrName(0)
                ClassTxt(i).LineLastChar = ClassTxt(i - 1).StrName(ClassTxt(i - 1).StrName.Length - 1)
            End If

            ' Len returns 0 for an empty segment, so such a segment adds no entries to FinalTxt.
            TheClassStrRealLen = Len(Str1)
            For J = 1 To TheClassStrRealLen

                ' FinalTxt grows in steps of 2501, and ReDim Preserve keeps the entries already
                ' filled.
                FinalIndex = FinalIndex + 1
                If FinalIndex > FinalTxtBoundary Then
                    FinalTxtBoundary = FinalTxtBoundary + 2501
                    ReDim Preserve FinalTxt(FinalTxtBoundary)
                End If

                ' Mid is 1-based, so J runs from 1 and each entry receives exactly one character.
                FinalTxt(FinalIndex).ThisChar = Mid(Str1, J, 1)

                If J > 1 Then
                    FinalTxt(FinalIndex).LastChar = Mid(Str1, J - 1, 1)
                Else
                    FinalTxt(FinalIndex).LastChar = ClassTxt(i).LineLastChar
                End If
                ' Example: for Str1 "AB", the entry for "A" gets NextChar "B". The entry for "B"
                ' gets the first character of the next segment, or an empty string after the last
                ' segment.
                If J < TheClassStrRealLen Then
                    FinalTxt(FinalIndex).NextChar = Mid(Str1, J + 1, 1)
                Else

                    FinalTxt(FinalIndex).NextChar = ClassTxt(i).LineNextChar
                End If

                ' A character receives a program name only during a real draw with CreatOperManul
                ' off. Otherwise NcProgName keeps the default of the freshly created entry.
                If (NXCAMSetup.CreatOperManul = False) And DrawTextReallyNow Then
                    ' J never exceeds the length of Str1, so Mid returns at least one character
                    ' and ChrStr(0) below is always present. The name takes up to
                    ' SubProgramNameNum characters from this one onward, across later characters
                    ' of the same segment.
                    FinalTxt(FinalIndex).NcProgName = Mid(Str1, J, NXCAMSetup.SubProgramNameNum)
                    ChrStr = FinalTxt(FinalIndex).NcProgName
                    ' And binds tighter than Or, so this tests for a letter A-Z or a-z. A name
                    ' starting with a digit gets "P_" in front. Otherwise the first character is
                    ' dropped and leading blanks are trimmed.
                    If Not ((ChrStr(0) >= "A"c) And (ChrStr(0) <= "Z"c) Or (ChrStr(0) >= "a"c) And (ChrStr(0) <= "z"c)) Then
                        ' Example: "3 Main" becomes "P_3 Main" and, after the space replacement
                        ' below, "P_3_Main". "-A B" loses the dash and becomes "A B", then "A_B".
                        If (ChrStr(0) >= "0"c) And (ChrStr(0) <= "9"c) Then
                            ChrStr = "P_" & ChrStr
                        Else
                            ChrStr = ChrStr.Substring(1)
                            ChrStr = ChrStr.TrimStart(TheInputisBlank)

                        End If
                        FinalTxt(FinalIndex).NcProgName = ChrStr
                    End If
                    ' Spaces are replaced before CR turns into a space, so a CR leaves a real
                    ' space in the name: "A", CR, "B" becomes "A B". Only the
                    ' OperNameBreakAtSpaceChar step replaces that space again.
                    FinalTxt(FinalIndex).NcProgName = FinalTxt(FinalIndex).NcProgName.Replace(" ", "_")
                    FinalTxt(FinalIndex).NcProgName = FinalTxt(FinalIndex).NcProgName.Replace(vbCr, " ")
                    ' The name is cut at its first line feed, so "AB", LF, "C" becomes "AB".
                    ' Because only jj > 0 cuts, a line feed at index 0 stays in the name.
                    jj = FinalTxt(FinalIndex).NcProgName.IndexOf(ControlChars.Lf)
                    If jj > 0 Then
                        FinalTxt(FinalIndex).NcProgName = FinalTxt(FinalIndex).NcProgName.Substring(0, jj)
                    End If
                    ' The spaces that came from CR become underscores here. The name is then
                    ' replaced by what GetSubStringByNstChar returns for "_" and SubNameWordNum.
                    If NXCAMSetup.OperNameBreakAtSpaceChar Then
                        FinalTxt(FinalIndex).NcProgName = FinalTxt(FinalIndex).NcProgName.Replace(" ", "_")
                        FinalTxt(FinalIndex).NcProgName = GetSubStringByNstChar("_"c, FinalTxt(FinalIndex).NcProgName, NXCAMSetup.SubNameWordNum)
                    End If
                    ' Invalid names are replaced by the start time plus a counter. The counter is
                    ' shared across calls, so each replacement gets a new number. "P_" is put in
                    ' front only when ProgramNameBase is empty.
                    If CheckNameValid(FinalTxt(FinalIndex).NcProgName) = False Then
                        Valid_Oper_Name_index = Valid_Oper_Name_index + 1
                        If NXCAMSetup.ProgramNameBase = "" Then
                            FinalTxt(FinalIndex).NcProgName = "P_" & gate.TheStartTimeStr & "_" & Valid_Oper_Name_index.ToString
                        Else
                            FinalTxt(FinalIndex).NcProgName = gate.TheStartTimeStr & "_" & Valid_Oper_Name_index.ToString
                        End If
                    End If
                End If
                ' Ascii is the UTF-16 code from AscW. The width and placement loops work from it
                ' and NumColor, and it is the index into MyChar0, MyChar1 and the hidden-character
                ' table.
                FinalTxt(FinalIndex).Ascii = AscW(FinalTxt(FinalIndex).ThisChar)
                ' NumColor selects the font class. In the width loop only 1 uses MyChar1 and every
                ' other value uses MyChar0, while the placement loop maps anything but 0 and 1 to
                ' 0.
                FinalTxt(FinalIndex).NumColor = ClassTxt(i).StrColor

            Next
        Next

        ' The width loop walks FinalTxt once. It gives each ordinary character a width, a
        ' line-local x measured from the line's left edge and a y from its line number, and it
        ' closes a line at every RoundRemain code.
        For I = 1 To FinalIndex



            NumColor = FinalTxt(I).NumColor
            AsciiCode = FinalTxt(I).Ascii

            ' LineNum is taken before the line-end check increments TotalColNum, so a line-end
            ' character belongs to the line it closes.
            FinalTxt(I).LineNum = TotalColNum

            If AsciiCode = RoundRemain Then
                ' Cancellation is checked only at line ends and CR characters. When ProgressIsRun
                ' is False the main form is re-enabled and FinalTxt is left only partly laid out.
                If ProgressIsRun = False Then
                    gate.TheMainForm.Enabled = True
                    Exit Sub
                End If
                If TheTextFormatParam(CurrentBox - 1).FillAllWidth And ComputFillTimes = 2 Then
                    ' In pass 2 each new line takes the next TheFillStruct entry, so
                    ' TheFillStructNum has to be reset by the caller between the two passes.
                    TheFillStructNum = TheFillStructNum + 1
                    LastSpaceCharWidth = -TheFillStruct(TheFillStructNum).CharDist
                Else
                    LastSpaceCharWidth = 0
                End If
                ' CharDistToLeft restarts for each line. Unlike LastSpaceCharWidth, it sums only
                ' character widths, without CharDist, kerning or fill spacing.
                CharDistToLeft = 0
                ' ThePreLineWidth is the right edge of the last character placed, so it is the
                ' width of the line being closed.
                LineWidth(TotalColNum) = ThePreLineWidth
                TotalColNum = TotalColNum + 1

                If TotalColNum > TotalRowNum Then
                    TotalRowNum = TotalRowNum + 2501
                    ReDim Preserve LineWidth(TotalRowNum)
                End If

                If ThePreLineWidth > LineMaxWidth Then
                    LineMaxWidth = ThePreLineWidth
                End If
                ' In fill mode ThePreLineWidth is not reset. An empty line (two line ends in a
                ' row) therefore stores the width of the line before it, while in normal mode it
                ' stores 0.
                If TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
                    ThePreLineWidth = 0
                End If
            ElseIf AsciiCode = 13 Then
                If ProgressIsRun = False Then
                    gate.TheMainForm.Enabled = True
                    Exit Sub
                End If
                ' A CR takes no width and moves neither LastSpaceCharWidth nor CharDistToLeft. The
                ' placement loop skips it as well.
                FinalTxt(I).Ascii = 13
            Else
                ' The hidden-character table is read only for codes inside its bounds. Hidden
                ' characters are given the CAM colour HideCharNumColorForCAM.
                If (AsciiCode >= 0) And (AsciiCode <= TheWindowsCharUpBoundary) Then
                    If DistHideChar(AsciiCode).HideCharID = True Then
                        ThisCharIsAHideChar = True
                    Else
                        ThisCharIsAHideChar = False
                    End If
                Else
                    ThisCharIsAHideChar = False
                End If
                If ThisCharIsAHideChar Then
                    FinalTxt(I).NumColor = HideCharNumColorForCAM
                End If

                ' A zero unit width is derived from the height and this box's width-to-height
                ' ratio. It is written back into the caller's array. Example: UnitHeigh 10,
                ' LineWidth(0) 8 and CharHeight(0) 10 give 8.
                If MyChar0(AsciiCode).UnitWith = 0 Then

                    MyChar0(AsciiCode).UnitWith = MyChar0(AsciiCode).UnitHeigh * TheTextFormatParam(CurrentBox - 1).LineWidth(0) / CharHeight(0)
                End If

                ' Same derivation for the second font class, using LineWidth(1) and CharHeight(1).
                ' If the CharHeight entry is 0, Double division gives Infinity or NaN rather than
                ' an exception.
                If MyChar1(AsciiCode).UnitWith = 0 Then

                    MyChar1(AsciiCode).UnitWith = MyChar1(AsciiCode).UnitHeigh * TheTextFormatParam(CurrentBox - 1).LineWidth(1) / CharHeight(1)

                End If

                ' BeInput is copied into CharIsBlank. A False value marks the glyph as missing in
                ' the report further down.
                If FinalTxt(I).NumColor = 1 Then

                    CharIsBlank = MyChar1(AsciiCode).BeInput
                    TheNowCharHaigh = MyChar1(AsciiCode).UnitHeigh

                    ' In equal-width mode every character takes the width of "H" (code 72), or of
                    ' the space when "H" is not in the font. Width0_2 forces the width to 0.
                    If EqualWidth2 Then
                        If MyChar1(72).BeInput Then
                            TheNowCharTrueUnitWith = MyChar1(72).UnitWith
                        Else
                            TheNowCharTrueUnitWith = MyChar1(32).UnitWith
                        End If
                        If TheTextFormatParam(CurrentBox - 1).Width0_2 Then
                            TheNowCharTrueUnitWith = 0
                        End If
                    Else
                        TheNowCharTrueUnitWith = MyChar1(AsciiCode).UnitWith

                        If TheTextFormatParam(CurrentBox - 1).Width0_2 Then
                            TheNowCharTrueUnitWith = 0
                        End If
                        If TheTextFormatParam(CurrentBox - 1).UseComboCharDistance Then
                            ' Pair spacing applies only to a space with real characters on both
                            ' sides: not empty, not a space and not CR. CombSpaceValue is read
                            ' only when RangeInAscii accepts both codes.
                            If (AsciiCode = 32) AndAlso
                                (FinalTxt(I).LastChar <> "") And
                                (FinalTxt(I).LastChar <> " ") And
                                (FinalTxt(I).LastChar <> vbCr) And
                                (FinalTxt(I).NextChar <> "") And
                                (FinalTxt(I).NextChar <> " ") And
                                (FinalTxt(I).NextChar <> vbCr) Then
                                mm = AscW(FinalTxt(I).LastChar)
                                nn = AscW(FinalTxt(I).NextChar)
                                ' With CharDistanceLinkByFontHorScale, the pair value becomes the
                                ' unit width directly, so the width formula further down scales it
                                ' by the horizontal scale like any glyph. Without the link, it is
                                ' divided by that scale first.
                                If TheTextFormatParam(CurrentBox - 1).CharDistanceLinkByFontHorScale Then
                                    If RangeInAscii(mm, nn) Then
                                        TheNowCharTrueUnitWith = CombSpaceValue(mm, nn)
                                    End If
                                Else
                                    ' The width formula further down multiplies by a horizontal
                                    ' scale of this same form, so the division keeps the space
                                    ' from following the font's horizontal scale. Example:
                                    ' CombSpaceValue 4 and scale 2 give unit width 2, which the
                                    ' factor 2 turns back into 4 before the height ratio. Scales
                                    ' below 0.001 give width 0 instead of a huge quotient.
                                    Dim ThisHorScale As Double = Abs(CharIndividualHorScale(AsciiCode, NumColor, TheNowCharTrueUnitWith)) * CharFacHor(NumColor)
                                    If ThisHorScale < 0.001 Then
                                        TheNowCharTrueUnitWith = 0
                                    Else
                                        If RangeInAscii(mm, nn) Then
                                            TheNowCharTrueUnitWith = CombSpaceValue(mm, nn) / ThisHorScale
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Warnings about a box whose second font library has not been read are given
                    ' only during a real draw. Each counter shows its message while it is below 1
                    ' and grows by 1 for each NumColor 1 character of that box.
                    If DrawTextReallyNow Then
                        If CurrentBox = 1 And Not FontLibRead2_1 Then
                            ' The counter wraps to 5, never to 0, so a tip shown once in a run is
                            ' not shown again even after many characters.
                            If GiveTip2_1 > 1000 Then
                                GiveTip2_1 = 5
                            End If
                            If GiveTip2_1 < 1 Then
                                MsgBox("还没有读取一区二类字库，将用一区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_1 = GiveTip2_1 + 1
                        End If

                        If CurrentBox = 2 And Not FontLibRead2_2 Then
                            If GiveTip2_2 > 1000 Then
                                GiveTip2_2 = 5
                            End If
                            If GiveTip2_2 < 1 Then
                                MsgBox("还没有读取二区二类字库，将用二区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_2 = GiveTip2_2 + 1
                        End If

                        If CurrentBox = 3 And Not FontLibRead2_3 Then
                            If GiveTip2_3 > 1000 Then
                                GiveTip2_3 = 5
                            End If
                            If GiveTip2_3 < 1 Then
                                MsgBox("还没有读取三区二类字库，将用三区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_3 = GiveTip2_3 + 1
                        End If
                        If CurrentBox = 4 And Not FontLibRead2_4 Then
                            If GiveTip2_4 > 1000 Then
                                GiveTip2_4 = 5
                            End If
                            If GiveTip2_4 < 1 Then
                                MsgBox("还没有读取四区二类字库，将用四区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_4 = GiveTip2_4 + 1
                        End If
                        If CurrentBox = 5 And Not FontLibRead2_5 Then
                            If GiveTip2_5 > 1000 Then
                                GiveTip2_5 = 5
                            End If
                            If GiveTip2_5 < 1 Then
                                MsgBox("还没有读取五区二类字库，将用五区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_5 = GiveTip2_5 + 1
                        End If
                        If CurrentBox = 6 And Not FontLibRead2_6 Then
                            If GiveTip2_6 > 1000 Then
                                GiveTip2_6 = 5
                            End If
                            If GiveTip2_6 < 1 Then
                                MsgBox("还没有读取六区二类字库，将用六区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_6 = GiveTip2_6 + 1
                        End If
                        If CurrentBox = 7 And Not FontLibRead2_7 Then
                            If GiveTip2_7 > 1000 Then
                                GiveTip2_7 = 5
                            End If
                            If GiveTip2_7 < 1 Then
                                MsgBox("还没有读取七区二类字库，将用七区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_7 = GiveTip2_7 + 1
                        End If
                        If CurrentBox = 8 And Not FontLibRead2_8 Then
                            If GiveTip2_8 > 1000 Then
                                GiveTip2_8 = 5
                            End If
                            If GiveTip2_8 < 1 Then
                                MsgBox("还没有读取八区二类字库，将用八区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_8 = GiveTip2_8 + 1
                        End If
                        If CurrentBox = 9 And Not FontLibRead2_9 Then
                            If GiveTip2_9 > 1000 Then
                                GiveTip2_9 = 5
                            End If
                            If GiveTip2_9 < 1 Then
                                MsgBox("还没有读取九区二类字库，将用九区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_9 = GiveTip2_9 + 1
                        End If
                        If CurrentBox = RoundRemain And Not FontLibRead2_10 Then
                            If GiveTip2_10 > 1000 Then
                                GiveTip2_10 = 5
                            End If
                            If GiveTip2_10 < 1 Then
                                MsgBox("还没有读取十区二类字库，将用十区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_10 = GiveTip2_10 + 1
                        End If
                    End If

                Else
                    ' Any NumColor other than 1 is laid out with MyChar0. EqualWidth1 and Width0_1
                    ' act as EqualWidth2 and Width0_2 do for MyChar1, and pair spacing for spaces
                    ' is computed the same way.
                    CharIsBlank = MyChar0(AsciiCode).BeInput
                    TheNowCharHaigh = MyChar0(AsciiCode).UnitHeigh

                    If EqualWidth1 Then
                        If MyChar0(72).BeInput Then
                            TheNowCharTrueUnitWith = MyChar0(72).UnitWith
                        Else
                            TheNowCharTrueUnitWith = MyChar0(32).UnitWith
                        End If
                        If TheTextFormatParam(CurrentBox - 1).Width0_1 Then
                            TheNowCharTrueUnitWith = 0
                        End If
                    Else
                        TheNowCharTrueUnitWith = MyChar0(AsciiCode).UnitWith

                        If TheTextFormatParam(CurrentBox - 1).Width0_1 Then
                            TheNowCharTrueUnitWith = 0
                        End If
                        If TheTextFormatParam(CurrentBox - 1).UseComboCharDistance Then
                            If (AsciiCode = 32) AndAlso
                                (FinalTxt(I).LastChar <> "") And
                                (FinalTxt(I).LastChar <> " ") And
                                (FinalTxt(I).LastChar <> vbCr) And
                                (FinalTxt(I).NextChar <> "") And
                                (FinalTxt(I).NextChar <> " ") And
                                (FinalTxt(I).NextChar <> vbCr) Then
                                mm = AscW(FinalTxt(I).LastChar)
                                nn = AscW(FinalTxt(I).NextChar)
                                If TheTextFormatParam(CurrentBox - 1).CharDistanceLinkByFontHorScale Then
                                    If RangeInAscii(mm, nn) Then
                                        TheNowCharTrueUnitWith = CombSpaceValue(mm, nn)
                                    End If
                                Else
                                    Dim ThisHorScale As Double = Abs(CharIndividualHorScale(AsciiCode, NumColor, TheNowCharTrueUnitWith)) * CharFacHor(NumColor)
                                    If ThisHorScale < 0.001 Then
                                        TheNowCharTrueUnitWith = 0
                                    Else
                                        If RangeInAscii(mm, nn) Then
                                            TheNowCharTrueUnitWith = CombSpaceValue(mm, nn) / ThisHorScale
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If


                End If
                ' A unit height below 0.1 becomes 10, so the divisions by TheNowCharHaigh in the
                ' width and kerning formulas stay finite.
                If TheNowCharHaigh < 0.1 Then
                    TheNowCharHaigh = 10
                End If
                ' Missing glyphs are recorded only once: in normal mode, or in pass 2 of fill
                ' mode. Pass 1 would otherwise report every character a second time.
                If (Not TheTextFormatParam(CurrentBox - 1).FillAllWidth) Or (TheTextFormatParam(CurrentBox - 1).FillAllWidth And ComputFillTimes = 2) Then
                    '还可以细化为对于不同versicleTextFontNum记录缺失的毫米空格个数
                    If Not CharIsBlank And Not ThisCharIsAHideChar Then
                        If GiveTip > 1000 Then
                            GiveTip = 5
                        End If
                        ' FeedBackChar is the name used in the report: the word for space for code
                        ' 32, otherwise the character itself.
                        FeedBackChar = ""
                        If AsciiCode = 32 Then
                            FeedBackChar = "空格"
                        Else
                            FeedBackChar = ChrW(AsciiCode)
                        End If
                        Select Case CurrentBox
                            Case 1
                                If NumColor = 0 Then
                                    ' Each missing character is added once per box and font class,
                                    ' followed by a space. A space is listed by name.
                                    If Not CharLeft1_1.Contains(FeedBackChar) Then
                                        CharLeft1_1 = CharLeft1_1 & FeedBackChar & " "
                                    End If
                                End If
                                If NumColor = 1 Then
                                    If Not CharLeft1_2.Contains(FeedBackChar) Then
                                        CharLeft1_2 = CharLeft1_2 & FeedBackChar & " "
                                    End If
                                End If

                            Case 2
                                If NumColor = 0 Then
                                    If Not CharLeft2_1.Contains(FeedBackChar) Then
                                        CharLeft2_1 = CharLeft2_1 & FeedBackChar & " "
                                    End If
                                End If
                                If NumColor = 1 Then
                                    If Not CharLeft2_2.Contains(FeedBackChar) Then
                                        CharLeft2_2 = CharLeft2_2 & FeedBackChar & " "
                                    End If
                                End If

                            Case 3
                                If NumColor = 0 Then
                                    If Not CharLeft3_1.Contains(FeedBackChar) Then
                                        CharLeft3_1 = CharLeft3_1 & FeedBackChar & " "
                                    End If
                                End If
                                If NumColor = 1 Then
                                    If Not CharLeft3_2.Contains(FeedBackChar) Then
                                        CharLeft3_2 = CharLeft3_2 & FeedBackChar & " "
                                    End If
                                End If

                            Case 4
                                If NumColor = 0 Then
                                    If Not CharLeft4_1.Contains(FeedBackChar) Then
                                        CharLeft4_1 = CharLeft4_1 & FeedBackChar & " "
                                    End If
                                End If
                                If NumColor = 1 Then
                                    If Not CharLeft4_2.Contains(FeedBackChar) Then
                                        CharLeft4_2 = CharLeft4_2 & FeedBackChar & " "
                                    End If
                                End If

                            Case 5
                                If NumColor = 0 Then
                                    If Not CharLeft5_1.Contains(FeedBackChar) Then
                                        CharLeft5_1 = CharLeft5_1 & FeedBackChar & " "
                                    End If
                                End If
                                If NumColor = 1 Then
                                    If Not CharLeft5_2.Contains(FeedBackChar) Then
                                        CharLeft5_2 = CharLeft5_2 & FeedBackChar & " "
                                    End If
                                End If

                            Case 6
                                If NumColor = 0 Then
                                    If Not CharLeft6_1.Contains(FeedBackChar) Then
                                        CharLeft6_1 = CharLeft6_1 & FeedBackChar & " "
                                    End If
                                End If
                                If NumColor = 1 Then
                                    If Not CharLeft6_2.Contains(FeedBackChar) Then
                                        CharLeft6_2 = CharLeft6_2 & FeedBackChar & " "
                                    End If
                                End If

                            Case 7
                                If NumColor = 0 Then
                                    If Not CharLeft7_1.Contains(FeedBackChar) Then
                                        CharLeft7_1 = CharLeft7_1 & FeedBackChar & " "
                                    End If
                                End If
                                If NumColor = 1 Then
                                    If Not CharLeft7_2.Contains(FeedBackChar) Then
                                        CharLeft7_2 = CharLeft7_2 & FeedBackChar & " "
                                    End If
                                End If

                            Case 8
                                If NumColor = 0 Then
                                    If Not CharLeft8_1.Contains(FeedBackChar) Then
                                        CharLeft8_1 = CharLeft8_1 & FeedBackChar & " "
                                    End If
                                End If
                                If NumColor = 1 Then
                                    If Not CharLeft8_2.Contains(FeedBackChar) Then
                                        CharLeft8_2 = CharLeft8_2 & FeedBackChar & " "
                                    End If
                                End If
                            Case 9
                                If NumColor = 0 Then
                                    If Not CharLeft9_1.Contains(FeedBackChar) Then
                                        CharLeft9_1 = CharLeft9_1 & FeedBackChar & " "
                                    End If
                                End If
                                If NumColor = 1 Then
                                    If Not CharLeft9_2.Contains(FeedBackChar) Then
                                        CharLeft9_2 = CharLeft9_2 & FeedBackChar & " "
                                    End If
                                End If
                            Case 10
                                If NumColor = 0 Then
                                    If Not CharLeft10_1.Contains(FeedBackChar) Then
                                        CharLeft10_1 = CharLeft10_1 & FeedBackChar & " "
                                    End If
                                End If
                                If NumColor = 1 Then
                                    If Not CharLeft10_2.Contains(FeedBackChar) Then
                                        CharLeft10_2 = CharLeft10_2 & FeedBackChar & " "
                                    End If
                                End If
                        End Select
                        GiveTip = GiveTip + 1
                        ' From here on, a character that is missing from the font is laid out as a
                        ' space (code 32). FinalTxt keeps the new code, so later steps also treat
                        ' it as a space.
                        AsciiCode = 32
                        FinalTxt(I).Ascii = AsciiCode

                    End If
                End If


                '上面一部分只用于检查文字的项目总数，在不等宽度模式下，也起作用，但是，实际在不等宽度模式下，绘制文字时，实际不用。而且返回到前面的的信息提示给用户。

                '此处要根据设置不同，调整排列文字的矩形点坐标位置。

                If TypeLineDist = 1 Then
                    If FontAlignHorMth = 1 Then
                        FinalTxt(I).cPt_Y = -(TotalColNum - 1) * (CharHeight(0) + LineDist) - CharHeight(NumColor) / 2
                    Else
                        If FontAlignHorMth = 2 Then
                            FinalTxt(I).cPt_Y = -(TotalColNum - 1) * (CharHeight(0) + LineDist)
                        Else
                            FinalTxt(I).cPt_Y = -(TotalColNum - 1) * (CharHeight(0) + LineDist) + CharHeight(NumColor) / 2
                        End If
                    End If
                    ' Characters of class 1 get the extra vertical offset FontAlignHorDefValue, so
                    ' the second class can sit higher or lower than the first on the same line.
                    If NumColor = 1 Then
                        FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + FontAlignHorDefValue
                    End If
                End If
                ' With TypeLineDist 3 every FontAlignHorMth gives the same y, the line step with
                ' no half-height shift. For a TypeLineDist other than 1 and 3, cPt_Y is not set in
                ' this loop.
                If TypeLineDist = 3 Then
                    If FontAlignHorMth = 1 Then
                        FinalTxt(I).cPt_Y = -(TotalColNum - 1) * (CharHeight(0) + LineDist)
                    Else
                        If FontAlignHorMth = 2 Then
                            FinalTxt(I).cPt_Y = -(TotalColNum - 1) * (CharHeight(0) + LineDist)
                        Else
                            FinalTxt(I).cPt_Y = -(TotalColNum - 1) * (CharHeight(0) + LineDist)
                        End If
                    End If

                End If

                ' A width of 6.5 remains only when NumColor is neither 0 nor 1.
                ThePreCharUnitWith = 6.5
                ' ThePreCharUnitWith is the glyph's own unit width, and it is what
                ' CharIndividualHorScale receives. TheNowCharTrueUnitWith may instead hold the
                ' equal-width, zero or pair-spacing value.
                If NumColor = 0 Then
                    ThePreCharUnitWith = MyChar0(AsciiCode).UnitWith
                End If
                If NumColor = 1 Then
                    ThePreCharUnitWith = MyChar1(AsciiCode).UnitWith
                End If

                ' Hidden characters skip this width calculation. Their width comes from the
                ' hidden-character table further down.
                If Not ThisCharIsAHideChar Then
                    ' Width = scale*factor*CharHeight*unit width/unit height. Example: 1*1*10*6/10
                    ' = 6.
                    CharWidth = Abs(CharIndividualHorScale(AsciiCode, NumColor, ThePreCharUnitWith)) * CharFacHor(NumColor) * CharHeight(NumColor) * TheNowCharTrueUnitWith / TheNowCharHaigh

                    If (OptIdcate(0) = True Or TheTextFormatParam(CurrentBox - 1).CharDistType = 1) And (DrawTextToArc = True) Then
                        ' Turns the chord into the arc length on RotateRadius, 2R*asin(c/2R).
                        ' Example: R 50 and c 10 give 10.017. A chord wider than the diameter
                        ' makes Asin return NaN.
                        CharWidth = 2 * RotateRadius * Asin(0.5 * CharWidth / (RotateRadius))
                    End If

                    ' When CharSpace or fill mode is on, spaces take the fixed SpaceCharWidth
                    ' instead of the glyph width.
                    If (AsciiCode = 32) AndAlso (CharSpace Or TheTextFormatParam(CurrentBox - 1).FillAllWidth) Then
                        CharWidth = SpaceCharWidth
                    End If
                    If TheNowCharHaigh = 0 Then
                        TheNowCharHaigh = 10
                    End If

                    ThisCharDist = CharWidth
                    ' The radial band width is the glyph's radial extent scaled to the box height.
                    ' It is read from MyChar0 for either class. Example: Radius_Out 8, Radius_In
                    ' 2, CharHeight 10 and unit height 10 give a band of 6.
                    If UG_Curve.RadialScaleOpen And DrawTextToIni And Not gate.StartWidthIniText Then
                        UG_Curve.TheNowCharRadialBeltWidth = (MyChar0(AsciiCode).Radius_Out - MyChar0(AsciiCode).Radius_In) * CharHeight(NumColor) / TheNowCharHaigh
                        UG_Curve.RadialNowScaleValue = UG_Curve.RadialIniScaleValue
                        If UG_Curve.RadialBeltUse Then
                            ' TheRadScaleBeltWidthErrorIndex = -1 means no warning has been shown
                            ' yet. After the warning the counter goes up, so it is shown once, and
                            ' layout stops for this call.
                            If UG_Curve.TheNowCharRadialBeltWidth < 0.1 And UG_Curve.TheRadScaleBeltWidthErrorIndex = -1 Then
                                UG_Curve.TheNowCharRadialBeltWidth = 10
                                MsgBox("调用的字库不适合直接使用宽度来调节！请打开内部字库组件，将当前字库调入，然后导出为整圈字库。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "警告")
                                UG_Curve.TheRadScaleBeltWidthErrorIndex = UG_Curve.TheRadScaleBeltWidthErrorIndex + 1
                                Exit Sub
                            End If
                            ' Example: RadialBeltWidthStr evaluating to 12 with a band width of 6
                            ' gives a radial scale of 2.
                            UG_Curve.RadialNowScaleValue = GetValueFromExpression(UG_Curve.RadialBeltWidthStr, 10) / UG_Curve.TheNowCharRadialBeltWidth
                            ' The radial scale is kept at 0.01 or more.
                            If UG_Curve.RadialNowScaleValue < 0.01 Then
                                UG_Curve.RadialNowScaleValue = 0.01
                            End If
                        End If
                    End If
                End If
                ' The stored width is taken before the hidden-character and fill-space overrides
                ' below. Pass 1 hands this stored value to FillComput as NowCharWidth and as
                ' LineFirstCharDistance.
                FinalTxt(I).CharWidth = CharWidth ''这个可能要改

                ' Kerning for the pair (previous, this) moves this character before it is placed.
                ' It is skipped in equal-width mode and when either code is above
                ' ThePairOfCharBoundary.
                If (FinalTxt(I).LastChar <> "") And (FinalTxt(I).ThisChar <> "") Then
                    If (AscW(FinalTxt(I).LastChar) >= 0) And (AscW(FinalTxt(I).LastChar) <= ThePairOfCharBoundary) And (AscW(FinalTxt(I).ThisChar) >= 0) And (AscW(FinalTxt(I).ThisChar) <= ThePairOfCharBoundary) Then
                        If (NumColor = 0) And Not EqualWidth1 Then
                            If TheTextFormatParam(CurrentBox - 1).CharDistanceLinkByFontHorScale Then
                                ' Kerning is added to the left edge before this character is
                                ' placed, scaled like the width formula. Example: CombStrValue -1
                                ' with scale 1, factor 1, CharHeight 10 and unit height 10 moves
                                ' the character 1 to the left.
                                LastSpaceCharWidth = LastSpaceCharWidth + Abs(CharIndividualHorScale(AsciiCode, NumColor, ThePreCharUnitWith)) * CharFacHor(NumColor) * CharHeight(NumColor) * CombStrValue(AscW(FinalTxt(I).LastChar), AscW(FinalTxt(I).ThisChar)) / TheNowCharHaigh
                            Else
                                ' Without the link the kerning is scaled by height only, so the
                                ' font's horizontal scale does not change it.
                                LastSpaceCharWidth = LastSpaceCharWidth + CharHeight(NumColor) * CombStrValue(AscW(FinalTxt(I).LastChar), AscW(FinalTxt(I).ThisChar)) / TheNowCharHaigh
                            End If


                        End If
                        If (NumColor = 1) And Not EqualWidth2 Then
                            If TheTextFormatParam(CurrentBox - 1).CharDistanceLinkByFontHorScale Then
                                LastSpaceCharWidth = LastSpaceCharWidth + Abs(CharIndividualHorScale(AsciiCode, NumColor, ThePreCharUnitWith)) * CharFacHor(NumColor) * CharHeight(NumColor) * CombStrValue(AscW(FinalTxt(I).LastChar), AscW(FinalTxt(I).ThisChar)) / TheNowCharHaigh
                            Else
                                LastSpaceCharWidth = LastSpaceCharWidth + CharHeight(NumColor) * CombStrValue(AscW(FinalTxt(I).LastChar), AscW(FinalTxt(I).ThisChar)) / TheNowCharHaigh
                            End If


                        End If
                    End If
                End If

                If (AsciiCode >= 0) And (AsciiCode <= TheWindowsCharUpBoundary) Then
                    If (DistHideChar(AsciiCode).HideCharID = True) Then
                        ' Hidden-character widths are stored per 10 units of height. Example:
                        ' CharWidth 5 and CharHeight 8 give 4.
                        CharWidth = CharHeight(NumColor) * DistHideChar(AsciiCode).CharWidth / 10
                        ' Only CharDistType 1 turns a hidden character's chord into arc length.
                        ' DrawTextToArc and OptIdcate(0) are not checked here, unlike for ordinary
                        ' characters.
                        If (TheTextFormatParam(CurrentBox - 1).CharDistType = 1) Then
                            CharWidth = 2 * RotateRadius * Asin(0.5 * CharWidth / (RotateRadius))
                        End If

                    End If
                End If


                ' In fill pass 2, a space takes this line's extra width from FillComput plus
                ' SpaceCharWidth.
                If (AsciiCode = 32) And TheTextFormatParam(CurrentBox - 1).FillAllWidth And ComputFillTimes = 2 Then
                    CharWidth = TheFillStruct(TheFillStructNum).SpaceCharWidth + SpaceCharWidth

                End If


                If TheTextFormatParam(CurrentBox - 1).FillAllWidth And ComputFillTimes = 2 Then
                    ' Pass 2 adds the line's CharDist before each character, the first included,
                    ' which is why the start of each line is set to minus that value.
                    LastSpaceCharWidth = LastSpaceCharWidth + TheFillStruct(TheFillStructNum).CharDist

                End If

                ' LastSpaceCharWidth is the left edge of this character, with spacing and kerning
                ' included. The stored x is its centre, e.g. left 12 and width 6 gives 15.
                FinalTxt(I).cPt_X = LastSpaceCharWidth + 0.5 * CharWidth

                ' TotalCharWidthInCurrentLine is the centre measured by widths alone. Example:
                ' widths 4 and 6 give 2 for the first character and 7 for the second. The arc
                ' shift in the placement loop uses it.
                FinalTxt(I).TotalCharWidthInCurrentLine = CharDistToLeft + 0.5 * CharWidth

                ' Example: left edge 12 and width 6 give 18. After the last character of a line,
                ' this is the width stored in LineWidth.
                ThePreLineWidth = LastSpaceCharWidth + CharWidth


                ' Hidden characters take their own width but add no CharDist after themselves.
                If ThisCharIsAHideChar = False Then
                    LastSpaceCharWidth = LastSpaceCharWidth + CharWidth + CharDist(NumColor)
                Else
                    LastSpaceCharWidth = LastSpaceCharWidth + CharWidth
                End If

                CharDistToLeft = CharDistToLeft + CharWidth
            End If

            If FirstLineIsWithZero Then
                LineFirstCharDistance = FinalTxt(I).CharWidth

                FirstLineIsWithZero = False
            End If

            ' Pass 1 counts the characters of each line (line ends and CR excluded) and its
            ' spaces. FillComput receives LineCharNum - 1, the number of gaps. Example: "AB C"
            ' gives 4 characters, 3 gaps and 1 space.
            If TheTextFormatParam(CurrentBox - 1).FillAllWidth And ComputFillTimes = 1 Then
                LineCharNum = LineCharNum + 1
                If AsciiCode = 32 Then
                    NowCharNum = NowCharNum + 1
                End If

                ' Line-end and CR characters were counted just above and are taken back off, so
                ' they never count as characters of the line.
                If AsciiCode = RoundRemain Or AsciiCode = 13 Then
                    LineCharNum = LineCharNum - 1
                End If


                ' The last character also closes a line, because the final line has no line-end
                ' code.
                If AsciiCode = RoundRemain Or I >= FinalIndex Then
                    NowCharWidth = FinalTxt(I).CharWidth
                    ' FillComput receives the line width, the gap count, the space count and the
                    ' first and last character widths. The values CharDistance and
                    ' CharPairppedDist hold afterwards are stored for this line.
                    FillComput(CharDistance, CharPairppedDist, ThePreLineWidth, LineCharNum - 1, NowCharNum, LineFirstCharDistance, NowCharWidth)
                    TheFillStructNum = TheFillStructNum + 1
                    ' Grows TheFillStruct by 2501 entries, keeping the lines already stored.
                    If TheFillStructNum > FillStructBoundary Then
                        FillStructBoundary = FillStructBoundary + 2501
                        ReDim Preserve TheFillStruct(FillStructBoundary)
                    End If
                    TheFillStruct(TheFillStructNum).CharDist = CharDistance
                    TheFillStruct(TheFillStructNum).SpaceCharWidth = CharPairppedDist
                    ' The counters restart and the next character is marked as the first of a new
                    ' line.
                    LineCharNum = 0
                    NowCharNum = 0
                    FirstLineIsWithZero = True
                End If
            End If
        Next
        ' The last line has no line-end code, so its width is stored here.
        LineWidth(TotalColNum) = ThePreLineWidth

        If TheTextFormatParam(CurrentBox - 1).FillAllWidth And ComputFillTimes = 1 Then
            ' Pass 1 stops here with TheFillStruct trimmed to the entries actually used. Nothing
            ' is placed and no part size is updated.
            ReDim Preserve TheFillStruct(TheFillStructNum)
            Exit Sub
        End If
        ' The last line was never compared at a line end, yet it may be the widest.
        If ThePreLineWidth > LineMaxWidth Then
            LineMaxWidth = ThePreLineWidth

        End If

        ' n lines take n heights plus n-1 gaps. Example: 3 lines, CharHeight(0) 10 and LineDist 2
        ' give 34.
        TotalLineHaigh = TotalColNum * CharHeight(0) + (TotalColNum - 1) * LineDist

        ' Overlapping lines take the height of a single line.
        If TheTextFormatParam(CurrentBox - 1).AllLineOverlap Then
            TotalLineHaigh = CharHeight(0)
        End If

        ' BlockTrueLineWidth is the box width at the reference radius. By the time the box sizes
        ' are stored it equals LineMaxWidth on both paths, so box 1 and the others store the same
        ' kind of width.
        Dim BlockTrueLineWidth As Double
        Dim CurrentLineTrueWidth As Double

        BlockTrueLineWidth = LineMaxWidth
        If (AlignAngle = False) And (TheTextFormatParam(CurrentBox - 1).FillAllWidth = False) Then

            '测算出的长度是等部分长度，即便还未排字，旋转一定角度放置的部分。

            LineCentralH = 0.5 * (TotalColNum + 1) - 1
            BlockTrueLineWidth = LineWidth(1) * RotateRadius / (RotateRadius + LineCentralH * (CharHeight(0) + LineDist))
            LineMaxWidth = BlockTrueLineWidth
            For TheI As Integer = 1 To TotalColNum
                LineCentralH = 0.5 * (TotalColNum + 1) - TheI
                CurrentLineTrueWidth = LineWidth(TheI) * RotateRadius / (RotateRadius + LineCentralH * (CharHeight(0) + LineDist))
                If BlockTrueLineWidth < CurrentLineTrueWidth Then
                    BlockTrueLineWidth = CurrentLineTrueWidth
                End If
            Next
            LineMaxWidth = BlockTrueLineWidth
        End If

        ' Every box writes its width and height to its own PartWidth and PartHigth variables, its
        ' height and radius into its format entry, and its L and H expressions. Only box 1 sets
        ' the alignment offset the other boxes use.
        Select Case CurrentBox
            Case 1
                PartWidth1 = LineMaxWidth
                PartHigth1 = TotalLineHaigh
                TheCurrentPartTrueWidth = LineMaxWidth
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth1
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_1
                ' Example: PartWidth1 80 gives 40 for AlignMth 1 and -40 for AlignMth 3. AlignMth
                ' 0 and 2 give 0, and any other value leaves Block_Offset_AddValue_Temp unchanged.
                Select Case AlignMth
                    Case 0
                        Block_Offset_AddValue_Temp = 0
                    Case 1
                        Block_Offset_AddValue_Temp = 0.5 * PartWidth1
                    Case 2
                        Block_Offset_AddValue_Temp = 0
                    Case 3
                        Block_Offset_AddValue_Temp = -0.5 * PartWidth1
                End Select
                ' Updates the L and H expressions of the current box in the part. Any exception is
                ' ignored, so layout goes on even when the update fails.
                Try
                    ' With width 80 and height 34 the expressions become "L1=80" and "H1=34".
                    gate.ufSess.Modl.EditExp("L" & "1" & "=" & LineMaxWidth.ToString)
                    gate.ufSess.Modl.EditExp("H" & "1" & "=" & TotalLineHaigh.ToString)
                Catch ex As Exception
                End Try
            Case 2
                PartWidth2 = BlockTrueLineWidth
                PartHigth2 = TotalLineHaigh
                TheCurrentPartTrueWidth = BlockTrueLineWidth
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth2
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_2
                ' The other boxes take box 1's alignment offset scaled from box 1's radius to
                ' their own. Example: offset 50, RotateRadius 150 and Radius_1 200 give 37.5.
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L" & "2" & "=" & LineMaxWidth.ToString)
                    gate.ufSess.Modl.EditExp("H" & "2" & "=" & TotalLineHaigh.ToString)
                Catch ex As Exception
                End Try
            Case 3
                PartWidth3 = BlockTrueLineWidth
                PartHigth3 = TotalLineHaigh
                TheCurrentPartTrueWidth = BlockTrueLineWidth
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth3
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_3
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L" & "3" & "=" & LineMaxWidth.ToString)
                    gate.ufSess.Modl.EditExp("H" & "3" & "=" & TotalLineHaigh.ToString)
                Catch ex As Exception
                End Try
            Case 4
                PartWidth4 = BlockTrueLineWidth
                PartHigth4 = TotalLineHaigh
                TheCurrentPartTrueWidth = BlockTrueLineWidth
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth4
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_4
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L" & "4" & "=" & LineMaxWidth.ToString)
                    gate.ufSess.Modl.EditExp("H" & "4" & "=" & TotalLineHaigh.ToString)
                Catch ex As Exception
                End Try
            Case 5
                PartWidth5 = BlockTrueLineWidth
                PartHigth5 = TotalLineHaigh
                TheCurrentPartTrueWidth = BlockTrueLineWidth
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth5
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_5
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L" & "5" & "=" & LineMaxWidth.ToString)
                    gate.ufSess.Modl.EditExp("H" & "5" & "=" & TotalLineHaigh.ToString)
                Catch ex As Exception
                End Try
            Case 6
                PartWidth6 = BlockTrueLineWidth
                PartHigth6 = TotalLineHaigh
                TheCurrentPartTrueWidth = BlockTrueLineWidth
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth6
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_6
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L" & "6" & "=" & LineMaxWidth.ToString)
                    gate.ufSess.Modl.EditExp("H" & "6" & "=" & TotalLineHaigh.ToString)
                Catch ex As Exception
                End Try
            Case 7
                PartWidth7 = BlockTrueLineWidth
                PartHigth7 = TotalLineHaigh
                TheCurrentPartTrueWidth = BlockTrueLineWidth
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth7
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_7
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L" & "7" & "=" & LineMaxWidth.ToString)
                    gate.ufSess.Modl.EditExp("H" & "7" & "=" & TotalLineHaigh.ToString)
                Catch ex As Exception
                End Try
            Case 8
                PartWidth8 = BlockTrueLineWidth
                PartHigth8 = TotalLineHaigh
                TheCurrentPartTrueWidth = BlockTrueLineWidth
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth8
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_8
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L" & "8" & "=" & LineMaxWidth.ToString)
                    gate.ufSess.Modl.EditExp("H" & "8" & "=" & TotalLineHaigh.ToString)
                Catch ex As Exception
                End Try
            Case 9
                PartWidth9 = BlockTrueLineWidth
                PartHigth9 = TotalLineHaigh
                TheCurrentPartTrueWidth = BlockTrueLineWidth
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth9
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_9
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L" & "9" & "=" & LineMaxWidth.ToString)
                    gate.ufSess.Modl.EditExp("H" & "9" & "=" & TotalLineHaigh.ToString)
                Catch ex As Exception
                End Try
            Case 10
                PartWidth10 = BlockTrueLineWidth
                PartHigth10 = TotalLineHaigh
                TheCurrentPartTrueWidth = BlockTrueLineWidth
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth10
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_10
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L" & "10" & "=" & LineMaxWidth.ToString)
                    gate.ufSess.Modl.EditExp("H" & "10" & "=" & TotalLineHaigh.ToString)
                Catch ex As Exception
                End Try
        End Select

        ' TheCurrentTopPos builds up across calls, one box after another, so boxes have to be laid
        ' out in order. Box 2 starts below box 1's half height, and later boxes add PartDistance
        ' plus half their own height. Each box adds its lower half height after placement.
        If (CurrentBox = 2) And (gate.DefaultModel <> 4) Then
            ' Box 2 starts a fresh TheCurrentTopPos unless gate.DefaultModel is 4. Example:
            ' PartDistance 5, PartHigth1 20 and a height of 10 give 5 + 10 + 5 = 20.
            TheCurrentTopPos = PartDistance + 0.5 * PartHigth1 + 0.5 * TotalLineHaigh
        End If
        If (CurrentBox = 3) Or (CurrentBox = 4) Or (CurrentBox = 5) Or (CurrentBox = 6) Or (CurrentBox = 7) Or (CurrentBox = 8) Or (CurrentBox = 9) Or (CurrentBox = RoundRemain) Then

            ' Example: TheCurrentTopPos 25 after the previous box, PartDistance 5 and a height of
            ' 10 give 35.
            TheCurrentTopPos = TheCurrentTopPos + PartDistance + 0.5 * TotalLineHaigh
        End If


        NowLineStartCharIndex = 1
        Dim ThisCharLeftMoveAmount As Double ''一个字的向左移动的距离，用于调整对齐方式
        Dim ThisCharLeftMoveAngle As Double
        Dim ThisCharLeftMoveAmount2 As Double = 0 ''一个字的向左移动的距离，用于调整对齐方式

        ' TempDistancePost starts at 0 and is recomputed per character only for CharDistLocate 0,
        ' 6 and 7, the only modes that read it.
        TempDistancePost = 0
        ' This changes the shared RotateRadius itself, so the shift stays in effect after this
        ' call. NumColor here is the value left by the last character of the loop above.
        If TheTextFormatParam(CurrentBox - 1).CharDistLocate = 2 Then
            ' Example: RotateRadius 100 and CharHeight 10 give 105 for CharDistLocate 2 and 95 for
            ' 4.
            RotateRadius = RotateRadius + 0.5 * CharHeight(NumColor)
        End If
        If TheTextFormatParam(CurrentBox - 1).CharDistLocate = 4 Then
            RotateRadius = RotateRadius - 0.5 * CharHeight(NumColor)
        End If


        '自动法线角度模式初始化
        If (DrawTextReallyNow) And (DrawOnlyUsePartProfile = False) Then
            If TheTextFormatParam(CurrentBox - 1).UseAutoNormalAngle Then
                ReDim TheCurrentNormalscale(TotalColNum)
                ReDim TheLineCenNormalScale(TotalColNum)
                ReDim TheAccurateNormalscale(TotalColNum)
                ReDim TheAccurateCenNormalScale(TotalColNum)
                For Myi As Integer = 0 To TotalColNum
                    TheCurrentNormalscale(Myi) = -1
                    TheLineCenNormalScale(Myi) = -1
                    TheAccurateCenNormalScale(Myi) = -1
                    TheAccurateNormalscale(Myi).UpScale = -1
                    TheAccurateNormalscale(Myi).LowScale = -1
                Next
            End If
        End If

        TheLineLeftMoveDistance = 0

        ' The placement loop turns each line-local position into box coordinates. In order it
        ' applies centring, vertical placement, arc scaling and alignment, box offsets, the start
        ' angle, CharDistLocate and finally the rotated point.
        For I = 1 To FinalIndex
            NumColor = FinalTxt(I).NumColor
            ' The width loop used the raw value as an index into CharHeight, CharDist and
            ' CharFacHor. This loop uses only 0 or 1.
            If (NumColor <> 0) And (NumColor <> 1) Then
                NumColor = 0
            End If
            ' The sagitta uses this character's ThePreCharUnitWith, but the TheNowCharHaigh left
            ' over from the last character of the width loop.
            If (TheTextFormatParam(CurrentBox - 1).CharDistLocate = 0) Or (TheTextFormatParam(CurrentBox - 1).CharDistLocate = 6) Or (TheTextFormatParam(CurrentBox - 1).CharDistLocate = 7) Then
                If NumColor = 0 Then
                    ThePreCharUnitWith = MyChar0(FinalTxt(I).Ascii).UnitWith
                End If
                If NumColor = 1 Then
                    ThePreCharUnitWith = MyChar1(FinalTxt(I).Ascii).UnitWith
                End If

                ThisCharDist = Abs(CharIndividualHorScale(FinalTxt(I).Ascii, NumColor, ThePreCharUnitWith)) * CharFacHor(NumColor) * (CharHeight(NumColor) * ThePreCharUnitWith / TheNowCharHaigh)
                ' Sagitta: the gap between the chord of the character and the arc, R - sqrt(R² -
                ' (w/2)²). Example: R 50 and w 10 give 50 - 49.749 = 0.251.
                TempDistancePost = RotateRadius - Sqrt((RotateRadius - 0.5 * ThisCharDist) * (RotateRadius + 0.5 * ThisCharDist))
                ' A negative result is clamped to 0, so the sagitta never pushes a character the
                ' other way.
                If TempDistancePost < 0 Then
                    TempDistancePost = 0
                End If
                ' OptIdcate(2) or OptIdcate(3) turns the sagitta correction off.
                If OptIdcate(2) Or OptIdcate(3) Then
                    TempDistancePost = 0
                End If
            End If

            ' CR characters get no position and no rotated point.
            If FinalTxt(I).Ascii <> 13 Then
                If FinalTxt(I).Ascii = RoundRemain Then
                    ' At a line end, the line just finished is shifted back by the last arc shift
                    ' of that line: half of it for centre alignment, all of it for right
                    ' alignment. The range starts at the line-end character, so the next line
                    ' begins with it.
                    If (AlignAngle = False) And (TheTextFormatParam(CurrentBox - 1).FillAllWidth = False) And OptIdcate(2) Then
                        For TheSpacei As Integer = NowLineStartCharIndex To I
                            If AlignMth = 2 Then
                                FinalTxt(TheSpacei).cPt_X = FinalTxt(TheSpacei).cPt_X - 0.5 * ThisCharLeftMoveAmount
                            End If
                            If AlignMth = 3 Then
                                FinalTxt(TheSpacei).cPt_X = FinalTxt(TheSpacei).cPt_X - ThisCharLeftMoveAmount
                            End If
                        Next
                        NowLineStartCharIndex = I
                    End If

                Else
                    ' Centres the block horizontally on 0. The alignment steps below then move it
                    ' by half or all of LineMaxWidth.
                    FinalTxt(I).cPt_X = FinalTxt(I).cPt_X - 0.5 * LineMaxWidth

                    ' Moves the block so its vertical centre is at 0. Example: TotalLineHaigh 34
                    ' and heights of 10 put the first line at 12 for each of the three
                    ' FontAlignHorMth values.
                    If TypeLineDist = 1 Then
                        If FontAlignHorMth = 3 Then
                            FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + 0.5 * TotalLineHaigh - CharHeight(0)
                        End If
                        If FontAlignHorMth = 1 Then
                            FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + 0.5 * TotalLineHaigh
                        End If
                        If FontAlignHorMth = 2 Then
                            FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + 0.5 * TotalLineHaigh - 0.5 * CharHeight(0)
                        End If
                    End If
                    ' TypeLineDist 3 always centres with half a line height, so TotalLineHaigh 34
                    ' and CharHeight(0) 10 move the first line from 0 to 12.
                    If TypeLineDist = 3 Then
                        FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + 0.5 * TotalLineHaigh - 0.5 * CharHeight(0)

                    End If

                    ' With all lines overlapping, every character is placed on the same baseline,
                    ' y = 0.
                    If TheTextFormatParam(CurrentBox - 1).AllLineOverlap Then
                        ' Any other y computed above is discarded for this character.
                        FinalTxt(I).cPt_Y = 0
                    End If


                    ' On an arc, x is scaled by R/(R+y), the reference radius over this line's
                    ' radius. Example: R 100 and y -20 scale x by 1.25, so inner lines are spread
                    ' further along the reference arc.
                    If (AlignAngle = False) And (TheTextFormatParam(CurrentBox - 1).FillAllWidth = False) And (DrawTextToArc = True) Then


                        ' OptIdcate(2) moves each character by its width-based centre times y/R.
                        ' Example: centre 20, y -10 and R 100 give a shift of -2 and an angle of
                        ' 20/90, about 0.222.
                        If OptIdcate(2) And AlignMth <> 4 And AlignMth <> 5 And AlignMth <> 6 Then

                            ThisCharLeftMoveAmount = FinalTxt(I).TotalCharWidthInCurrentLine * FinalTxt(I).cPt_Y / RotateRadius
                            ThisCharLeftMoveAngle = FinalTxt(I).TotalCharWidthInCurrentLine / (RotateRadius + FinalTxt(I).cPt_Y)

                            If I = 0 Then
                                TheLineLeftMoveDistance = ThisCharLeftMoveAmount
                                ThePreCharPairpedDist = ThisCharLeftMoveAngle
                            Else
                                ' ThePreCharPairpedDist holds the largest angle seen so far,
                                ' starting from 0, and TheLineLeftMoveDistance holds the shift of
                                ' that character.
                                If ThePreCharPairpedDist < ThisCharLeftMoveAngle Then
                                    TheLineLeftMoveDistance = ThisCharLeftMoveAmount
                                    ThePreCharPairpedDist = ThisCharLeftMoveAngle
                                End If
                            End If

                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + ThisCharLeftMoveAmount
                        End If
                        ' Centre alignment on an arc gives (x - w/2)*f, with w the line width and
                        ' f = R/(R+y). Example: x -10, R 100 and y -20 give -12.5, and a slack of
                        ' 20 adds 12.5, so the result is 0.
                        If AlignMth = 2 Then

                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + (LineMaxWidth - LineWidth(FinalTxt(I).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y)) / 2
                        End If
                        ' AlignMth 1 undoes the centring, so each line starts at 0 before scaling.
                        ' Example: x 10 with factor 1.25 becomes 12.5.
                        If AlignMth = 1 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + 0.5 * LineMaxWidth

                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                        End If
                        ' The net result is (x - w)*f, with w the line width and f = R/(R+y), so
                        ' every line's right edge lands at 0.
                        If AlignMth = 3 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X - 0.5 * LineMaxWidth

                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + (LineMaxWidth - LineWidth(FinalTxt(I).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))

                        End If
                        ' The last two terms sum to half the block width. The result is the
                        ' line-local x times the factor minus half the block, so with LineMaxWidth
                        ' 100, x 10 and factor 1.25 it is -37.5, and every line starts at -50.
                        If AlignMth = 0 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + 0.5 * LineMaxWidth

                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X - 0.5 * LineMaxWidth * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y)) - 0.5 * LineMaxWidth * (1 - (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y)))
                        End If
                    Else
                        ' Straight layout: centre alignment adds half the slack of the line.
                        ' Example: LineMaxWidth 100 and a line of 80 shift by 10. Right alignment
                        ' moves a line so it ends at +LineMaxWidth/2.
                        If AlignMth = 2 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + 0.5 * (LineMaxWidth - LineWidth(FinalTxt(I).LineNum))
                        End If
                        ' AlignMth 1 cancels the centring, so lines start at x 0. AlignMth 0 keeps
                        ' the left edge at minus half the block width.
                        If AlignMth = 1 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + 0.5 * LineMaxWidth
                        End If
                        ' The two steps add up to minus the line's own width, so each line's right
                        ' edge lands at x 0. Example: width 80 moves the left edge from 0 to -80.
                        If AlignMth = 3 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X - 0.5 * LineMaxWidth
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + (LineMaxWidth - LineWidth(FinalTxt(I).LineNum))
                        End If
                    End If

                    ' Box 1 is the reference, so it gets no box offset.
                    If (CurrentBox = 1) Then
                    Else

                        ' Box offset = BlockAlignDir*BlockOffsetDst, minus none, half or all of
                        ' this box's width for BlockAlignType 0, 1 or 2.
                        If TheTextFormatParam(CurrentBox - 1).BlockAlignType = 1 Then
                            ' Example: BlockAlignDir 1, BlockOffsetDst 10 and a box width of 60
                            ' give -20 for BlockAlignType 1, -50 for 2 and 10 otherwise.
                            ThisCharLeftMoveAmount2 = TheTextFormatParam(CurrentBox - 1).BlockAlignDir * BlockOffsetDst - 0.5 * TheCurrentPartTrueWidth
                        Else
                            If TheTextFormatParam(CurrentBox - 1).BlockAlignType = 2 Then
                                ThisCharLeftMoveAmount2 = TheTextFormatParam(CurrentBox - 1).BlockAlignDir * BlockOffsetDst - TheCurrentPartTrueWidth
                            Else
                                ThisCharLeftMoveAmount2 = TheTextFormatParam(CurrentBox - 1).BlockAlignDir * BlockOffsetDst
                            End If
                        End If
                        If (DrawTextToArc = False) Then
                            ' With DrawTextToLine, y changes only when UseRelativeRadius is set.
                            ' Without DrawTextToLine, the box is stacked below the earlier boxes
                            ' by TheCurrentTopPos.
                            If (DrawTextToLine = True) Then
                                ' Relative-radius mode places the line from the chosen reference
                                ' box. The difference between that box's radius and Radius_1, plus
                                ' DelatRadius, is added to y.
                                If TheTextFormatParam(CurrentBox - 1).UseRelativeRadius Then
                                    ' RefRadiaPartIndex 0 refers to box 1, so no radius difference
                                    ' is added. Indexes 1 to 9 add the chosen box's radius minus
                                    ' Radius_1.
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 0 Then
                                        ComputLineTextRadLocation(FinalTxt(I).cPt_Y, PartHigth1, TotalLineHaigh)
                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 1 Then
                                        ComputLineTextRadLocation(FinalTxt(I).cPt_Y, PartHigth2, TotalLineHaigh)
                                        FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + Radius_2 - Radius_1

                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 2 Then
                                        ComputLineTextRadLocation(FinalTxt(I).cPt_Y, PartHigth3, TotalLineHaigh)
                                        FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + Radius_3 - Radius_1

                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 3 Then
                                        ComputLineTextRadLocation(FinalTxt(I).cPt_Y, PartHigth4, TotalLineHaigh)
                                        FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + Radius_4 - Radius_1

                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 4 Then
                                        ComputLineTextRadLocation(FinalTxt(I).cPt_Y, PartHigth5, TotalLineHaigh)
                                        FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + Radius_5 - Radius_1

                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 5 Then
                                        ComputLineTextRadLocation(FinalTxt(I).cPt_Y, PartHigth6, TotalLineHaigh)
                                        FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + Radius_6 - Radius_1

                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 6 Then
                                        ComputLineTextRadLocation(FinalTxt(I).cPt_Y, PartHigth7, TotalLineHaigh)
                                        FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + Radius_7 - Radius_1

                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 7 Then
                                        ComputLineTextRadLocation(FinalTxt(I).cPt_Y, PartHigth8, TotalLineHaigh)
                                        FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + Radius_8 - Radius_1
                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 8 Then
                                        ComputLineTextRadLocation(FinalTxt(I).cPt_Y, PartHigth9, TotalLineHaigh)
                                        FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + Radius_9 - Radius_1
                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 9 Then
                                        ComputLineTextRadLocation(FinalTxt(I).cPt_Y, PartHigth10, TotalLineHaigh)
                                        FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + Radius_10 - Radius_1
                                    End If
                                    ' DelatRadius is added for every RefRadiaPartIndex, including
                                    ' values that no branch above matches.
                                    FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + TheTextFormatParam(CurrentBox - 1).DelatRadius
                                End If
                            Else
                                ' Without a reference radius, boxes are stacked downward by the
                                ' accumulated TheCurrentTopPos.
                                FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y - TheCurrentTopPos
                            End If
                            ' Example: ThisCharLeftMoveAmount2 0, LineMaxWidth 60 and PartWidth1
                            ' 80 add -10 for AlignMth 4, 30 for 5 and 70 for 6. Box 1's unscaled
                            ' offset is added afterwards.
                            If AlignMth = 4 Then
                                FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + ThisCharLeftMoveAmount2 + (LineMaxWidth - PartWidth1) / 2
                            End If
                            If AlignMth = 5 Then
                                FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + ThisCharLeftMoveAmount2 + 0.5 * LineMaxWidth
                            End If
                            If AlignMth = 6 Then
                                FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + ThisCharLeftMoveAmount2 + PartWidth1 + (LineMaxWidth - PartWidth1) / 2
                            End If
                        Else
                            Dim RefArcRadius As Double
                            ' RefArcRadius is box 1's TextRadius expression, evaluated by
                            ' GetValueFromExpression.
                            RefArcRadius = GetValueFromExpression(TheTextFormatParam(0).TextRadius, 235)

                            If AlignMth = 4 Then

                                '部分文字整体左对齐

                                '    TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 0 表示本区文字左对齐，1 表示本区文字居中对齐，2表示本区文字右对齐
                                ''首先处理特例。
                                If (TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 0) And (AlignAngle = False) And (TheTextFormatParam(CurrentBox - 1).FillAllWidth = False) Then
                                    FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + 0.5 * LineMaxWidth
                                    ''将文字变为居中排列
                                    FinalTxt(I).cPt_X = FinalTxt(I).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                                    ''居中排列的文字，又都向左移，左端统一对齐。
                                    FinalTxt(I).cPt_X = FinalTxt(I).cPt_X - 0.5 * LineMaxWidth
                                    ''这部分处理，保证了无论如何，部分文字，在设置为左对齐时，文字的左端的直线是对齐的，在旋转状态下一定不能对齐，因为左右是略微倾斜的，在文字很宽的情况下，文字的起点和终点就会偏差增大。
                                End If

                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 1 Then
                                    '' 居中，则从全长的一半的位置开始向右排。
                                    If (AlignAngle = False) And (TheTextFormatParam(CurrentBox - 1).FillAllWidth = False) Then
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + (LineMaxWidth - LineWidth(FinalTxt(I).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y)) / 2
                                    Else
                                        ' With AlignAngle or fill mode there is no radial scaling,
                                        ' so the line simply moves by half its slack.
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + (LineMaxWidth - LineWidth(FinalTxt(I).LineNum)) / 2
                                    End If
                                End If

                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 2 Then
                                    If (AlignAngle = False) And (TheTextFormatParam(CurrentBox - 1).FillAllWidth = False) Then
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X - 0.5 * LineMaxWidth
                                        ''这部分处理，保证了无论如何，部分文字右对齐时，部分文字的右端点是垂直于两边的边缘直线的。
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + (LineMaxWidth - LineWidth(FinalTxt(I).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + 0.5 * LineMaxWidth
                                    Else
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + LineMaxWidth - LineWidth(FinalTxt(I).LineNum)
                                    End If
                                End If
                                ''     FinalTxt(I).cPt_X + ThisCharLeftMoveAmount2和这里的 RefArcLengh - PartWidth1 的计算配合，以控制移动量

                                FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + ThisCharLeftMoveAmount2 + (LineMaxWidth - PartWidth1) / 2 + 0.5 * PartWidth1 * (RefArcRadius - RotateRadius) / RefArcRadius
                            End If
                            ' AlignMth 5 applies the same self-alignment steps as AlignMth 4. It
                            ' then moves the box by ThisCharLeftMoveAmount2 plus half the block
                            ' width, with no radius correction.
                            If AlignMth = 5 Then
                                If (TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 0) And (AlignAngle = False) And (TheTextFormatParam(CurrentBox - 1).FillAllWidth = False) Then
                                    FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + 0.5 * LineMaxWidth
                                    FinalTxt(I).cPt_X = FinalTxt(I).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                                    FinalTxt(I).cPt_X = FinalTxt(I).cPt_X - 0.5 * LineMaxWidth
                                End If
                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 1 Then
                                    If (AlignAngle = False) And (TheTextFormatParam(CurrentBox - 1).FillAllWidth = False) Then
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + (LineMaxWidth - LineWidth(FinalTxt(I).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y)) / 2
                                    Else
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + (LineMaxWidth - LineWidth(FinalTxt(I).LineNum)) / 2
                                    End If
                                End If
                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 2 Then
                                    If (AlignAngle = False) And (TheTextFormatParam(CurrentBox - 1).FillAllWidth = False) Then
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X - 0.5 * LineMaxWidth
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + (LineMaxWidth - LineWidth(FinalTxt(I).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + 0.5 * LineMaxWidth
                                    Else
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + LineMaxWidth - LineWidth(FinalTxt(I).LineNum)
                                    End If
                                End If

                                FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + ThisCharLeftMoveAmount2 + 0.5 * LineMaxWidth
                            End If
                            ' AlignMth 6 mirrors AlignMth 4: the box is placed after PartWidth1,
                            ' and the radius correction is subtracted instead of added.
                            If AlignMth = 6 Then
                                If (TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 0) And (AlignAngle = False) And (TheTextFormatParam(CurrentBox - 1).FillAllWidth = False) Then
                                    FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + 0.5 * LineMaxWidth
                                    FinalTxt(I).cPt_X = FinalTxt(I).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                                    FinalTxt(I).cPt_X = FinalTxt(I).cPt_X - 0.5 * LineMaxWidth
                                End If
                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 1 Then
                                    If (AlignAngle = False) And (TheTextFormatParam(CurrentBox - 1).FillAllWidth = False) Then
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + (LineMaxWidth - LineWidth(FinalTxt(I).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y)) / 2
                                    Else
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + (LineMaxWidth - LineWidth(FinalTxt(I).LineNum)) / 2
                                    End If
                                End If
                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 2 Then
                                    If (AlignAngle = False) And (TheTextFormatParam(CurrentBox - 1).FillAllWidth = False) Then
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X - 0.5 * LineMaxWidth
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + (LineMaxWidth - LineWidth(FinalTxt(I).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(I).cPt_Y))
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + 0.5 * LineMaxWidth
                                    Else
                                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + LineMaxWidth - LineWidth(FinalTxt(I).LineNum)

                                    End If
                                End If

                                ' Example: PartWidth1 80, LineMaxWidth 60, RefArcRadius 200 and R
                                ' 150 add 80 - 10 - 10 = 60 with no block offset.
                                FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + ThisCharLeftMoveAmount2 + PartWidth1 + (LineMaxWidth - PartWidth1) / 2 - 0.5 * PartWidth1 * (RefArcRadius - RotateRadius) / RefArcRadius
                            End If
                        End If
                        ' Each box's angle from box 1 becomes an arc length at the current radius.
                        If CurrentBox = 2 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + Angle2ToOne * RotateRadius
                        End If
                        If CurrentBox = 3 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + Angle3ToOne * RotateRadius
                        End If
                        If CurrentBox = 4 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + Angle4ToOne * RotateRadius
                        End If
                        If CurrentBox = 5 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + Angle5ToOne * RotateRadius
                        End If
                        If CurrentBox = 6 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + Angle6ToOne * RotateRadius
                        End If
                        If CurrentBox = 7 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + Angle7ToOne * RotateRadius
                        End If
                        If CurrentBox = 8 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + Angle8ToOne * RotateRadius
                        End If
                        If CurrentBox = 9 Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + Angle9ToOne * RotateRadius
                        End If
                        If CurrentBox = RoundRemain Then
                            FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + Angle10ToOne * RotateRadius
                        End If

                        ' On an arc the offset from box 1 is the radius-scaled
                        ' Block_Offset_AddValue. Off the arc it is box 1's unscaled
                        ' Block_Offset_AddValue_Temp.
                        If DrawTextToArc Then
                            If AlignMth = 4 Or AlignMth = 5 Or AlignMth = 6 Then
                                FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + Block_Offset_AddValue


                            End If
                        Else
                            If AlignMth = 4 Or AlignMth = 5 Or AlignMth = 6 Then
                                FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + Block_Offset_AddValue_Temp
                            End If

                        End If
                    End If
                    ' Moves the start by an angle turned into arc length. Example: RotateRadius
                    ' 100 and both angles 0 add π/2*100 = 157.08.
                    If DrawTextToArc Then
                        FinalTxt(I).cPt_X = FinalTxt(I).cPt_X + (PI / 2 - LocationRotPhase - LocationAngle) * RotateRadius
                    End If

                    ' Example: with CharHeight(0) 10, cases 0, 1 and 2 subtract 5 and cases 4 and
                    ' 5 add 5. Case 0 also subtracts the sagitta, so 0.251 makes it -5.251.
                    Select Case TheTextFormatParam(CurrentBox - 1).CharDistLocate

                        Case 0
                            '' 字符中线高在时钟方向,从中心线起算。
                            FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y - 0.5 * CharHeight(0) - TempDistancePost
                        Case 1, 2                           '' 目前状态计算出的其实是外圆距离内圆的距离。
                            FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y - 0.5 * CharHeight(0)
                        Case 4, 5

                            FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + 0.5 * CharHeight(0)
                        Case 6                              '' 字符中线高在逆时钟方向，从中心线起算算。
                            FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y + 0.5 * CharHeight(0) - TempDistancePost
                        ' Case 7 keeps y at the line's own position, corrected only by the
                        ' sagitta. Other CharDistLocate values leave y unchanged.
                        Case 7
                            FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y - TempDistancePost
                    End Select

                    If (DrawTextReallyNow) And (DrawOnlyUsePartProfile = False) Then
                        If TheTextFormatParam(CurrentBox - 1).UseAutoNormalAngle Then
                            If TheTextFormatParam(CurrentBox - 1).UseAutoLineNormalAngle Then
                                If TheTextFormatParam(CurrentBox - 1).UseAutoAccurateNormalAngle Then
                                    ' Line-centre scales are computed once per line from
                                    ' RotateRadius and the y of that line's first character, and y
                                    ' is multiplied by them.
                                    If TheAccurateCenNormalScale(FinalTxt(I).LineNum) < 0 Then
                                        GetAutoAccurateNormalScale(RotateRadius, FinalTxt(I).cPt_Y, TheAccurateCenNormalScale(FinalTxt(I).LineNum))
                                    End If
                                    FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y * TheAccurateCenNormalScale(FinalTxt(I).LineNum)

                                Else
                                    If TheLineCenNormalScale(FinalTxt(I).LineNum) < 0 Then
                                        GetAuto2NormalScale(RotateRadius + 0.5 * FinalTxt(I).cPt_Y, CharHeight(NumColor), TheLineCenNormalScale(FinalTxt(I).LineNum))
                                    End If
                                    FinalTxt(I).cPt_Y = FinalTxt(I).cPt_Y * TheLineCenNormalScale(FinalTxt(I).LineNum)

                                End If
                            End If

                            ' The upper and lower, or current, normal scales are computed once per
                            ' line and stored. They do not change the character's position here.
                            If TheTextFormatParam(CurrentBox - 1).UseAutoAccurateNormalAngle Then
                                If TheAccurateNormalscale(FinalTxt(I).LineNum).UpScale < 0 Then
                                    GetAutoAccurateNormalScale(RotateRadius + FinalTxt(I).cPt_Y, 0.5 * CharHeight(NumColor), TheAccurateNormalscale(FinalTxt(I).LineNum).UpScale)
                                    GetAutoAccurateNormalScale(RotateRadius + FinalTxt(I).cPt_Y, -0.5 * CharHeight(NumColor), TheAccurateNormalscale(FinalTxt(I).LineNum).LowScale)
                                End If
                            Else
                                If TheCurrentNormalscale(FinalTxt(I).LineNum) < 0 Then
                                    GetAuto2NormalScale(RotateRadius + FinalTxt(I).cPt_Y, CharHeight(NumColor), TheCurrentNormalscale(FinalTxt(I).LineNum))
                                End If
                            End If
                        End If
                    End If
                    ' The rotated point uses the final local x and y, cPt_Z (not assigned in this
                    ' method) and the current RotateRadius, which CharDistLocate 2 or 4 may have
                    ' moved.
                    Point_Rotate(FinalTxt(I).cPt_X, FinalTxt(I).cPt_Y, FinalTxt(I).cPt_Z, RotateRadius, FinalTxt(I).real_cPtX, FinalTxt(I).real_cPtY, FinalTxt(I).real_cPtZ)

                End If
            End If
        Next
        ' Adds this box's lower half height, e.g. 5 for a height of 10, so the next box starts
        ' below it.
        If ((CurrentBox = 2) And (gate.DefaultModel <> 4)) Or (CurrentBox >= 3) Then
            TheCurrentTopPos = TheCurrentTopPos + 0.5 * TotalLineHaigh
        End If

        If (AlignAngle = False) And (TheTextFormatParam(CurrentBox - 1).FillAllWidth = False) And (OptIdcate(2) = True) Then
            '' 如果是OptIdcate(2)为真，且第一行不为全空格。需要在停止排字后再向左移动一定距离才能对齐。
            For I = NowLineStartCharIndex To FinalIndex

                If AlignMth = 2 Then
                    FinalTxt(I).cPt_X = FinalTxt(I).cPt_X - 0.5 * ThisCharLeftMoveAmount
                End If
                If AlignMth = 3 Then
                    FinalTxt(I).cPt_X = FinalTxt(I).cPt_X - ThisCharLeftMoveAmount
                End If
                Point_Rotate(FinalTxt(I).cPt_X, FinalTxt(I).cPt_Y, FinalTxt(I).cPt_Z, RotateRadius, FinalTxt(I).real_cPtX, FinalTxt(I).real_cPtY, FinalTxt(I).real_cPtZ)
            Next
            ' Left alignment shifts all lines by half the largest arc shift.
            If AlignMth = 0 Then
                For I = 1 To FinalIndex
                    FinalTxt(I).cPt_X = FinalTxt(I).cPt_X - 0.5 * TheLineLeftMoveDistance
                    Point_Rotate(FinalTxt(I).cPt_X, FinalTxt(I).cPt_Y, FinalTxt(I).cPt_Z, RotateRadius, FinalTxt(I).real_cPtX, FinalTxt(I).real_cPtY, FinalTxt(I).real_cPtZ)
                Next
            End If
            ' The part width grows by the largest arc shift. For box 1 this happens after the L1
            ' expression and Block_Offset_AddValue_Temp were already set from the unshifted width.
            Select Case CurrentBox

                Case 1
                    PartWidth1 = PartWidth1 + TheLineLeftMoveDistance
                Case 2
                    PartWidth2 = PartWidth2 + TheLineLeftMoveDistance

                Case 3
                    PartWidth3 = PartWidth3 + TheLineLeftMoveDistance

                Case 4
                    PartWidth4 = PartWidth4 + TheLineLeftMoveDistance

                Case 5
                    PartWidth5 = PartWidth5 + TheLineLeftMoveDistance

                Case 6
                    PartWidth6 = PartWidth6 + TheLineLeftMoveDistance

                Case 7
                    PartWidth7 = PartWidth7 + TheLineLeftMoveDistance

                Case 8
                    PartWidth8 = PartWidth8 + TheLineLeftMoveDistance

                Case 9
                    PartWidth9 = PartWidth9 + TheLineLeftMoveDistance

                Case 10
                    PartWidth10 = PartWidth10 + TheLineLeftMoveDistance

            End Select
        End If
    End Sub
#End Region

End Module
