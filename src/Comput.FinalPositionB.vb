' Computes the position of every character of the current text box (CurrentBox) from the strings
' in ClassTxt, the two per-code font tables passed in and shared layout settings, and writes the
' results into the shared FinalTxt array. The work runs in passes: measure line heights, expand
' the strings into one FinalTxt entry per character, lay the characters along each line, then
' align, stack and map them onto a straight line or an arc. With FillAllWidth set, the method is
' called twice. ComputFillTimes 1 only fills TheFillStruct with per-line gaps and returns, and
' ComputFillTimes 2 uses those gaps. Box 1 must be laid out before later boxes, because they read
' its width and offset values.
Option Compare Text

Imports System.Math
Imports System.Text
Imports Microsoft.Win32

Partial Module Comput


    ''' <summary>
    ''' MyChar0 is the font table for colour 0 characters and MyChar1 for colour 1, both indexed by
    ''' character code. Entries whose UnitWith is zero get a width written into them here, so the
    ''' caller's tables change. The method can leave early in several ways: when ProgressIsRun is
    ''' false at a line break or carriage return (re-enabling the main form), on a radial band width
    ''' error, at the end of fill pass 1, and through the jump to EndFlag.
    ''' </summary>
    Public Sub GetFinalPositionB(ByRef MyChar0() As UnitFontFormat, ByRef MyChar1() As UnitFontFormat)
        '//========================================================================
        Dim ThisCharWidth, PartLength, LineMaxWidth, FontLibUnitHeight, FmtIndex As Double
        Dim ThisLineCharNum As Integer
        Dim CharDistTemp, CharSpaceWidthTemp As Double
        Dim ThisFirstCharWidth, ThisLastCharWidth As Double
        Dim Ct As Integer
        Dim LineLength, PartLength1 As Double
        Dim d, LineNumIndex As Integer
        Dim FillDist As Double
        ' Running sum of the widths of the characters already placed on the current line, without
        ' the CharDist gaps. It is reset at each line break and gives TotalCharWidthInCurrentLine,
        ' which the arc alignment uses to scale its shift.
        Dim AdditionalLineLeftLength As Double = 0.0R
        Dim i, K, HH As Integer
        Dim OneChar As String
        Dim MaxLineAllLeft As Double   '//每行中字符轮廓向左移的距离中 的最大值
        Dim Ascii, LineColorNum As Integer
        Dim CharDist_BoundaryMaxIndex As Integer = Char_Count_Boundary  '//每行中最大的字符数量边界
        Dim FinalTxt_BoundaryMaxIndex As Integer
        Dim FillStructNumMaxIndex As Integer = Char_Count_Boundary
        ' Indexed by line number starting at 1, each slot holds the tallest CharHeight found on
        ' that line. These heights give the line's vertical extent for Y placement and for the
        ' block height PartLength1.
        Dim LineLeftLength() As Double = New Double(CharDist_BoundaryMaxIndex) {}
        ' Per-line right edge (the value of LineMaxWidth when the line ends), indexed from 1. The
        ' alignment code subtracts it from LineLength to push shorter lines right or centre them.
        Dim Pnt_Array_X() As Double
        Dim CharIsInput, CharBeInput As Boolean
        Dim CharLayoutUnitWidth, ThisCharWidth2, ThisCharWid As Double
        Dim ThisLineSpaceNum As Integer
        Dim FinnalEndLineIndex As Integer = 0
        ' Extra X shift used by arc layouts under OptIdcate(2); the value left by a line's last
        ' character is applied to that whole line when its break is reached. The Max variable
        ' keeps the value from the character with the largest MinimumDistance and later widens the
        ' box.
        Dim CharDistAddValueForAlignAndFill As Double = 0.0R
        Dim MaxCharDistAddValueForAlignAndFill As Double = 0.0R
        Dim MaxLineMinimumDistance As Double = 0.0R
        Dim MinimumDistance As Double = 0.0R
        Dim strs() As Char = New Char(0) {}
        Dim BackLineLength As Double = 0.0R
        Dim Block_Offset_AddValue_Local As Double = 0.0R
        ' Stays True until the first character of a line has had its width recorded; fill pass 1
        ' sets it back to True after measuring each line.
        Dim FirstMinusLastChar As Boolean = True

        ' strs holds a single space; it is the character set TrimStart strips from the front of
        ' generated program names.
        strs(0) = " "c

        CharIsInput = False
        ' The first fill pass starts a fresh TheFillStruct table, which it then fills with one
        ' entry per line.
        If TheTextFormatParam(CurrentBox - 1).FillAllWidth = True And ComputFillTimes = 1 Then
            ReDim TheFillStruct(FillStructNumMaxIndex)
        End If

        ' In fill pass 2 the stored gap is added just before each character is placed, so starting
        ' one gap below zero lets that addition bring the first character back to the line origin
        ' when both steps read the same entry.
        If TheTextFormatParam(CurrentBox - 1).FillAllWidth = True And ComputFillTimes = 2 Then
            FillDist = -TheFillStruct(0).CharDist
        Else
            FillDist = 0.0R
        End If

        ThisLineSpaceNum = 0
        LineNumIndex = 1
        FinalIndex = 0
        LineLength = 0
        PartLength1 = 0
        LineColorNum = 0
        MaxLineAllLeft = 0  '//每行中字符轮廓向左移的距离中 的最大值

        ' First pass over the input: only measures. It counts lines, records each line's tallest
        ' character in LineLeftLength and sums the block height into PartLength1.
        For Ct = 1 To StrIndex  '//原始文字输入总行数 21-1-2-2
            OneChar = ClassTxt(Ct).StrName   '//每行文字赋给字符串变量
            '----下句增加于2013-7-2 23时07分------
            d = Len(OneChar)

            For K = 1 To d

                FinalIndex = FinalIndex + 1   '//最后要输出到UG实体模式上的总字符编号
                Ascii = AscW(Mid(OneChar, K, 1))  '//返回字符的ASCII码
                ' A character whose code equals RoundRemain ends a line. Example: two lines of
                ' height 10 with LineDist 2 give PartLength1 = 10 + 2 here, then + 10 for the last
                ' line after the loop, so 22.
                If Ascii = RoundRemain Then
                    LineLeftLength(LineNumIndex) = MaxLineAllLeft
                    MaxLineAllLeft = 0
                    LineColorNum = 0
                    PartLength1 = PartLength1 + LineLeftLength(LineNumIndex) + LineDist   '文字总行距
                    LineNumIndex = LineNumIndex + 1  '//换行计数
                    ' The per-line arrays grow in steps of 2501 slots, with existing values kept,
                    ' whenever the line count passes the current bound.
                    If LineNumIndex > CharDist_BoundaryMaxIndex Then
                        CharDist_BoundaryMaxIndex = CharDist_BoundaryMaxIndex + 2501
                        ReDim Preserve LineLeftLength(CharDist_BoundaryMaxIndex)
                    End If
                End If
                ' This runs after the reset above, so a break character's own colour height is
                ' counted toward the line that follows it.
                LineColorNum = ClassTxt(Ct).StrColor
                If MaxLineAllLeft < CharHeight(LineColorNum) Then
                    MaxLineAllLeft = CharHeight(LineColorNum)
                End If
            Next
        Next

        ' Closes the last line, which has no break character after it, and trims the array to the
        ' real line count.
        ReDim Preserve LineLeftLength(LineNumIndex)
        LineLeftLength(LineNumIndex) = MaxLineAllLeft
        ' With AllLineOverlap every line shares one Y, so the block height becomes just the height
        ' of the last colour instead of the stacked sum.
        If TheTextFormatParam(CurrentBox - 1).AllLineOverlap = True Then
            PartLength1 = CharHeight(LineColorNum)
        Else
            PartLength1 = PartLength1 + LineLeftLength(LineNumIndex)
        End If

        MaxLineAllLeft = 0
        LineNumIndex = 1

        ' Pnt_Array_X is sized to the bound the first pass reached, so it already has a slot for
        ' every line counted there.
        ReDim Pnt_Array_X(CharDist_BoundaryMaxIndex)
        FinalIndex = 0
        LineLength = 0
        LineColorNum = 0
        FinalTxt_BoundaryMaxIndex = Char_Count_Boundary
        ReDim FinalTxt(FinalTxt_BoundaryMaxIndex)

        '我想知道FinalIndex个UG实体上每个字符(含相同文字)的对应起点 
        '下面循环的作用是(1)取每个行中的文字从字号数组中折出(2)并赋给最后输出UG的数组变量FinalTxt() 

        For Ct = 1 To StrIndex    '//原始文字输入总行数21-1-2-2
            ' When SerialNumberBeenPassed is False, reaching an input string whose index is above
            ' RoundRemain jumps straight to EndFlag. This skips all of the remaining layout, and
            ' no box size or position is updated.
            If LicenseModule.SerialNumberBeenPassed = False Then
                If Ct > RoundRemain Then
                    GoTo EndFlag
                End If
            End If

            '------下句修改于2018/9/12----------------
            If TheTextFormatParam(CurrentBox - 1).FillAllWidth = True Then
                ' In fill mode carriage returns are dropped, so they neither take width nor count
                ' as characters in the fill measurement.
                OneChar = ClassTxt(Ct).StrName.Replace(vbCr, "") ' '//每行文字赋给字符串变量
            Else
                OneChar = ClassTxt(Ct).StrName
            End If
            '------下句修改于2019-3-15-08时24分---------------
            If StrIndex = 1 Then
                ClassTxt(Ct).LineLastChar = ""
                ClassTxt(Ct).LineNextChar = ""
            ElseIf Ct = 1 Then
                ClassTxt(Ct).LineLastChar = ""
                ClassTxt(Ct).LineNextChar = ClassTxt(Ct + 1).StrName.Chars(0)
            ElseIf Ct = StrIndex Then
                ClassTxt(Ct).LineLastChar = ClassTxt(Ct - 1).StrName.Chars(ClassTxt(Ct - 1).StrName.Length - 1)
                ClassTxt(Ct).LineNextChar = ""
            Else
                ClassTxt(Ct).LineNextChar = ClassTxt(Ct + 1).StrName.Chars(0)
                ClassTxt(Ct).LineLastChar = ClassTxt(Ct - 1).StrName.Chars(ClassTxt(Ct - 1).StrName.Length - 1)
            End If

            d = Len(OneChar)

            For K = 1 To d
                FinalIndex = FinalIndex + 1

                ' FinalTxt grows in steps of 2501 entries, with existing entries kept; FinalIndex
                ' counts every character, break characters included.
                If FinalIndex > FinalTxt_BoundaryMaxIndex Then
                    FinalTxt_BoundaryMaxIndex = FinalTxt_BoundaryMaxIndex + 2501
                    ReDim Preserve FinalTxt(FinalTxt_BoundaryMaxIndex)
                End If

                FinalTxt(FinalIndex).ThisChar = Mid(OneChar, K, 1)

                ' LastChar and NextChar come from the same string where possible and from the
                ' neighbouring strings at the ends. Pair spacing and combined space widths use
                ' them later.
                If K > 1 Then
                    FinalTxt(FinalIndex).LastChar = Mid(OneChar, K - 1, 1)
                Else
                    FinalTxt(FinalIndex).LastChar = ClassTxt(Ct).LineLastChar
                End If
                If K < d Then
                    FinalTxt(FinalIndex).NextChar = Mid(OneChar, K + 1, 1)
                Else
                    FinalTxt(FinalIndex).NextChar = ClassTxt(Ct).LineNextChar
                End If


                ' A program name is built only when operations are not made manually and the text
                ' is really being drawn. It takes SubProgramNameNum characters starting at this
                ' character, so names overlap from one character to the next.
                If Module_NX_CAM.NXCAMSetup.CreatOperManul = False And DrawTextReallyNow = True Then
                    FinalTxt(FinalIndex).NcProgName = Mid(OneChar, K, Module_NX_CAM.NXCAMSetup.SubProgramNameNum)
                    Dim MyStr As String
                    MyStr = FinalTxt(FinalIndex).NcProgName
                    ' A name must start with a letter. Example: "3AB" becomes "P_3AB", and "-AB"
                    ' loses its first character and any spaces after it, giving "AB".
                    If Not ((MyStr.Chars(0) >= "A"c And MyStr.Chars(0) <= "Z"c) Or (MyStr.Chars(0) >= "a"c And MyStr.Chars(0) <= "z"c)) Then
                        If MyStr.Chars(0) >= "0"c And MyStr.Chars(0) <= "9"c Then
                            MyStr = "P_" + MyStr
                        Else
                            MyStr = MyStr.Substring(1)
                            MyStr = MyStr.TrimStart(strs)
                        End If
                        FinalTxt(FinalIndex).NcProgName = MyStr
                    End If
                    ' Spaces become underscores, carriage returns become spaces, and the name is
                    ' cut at the first line feed. A line feed in the very first position (index 0)
                    ' is left in place.
                    FinalTxt(FinalIndex).NcProgName = FinalTxt(FinalIndex).NcProgName.Replace(" ", "_")
                    FinalTxt(FinalIndex).NcProgName = FinalTxt(FinalIndex).NcProgName.Replace(vbCr, " ")
                    Dim ThisIndexOf As Integer = FinalTxt(FinalIndex).NcProgName.IndexOf(ControlChars.Lf)
                    If ThisIndexOf > 0 Then
                        FinalTxt(FinalIndex).NcProgName = FinalTxt(FinalIndex).NcProgName.Substring(0, ThisIndexOf)
                    End If

                    ' With OperNameBreakAtSpaceChar, spaces are turned into underscores again and
                    ' GetSubStringByNstChar reduces the name, using underscore as separator and
                    ' SubNameWordNum as the count.
                    If Module_NX_CAM.NXCAMSetup.OperNameBreakAtSpaceChar = True Then
                        FinalTxt(FinalIndex).NcProgName = FinalTxt(FinalIndex).NcProgName.Replace(" ", "_")
                        FinalTxt(FinalIndex).NcProgName = GetSubStringByNstChar("_"c, FinalTxt(FinalIndex).NcProgName, Module_NX_CAM.NXCAMSetup.SubNameWordNum)
                    End If
                    ' A name that CheckNameValid rejects is replaced by a numbered name built from
                    ' gate.TheStartTimeStr and a shared counter. The counter keeps each
                    ' replacement distinct within a run, and the "P_" prefix is used only when
                    ' ProgramNameBase is empty.
                    If Module_NX_CAM.CheckNameValid(FinalTxt(FinalIndex).NcProgName) = False Then
                        Module_NX_CAM.Valid_Oper_Name_index = Module_NX_CAM.Valid_Oper_Name_index + 1
                        If Module_NX_CAM.NXCAMSetup.ProgramNameBase = "" Then
                            FinalTxt(FinalIndex).NcProgName = "P_" & gate.TheStartTimeStr & "_" & Module_NX_CAM.Valid_Oper_Name_index.ToString
                        Else
                            FinalTxt(FinalIndex).NcProgName = gate.TheStartTimeStr & "_" & Module_NX_CAM.Valid_Oper_Name_index.ToString
                        End If

                    End If

                End If

                ' LineNum is set to 1 for every entry here; the next loop assigns the real line
                ' numbers.
                FinalTxt(FinalIndex).Ascii = AscW(FinalTxt(FinalIndex).ThisChar)   '//第CC个文字
                FinalTxt(FinalIndex).LineNum = LineNumIndex       '//第CC个文字所在行
                FinalTxt(FinalIndex).NumColor = ClassTxt(Ct).StrColor
            Next
        Next

        LineNumIndex = 1

        ' Third pass: walks FinalTxt in order, assigning line numbers, widths and unaligned X/Y
        ' centres. It records each line's right edge, and in fill pass 1 it also measures each
        ' line for TheFillStruct.
        For HH = 1 To FinalIndex
            LineColorNum = FinalTxt(HH).NumColor  '当前文字的颜色号
            Ascii = FinalTxt(HH).Ascii '第HH个文字ASCII又给ASCII变量
            FinalTxt(HH).LineNum = LineNumIndex   '//第CC个文字所在行

            ' At a break the user may have stopped the progress run. In that case the main form is
            ' re-enabled and the method ends with the layout left incomplete.
            If Ascii = RoundRemain Then
                If Not ProgressIsRun Then
                    gate.TheMainForm.Enabled = True
                    Exit Sub
                End If
                ' Fill pass 2 moves to the next line's stored gap and restarts X one gap below
                ' zero, matching the start of the first line.
                If TheTextFormatParam(CurrentBox - 1).FillAllWidth = True And ComputFillTimes = 2 Then
                    TheFillStructNum += 1
                    FillDist = -TheFillStruct(TheFillStructNum).CharDist
                Else
                    FillDist = 0.0R
                End If
                AdditionalLineLeftLength = 0.0R  '字的存在位于圆内已经包容，如果再加将会凸出。计数器变量转至下一行
                ' The finished line's right edge is stored and the running block height grows by
                ' this line's height plus LineDist, so the next line's Y sits below it.
                Pnt_Array_X(LineNumIndex) = LineMaxWidth
                PartLength = PartLength + LineLeftLength(LineNumIndex) + LineDist
                LineNumIndex = LineNumIndex + 1  '计数器认定换行一次
                If LineNumIndex > CharDist_BoundaryMaxIndex Then
                    CharDist_BoundaryMaxIndex = CharDist_BoundaryMaxIndex + 2501
                    ReDim Preserve Pnt_Array_X(CharDist_BoundaryMaxIndex)
                End If
                If LineMaxWidth > LineLength Then  '当前行最右边文字轮廓的X值
                    LineLength = LineMaxWidth
                End If
                MaxLineAllLeft = 0
                ' Outside fill mode the right edge restarts for each line. In fill mode it is
                ' kept, so the value compared into LineLength is not reset between lines.
                If TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
                    LineMaxWidth = 0     '当前行最右边文字轮廓的X值变量清零
                End If
            ElseIf Ascii = 13 Then
                If Not ProgressIsRun Then
                    gate.TheMainForm.Enabled = True
                    Exit Sub
                End If
                FinalTxt(HH).Ascii = 13
            Else   '//CharIsInput变量用做HideChar文字标定，如果是隐藏字符 则不标定
                ' Codes inside the DistHideChar table that are marked hidden are laid out with
                ' that table's width and given colour HideCharNumColorForCAM. Codes outside the
                ' table are treated as not hidden.
                If Ascii >= 0 And Ascii <= TheWindowsCharUpBoundary Then  '文字落在ASCII码范围4096之内，则可以赋给DistHideChar()类中的变量Ascii
                    If DistHideChar(Ascii).HideCharID = True Then CharIsInput = True Else CharIsInput = False
                Else
                    CharIsInput = False
                End If
                If CharIsInput = True Then
                    FinalTxt(HH).NumColor = HideCharNumColorForCAM
                End If


                ' A zero width in the font table is derived from the glyph height in proportion to
                ' the box's line width. Example: UnitHeigh 10, LineWidth(0) 5 and CharHeight(0) 10
                ' give UnitWith 5, which is stored for later characters.
                If MyChar0(Ascii).UnitWith = 0 Then
                    MyChar0(Ascii).UnitWith = MyChar0(Ascii).UnitHeigh * TheTextFormatParam(CurrentBox - 1).LineWidth(0) / CharHeight(0)
                End If
                If MyChar1(Ascii).UnitWith = 0 Then
                    MyChar1(Ascii).UnitWith = MyChar1(Ascii).UnitHeigh * TheTextFormatParam(CurrentBox - 1).LineWidth(1) / CharHeight(1)
                End If

                ' Colour 1 reads MyChar1 and every other colour reads MyChar0. CharBeInput tells
                ' whether the glyph exists in the font.
                If FinalTxt(HH).NumColor = 1 Then

                    CharBeInput = MyChar1(Ascii).BeInput
                    FontLibUnitHeight = MyChar1(Ascii).UnitHeigh  '当前字库的大小规格

                    ' Equal-width mode gives every character the width of code 72, or code 32 when
                    ' 72 is not in the font. Width0_2 forces the layout width to zero, which makes
                    ' the character's width zero.
                    If EqualWidth2 = True Then
                        If MyChar1(72).BeInput Then
                            CharLayoutUnitWidth = MyChar1(72).UnitWith
                        Else
                            CharLayoutUnitWidth = MyChar1(32).UnitWith
                        End If
                        If TheTextFormatParam(CurrentBox - 1).Width0_2 = True Then
                            CharLayoutUnitWidth = 0.0R
                        End If
                    Else
                        CharLayoutUnitWidth = MyChar1(Ascii).UnitWith
                        If TheTextFormatParam(CurrentBox - 1).Width0_2 = True Then
                            CharLayoutUnitWidth = 0.0R
                        End If

                        ' A space between two non-space characters can take its width from the
                        ' CombSpaceValue pair table instead of the font, when both codes pass
                        ' RangeInAscii.
                        If TheTextFormatParam(CurrentBox - 1).UseComboCharDistance = True Then
                            If Ascii = 32 Then
                                If FinalTxt(HH).LastChar <> "" And FinalTxt(HH).LastChar <> " " And FinalTxt(HH).LastChar <> vbCr Then
                                    If FinalTxt(HH).NextChar <> "" And FinalTxt(HH).NextChar <> " " And FinalTxt(HH).NextChar <> vbCr Then
                                        Dim AscLast As Integer
                                        Dim AscNext As Integer
                                        AscLast = AscW(FinalTxt(HH).LastChar)
                                        AscNext = AscW(FinalTxt(HH).NextChar)
                                        ' When spacing follows the font's horizontal scale, the
                                        ' pair value is used as is, because the width step
                                        ' multiplies by that scale. Otherwise it is divided by the
                                        ' scale first, and a scale below 0.001 yields zero width
                                        ' rather than a division by a tiny value.
                                        If TheTextFormatParam(CurrentBox - 1).CharDistanceLinkByFontHorScale = True Then
                                            If RangeInAscii(AscLast, AscNext) = True Then
                                                CharLayoutUnitWidth = CombSpaceValue(AscLast, AscNext)
                                            End If
                                        Else
                                            Dim jjj As Double
                                            jjj = Abs(CharIndividualHorScale(Ascii, LineColorNum, CharLayoutUnitWidth)) * CharFacHor(LineColorNum)
                                            If jjj < 0.001 Then
                                                CharLayoutUnitWidth = 0.0R
                                            Else
                                                If RangeInAscii(AscLast, AscNext) = True Then
                                                    CharLayoutUnitWidth = CombSpaceValue(AscLast, AscNext) / jjj
                                                End If
                                            End If
                                        End If

                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Checked only while really drawing: if the colour 1 font of the current box
                    ' has not been read, a message is shown, once per box.
                    If DrawTextReallyNow = True Then
                        If CurrentBox = 1 And FontLibRead2_1 = False Then
                            ' The message appears only while the counter is below 1, and the
                            ' counter then rises. Wrapping it to 5 above 1000 keeps it from
                            ' reaching 1 again, so a later message needs the counter to be set
                            ' below 1 elsewhere.
                            If GiveTip2_1 > 1000 Then
                                GiveTip2_1 = 5
                            End If
                            If GiveTip2_1 < 1 Then
                                MsgBox("还没有读取一区二类字库，将用一区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_1 = GiveTip2_1 + 1
                        End If
                        If CurrentBox = 2 And FontLibRead2_2 = False Then
                            If GiveTip2_2 > 1000 Then
                                GiveTip2_2 = 5
                            End If
                            If GiveTip2_2 < 1 Then
                                MsgBox("还没有读取二区二类字库，将用二区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_2 = GiveTip2_2 + 1
                        End If
                        If CurrentBox = 3 And FontLibRead2_3 = False Then
                            If GiveTip2_3 > 1000 Then
                                GiveTip2_3 = 5
                            End If
                            If GiveTip2_3 < 1 Then
                                MsgBox("还没有读取三区二类字库，将用三区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_3 = GiveTip2_3 + 1
                        End If
                        If CurrentBox = 4 And FontLibRead2_4 = False Then
                            If GiveTip2_4 > 1000 Then
                                GiveTip2_4 = 5
                            End If
                            If GiveTip2_4 < 1 Then
                                MsgBox("还没有读取四区二类字库，将用四区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_4 = GiveTip2_4 + 1
                        End If
                        If CurrentBox = 5 And FontLibRead2_5 = False Then
                            If GiveTip2_5 > 1000 Then
                                GiveTip2_5 = 5
                            End If
                            If GiveTip2_5 < 1 Then
                                MsgBox("还没有读取五区二类字库，将用五区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_5 = GiveTip2_5 + 1
                        End If
                        If CurrentBox = 6 And FontLibRead2_6 = False Then
                            If GiveTip2_6 > 1000 Then
                                GiveTip2_6 = 5
                            End If
                            If GiveTip2_6 < 1 Then
                                MsgBox("还没有读取六区二类字库，将用六区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_6 = GiveTip2_6 + 1
                        End If
                        If CurrentBox = 7 And FontLibRead2_7 = False Then
                            If GiveTip2_7 > 1000 Then
                                GiveTip2_7 = 5
                            End If
                            If GiveTip2_7 < 1 Then
                                MsgBox("还没有读取七区二类字库，将用七区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_7 = GiveTip2_7 + 1
                        End If
                        If CurrentBox = 8 And FontLibRead2_8 = False Then
                            If GiveTip2_8 > 1000 Then
                                GiveTip2_8 = 5
                            End If
                            If GiveTip2_8 < 1 Then
                                MsgBox("还没有读取八区二类字库，将用八区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_8 = GiveTip2_8 + 1
                        End If
                        If CurrentBox = 9 And FontLibRead2_9 = False Then
                            If GiveTip2_9 > 1000 Then
                                GiveTip2_9 = 5
                            End If
                            If GiveTip2_9 < 1 Then
                                MsgBox("还没有读取九区二类字库，将用九区一类字的空格代替二类字，在区域充填状态下，可能会出现不正确充填现象。本次排字过程不再给出此类提示。")
                            End If
                            GiveTip2_9 = GiveTip2_9 + 1
                        End If
                        ' The tenth box is matched through RoundRemain here, not through a literal
                        ' 10.
                        If CurrentBox = RoundRemain And FontLibRead2_10 = False Then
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
                    CharBeInput = MyChar0(Ascii).BeInput
                    FontLibUnitHeight = MyChar0(Ascii).UnitHeigh  '当前字库的大小规格
                    If EqualWidth1 = True Then
                        If MyChar0(72).BeInput Then
                            CharLayoutUnitWidth = MyChar0(72).UnitWith
                        Else
                            CharLayoutUnitWidth = MyChar0(32).UnitWith
                        End If
                        If TheTextFormatParam(CurrentBox - 1).Width0_1 = True Then
                            CharLayoutUnitWidth = 0.0R
                        End If
                    Else
                        CharLayoutUnitWidth = MyChar0(Ascii).UnitWith
                        If TheTextFormatParam(CurrentBox - 1).Width0_1 = True Then
                            CharLayoutUnitWidth = 0.0R
                        End If

                        If TheTextFormatParam(CurrentBox - 1).UseComboCharDistance = True Then
                            If Ascii = 32 Then
                                If FinalTxt(HH).LastChar <> "" And FinalTxt(HH).LastChar <> " " And FinalTxt(HH).LastChar <> vbCr Then
                                    If FinalTxt(HH).NextChar <> "" And FinalTxt(HH).NextChar <> " " And FinalTxt(HH).NextChar <> vbCr Then
                                        Dim AscLast As Integer
                                        Dim AscNext As Integer
                                        AscLast = AscW(FinalTxt(HH).LastChar)
                                        AscNext = AscW(FinalTxt(HH).NextChar)
                                        If TheTextFormatParam(CurrentBox - 1).CharDistanceLinkByFontHorScale = True Then
                                            If RangeInAscii(AscLast, AscNext) = True Then
                                                CharLayoutUnitWidth = CombSpaceValue(AscLast, AscNext)
                                            End If
                                        Else
                                            Dim jjj As Double
                                            jjj = Abs(CharIndividualHorScale(Ascii, LineColorNum, CharLayoutUnitWidth)) * CharFacHor(LineColorNum)
                                            If jjj < 0.001 Then
                                                CharLayoutUnitWidth = 0.0R
                                            Else
                                                If RangeInAscii(AscLast, AscNext) = True Then
                                                    CharLayoutUnitWidth = CombSpaceValue(AscLast, AscNext) / jjj
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    End If
                End If

                ' A font height below 0.1 is replaced by 10, because it divides every width and
                ' pair-spacing value that follows.
                If FontLibUnitHeight < 0.1 Then
                    FontLibUnitHeight = 10.0R
                End If

                ' A glyph missing from the font is recorded and replaced by a space. In fill mode
                ' this happens only in pass 2, so each missing character is recorded once, not
                ' once per pass.
                If (Not TheTextFormatParam(CurrentBox - 1).FillAllWidth) Or (TheTextFormatParam(CurrentBox - 1).FillAllWidth = True And ComputFillTimes = 2) Then
                    If CharBeInput = False And CharIsInput = False Then
                        If GiveTip > 1000 Then
                            GiveTip = 5
                        End If
                        Dim ThisTx As String = ""
                        ' A space is recorded by the word "空格" and any other character by itself.
                        If Ascii = 32 Then
                            ThisTx = "空格"
                        Else
                            ThisTx = ChrW(Ascii)
                        End If

                        ' Each box and colour has its own list of missing characters, kept as one
                        ' string with a space after each character. Contains stops a character
                        ' from being added twice.
                        Select Case CurrentBox
                            Case 1
                                If LineColorNum = 0 Then
                                    If Not CharLeft1_1.Contains(ThisTx) Then
                                        CharLeft1_1 += ThisTx + " "
                                    End If
                                End If
                                If LineColorNum = 1 Then
                                    If Not CharLeft1_2.Contains(ThisTx) Then
                                        CharLeft1_2 += ThisTx + " "
                                    End If
                                End If
                            Case 2
                                If LineColorNum = 0 Then
                                    If Not CharLeft2_1.Contains(ThisTx) Then
                                        CharLeft2_1 += ThisTx + " "
                                    End If
                                End If
                                If LineColorNum = 1 Then
                                    If Not CharLeft2_2.Contains(ThisTx) Then
                                        CharLeft2_2 += ThisTx + " "
                                    End If
                                End If
                            Case 3
                                If LineColorNum = 0 Then
                                    If Not CharLeft3_1.Contains(ThisTx) Then
                                        CharLeft3_1 += ThisTx + " "
                                    End If
                                End If
                                If LineColorNum = 1 Then
                                    If Not CharLeft3_2.Contains(ThisTx) Then
                                        CharLeft3_2 += ThisTx + " "
                                    End If
                                End If
                            Case 4
                                If LineColorNum = 0 Then
                                    If Not CharLeft4_1.Contains(ThisTx) Then
                                        CharLeft4_1 += ThisTx + " "
                                    End If
                                End If
                                If LineColorNum = 1 Then
                                    If Not CharLeft4_2.Contains(ThisTx) Then
                                        CharLeft4_2 += ThisTx + " "
                                    End If
                                End If
                            Case 5
                                If LineColorNum = 0 Then
                                    If Not CharLeft5_1.Contains(ThisTx) Then
                                        CharLeft5_1 += ThisTx + " "
                                    End If
                                End If
                                If LineColorNum = 1 Then
                                    If Not CharLeft5_2.Contains(ThisTx) Then
                                        CharLeft5_2 += ThisTx + " "
                                    End If
                                End If
                            Case 6
                                If LineColorNum = 0 Then
                                    If Not CharLeft6_1.Contains(ThisTx) Then
                                        CharLeft6_1 += ThisTx + " "
                                    End If
                                End If
                                If LineColorNum = 1 Then
                                    If Not CharLeft6_2.Contains(ThisTx) Then
                                        CharLeft6_2 += ThisTx + " "
                                    End If
                                End If
                            Case 7
                                If LineColorNum = 0 Then
                                    If Not CharLeft7_1.Contains(ThisTx) Then
                                        CharLeft7_1 += ThisTx + " "
                                    End If
                                End If
                                If LineColorNum = 1 Then
                                    If Not CharLeft7_2.Contains(ThisTx) Then
                                        CharLeft7_2 += ThisTx + " "
                                    End If
                                End If
                            Case 8
                                If LineColorNum = 0 Then
                                    If Not CharLeft8_1.Contains(ThisTx) Then
                                        CharLeft8_1 += ThisTx + " "
                                    End If
                                End If
                                If LineColorNum = 1 Then
                                    If Not CharLeft8_2.Contains(ThisTx) Then
                                        CharLeft8_2 += ThisTx + " "
                                    End If
                                End If
                            Case 9
                                If LineColorNum = 0 Then
                                    If Not CharLeft9_1.Contains(ThisTx) Then
                                        CharLeft9_1 += ThisTx + " "
                                    End If
                                End If
                                If LineColorNum = 1 Then
                                    If Not CharLeft9_2.Contains(ThisTx) Then
                                        CharLeft9_2 += ThisTx + " "
                                    End If
                                End If
                            Case 10
                                If LineColorNum = 0 Then
                                    If Not CharLeft10_1.Contains(ThisTx) Then
                                        CharLeft10_1 += ThisTx + " "
                                    End If
                                End If
                                If LineColorNum = 1 Then
                                    If Not CharLeft10_2.Contains(ThisTx) Then
                                        CharLeft10_2 += ThisTx + " "
                                    End If
                                End If
                        End Select
                        GiveTip = GiveTip + 1
                        ' From here on the missing glyph is laid out as a space, using the space's
                        ' width, and FinalTxt records code 32.
                        Ascii = 32
                        FinalTxt(HH).Ascii = Ascii
                    End If
                End If

                ' Y is the negative distance from the block top to the character centre. L is the
                ' line's tallest height and H this character's height. Example: L 10, H 6 and no
                ' lines above give -3 for method 1, -5 for method 2 and -7 otherwise, placing the
                ' character at the top, middle or bottom of its line.
                If FontAlignHorMth = 1 Then
                    FinalTxt(HH).cPt_Y = -((LineLeftLength(LineNumIndex) + (CharHeight(LineColorNum) - LineLeftLength(LineNumIndex))) / 2.0R + PartLength)
                ElseIf FontAlignHorMth = 2 Then
                    FinalTxt(HH).cPt_Y = -(LineLeftLength(LineNumIndex) / 2.0R + PartLength)
                Else
                    FinalTxt(HH).cPt_Y = -((LineLeftLength(LineNumIndex) - (CharHeight(LineColorNum) - LineLeftLength(LineNumIndex))) / 2.0R + PartLength)
                End If

                ' Colour 1 characters get the extra vertical offset FontAlignHorDefValue.
                If LineColorNum = 1 Then
                    FinalTxt(HH).cPt_Y = FinalTxt(HH).cPt_Y + FontAlignHorDefValue
                End If

                ' 6.5 is used only for colours other than 0 and 1, such as the hidden character
                ' colour. It is only passed to CharIndividualHorScale and never read as a width.
                Dim CharUnitWidth As Double = 6.5
                If LineColorNum = 0 Then
                    CharUnitWidth = MyChar0(Ascii).UnitWith
                End If
                If LineColorNum = 1 Then
                    CharUnitWidth = MyChar1(Ascii).UnitWith
                End If

                If CharIsInput = False Then
                    ' Width = |scale × horizontal factor| × CharHeight × layout width / font
                    ' height. Example: scale product 1, CharHeight 10, layout width 6 and font
                    ' height 10 give 6.
                    ThisCharWidth = Abs(CharIndividualHorScale(Ascii, LineColorNum, CharUnitWidth) * CharFacHor(LineColorNum)) * (CharHeight(LineColorNum) * CharLayoutUnitWidth / FontLibUnitHeight)
                    ' On an arc the chord width is turned into arc length at RotateRadius.
                    ' Example: R 100 and width 6 give 200 × asin(0.03) ≈ 6.0009.
                    If (OptIdcate(0) Or TheTextFormatParam(CurrentBox - 1).CharDistType = 1) And DrawTextToArc = True Then
                        ThisCharWidth = 2 * RotateRadius * Asin(0.5 * ThisCharWidth / RotateRadius)
                    End If

                    ' With CharSpace or fill mode, every space takes the fixed SpaceCharWidth
                    ' instead of its font width.
                    If (Ascii = 32) Then
                        If (CharSpace = True) Or (TheTextFormatParam(CurrentBox - 1).FillAllWidth = True) Then
                            ThisCharWidth = SpaceCharWidth
                        End If
                    End If

                    If FontLibUnitHeight = 0.0R Then
                        FontLibUnitHeight = 10.0R
                    End If

                    ThisCharWidth2 = ThisCharWidth
                    ' In radial scale mode the glyph's radial band (Radius_Out − Radius_In, scaled
                    ' to CharHeight) sets RadialNowScaleValue, which is the target width
                    ' expression divided by that band. Only MyChar0 is read here, whatever the
                    ' colour.
                    If UG_Curve.RadialScaleOpen = True And DrawTextToIni = True Then
                        If gate.StartWidthIniText = False Then
                            UG_Curve.TheNowCharRadialBeltWidth = (MyChar0(Ascii).Radius_Out - MyChar0(Ascii).Radius_In) * CharHeight(LineColorNum) / FontLibUnitHeight
                            UG_Curve.RadialNowScaleValue = UG_Curve.RadialIniScaleValue
                            If UG_Curve.RadialBeltUse = True Then
                                ' A band below 0.1 while the error index is still -1 shows a
                                ' warning and returns from the whole method. Raising the index
                                ' above -1 keeps the warning from showing again.
                                If UG_Curve.TheNowCharRadialBeltWidth < 0.1 And UG_Curve.TheRadScaleBeltWidthErrorIndex = -1 Then
                                    UG_Curve.TheNowCharRadialBeltWidth = 10
                                    MsgBox("调用的字库不适合直接使用宽度来调节！请打开内部字库组件，将当前字库调入，然后导出为整圈字库。", vbQuestion + vbCritical + vbMsgBoxSetForeground, "警告")
                                    UG_Curve.TheRadScaleBeltWidthErrorIndex = UG_Curve.TheRadScaleBeltWidthErrorIndex + 1
                                    Return
                                End If
                                ' Example: a target width of 5 over a band of 2.5 gives a scale of
                                ' 2. The result is kept at 0.01 or more.
                                UG_Curve.RadialNowScaleValue = GetValueFromExpression(UG_Curve.RadialBeltWidthStr, 10) / UG_Curve.TheNowCharRadialBeltWidth
                                If UG_Curve.RadialNowScaleValue < 0.01 Then
                                    UG_Curve.RadialNowScaleValue = 0.01
                                End If
                            End If
                        End If
                    End If
                End If

                ' CharWidth keeps the font-based width. The hidden character and fill space widths
                ' below change only the advance, not this stored value.
                FinalTxt(HH).CharWidth = ThisCharWidth

                ' Pair spacing: when both codes are within ThePairOfCharBoundary and the font is
                ' not equal-width, CombStrValue for (previous, this) is scaled by CharHeight /
                ' font height and added before placement, and optionally also by the horizontal
                ' scale. Only colours 0 and 1 take it.
                If FinalTxt(HH).LastChar <> "" And FinalTxt(HH).ThisChar <> "" Then
                    If AscW(FinalTxt(HH).LastChar) >= 0 And AscW(FinalTxt(HH).LastChar) <= ThePairOfCharBoundary And AscW(FinalTxt(HH).ThisChar) >= 0 And AscW(FinalTxt(HH).ThisChar) <= ThePairOfCharBoundary Then
                        If LineColorNum = 0 Then
                            If EqualWidth1 = False Then
                                If TheTextFormatParam(CurrentBox - 1).CharDistanceLinkByFontHorScale = True Then
                                    FillDist += Abs(CharIndividualHorScale(Ascii, LineColorNum, CharUnitWidth)) * CharFacHor(LineColorNum) * CharHeight(LineColorNum) * CombStrValue(AscW(FinalTxt(HH).LastChar), AscW(FinalTxt(HH).ThisChar)) / FontLibUnitHeight
                                Else
                                    FillDist += CharHeight(LineColorNum) * CombStrValue(AscW(FinalTxt(HH).LastChar), AscW(FinalTxt(HH).ThisChar)) / FontLibUnitHeight
                                End If
                            End If
                        End If
                        If LineColorNum = 1 Then
                            If EqualWidth2 = False Then
                                If TheTextFormatParam(CurrentBox - 1).CharDistanceLinkByFontHorScale = True Then
                                    FillDist += Abs(CharIndividualHorScale(Ascii, LineColorNum, CharUnitWidth)) * CharFacHor(LineColorNum) * CharHeight(LineColorNum) * CombStrValue(AscW(FinalTxt(HH).LastChar), AscW(FinalTxt(HH).ThisChar)) / FontLibUnitHeight
                                Else
                                    FillDist += CharHeight(LineColorNum) * CombStrValue(AscW(FinalTxt(HH).LastChar), AscW(FinalTxt(HH).ThisChar)) / FontLibUnitHeight
                                End If
                            End If
                        End If
                    End If
                End If


                ' Hidden characters take their width from DistHideChar as tenths of CharHeight.
                ' Example: CharWidth 5 with CharHeight 10 gives 5. With CharDistType 1 this is
                ' turned into arc length without checking DrawTextToArc.
                If Ascii >= 0 And Ascii <= TheWindowsCharUpBoundary Then
                    If DistHideChar(Ascii).HideCharID = True Then
                        ThisCharWidth = CharHeight(LineColorNum) * DistHideChar(Ascii).CharWidth / 10.0R
                        If TheTextFormatParam(CurrentBox - 1).CharDistType = 1 Then
                            ThisCharWidth = 2 * RotateRadius * Asin(0.5 * ThisCharWidth / RotateRadius)
                        End If
                    End If
                End If

                ' In fill pass 2 a space grows by the line's stored extra space width, which
                ' spreads the line to the full width.
                If Ascii = 32 Then
                    If TheTextFormatParam(CurrentBox - 1).FillAllWidth = True And (ComputFillTimes = 2) Then
                        ThisCharWidth = TheFillStruct(TheFillStructNum).SpaceCharWidth + SpaceCharWidth
                    End If
                End If

                If TheTextFormatParam(CurrentBox - 1).FillAllWidth = True And ComputFillTimes = 2 Then
                    FillDist += TheFillStruct(TheFillStructNum).CharDist
                End If
                ' X is the character centre. Example: with CharDist 1 and widths 6 then 4 from
                ' zero, the centres are 3 and 9, and the line's right edge is 11.
                FinalTxt(HH).cPt_X = FillDist + ThisCharWidth / 2.0R
                FinalTxt(HH).TotalCharWidthInCurrentLine = AdditionalLineLeftLength + ThisCharWidth / 2.0R

                LineMaxWidth = FillDist + ThisCharWidth

                ' Hidden characters advance by their width only, with no CharDist gap after them.
                If CharIsInput = False Then
                    FillDist = FillDist + ThisCharWidth + CharDist(LineColorNum)
                Else
                    FillDist += ThisCharWidth
                End If
                AdditionalLineLeftLength = AdditionalLineLeftLength + ThisCharWidth

            End If
            ' The first and last character widths of each line feed FillComput. At a break the
            ' last width is the previous entry's; the final character of the text supplies its
            ' own.
            If FirstMinusLastChar = True Then '每行的第一个文字宽度
                ThisFirstCharWidth = FinalTxt(HH).CharWidth
                FirstMinusLastChar = False
            End If
            If Ascii = RoundRemain Then  '每行的最后一个文字宽度
                ThisLastCharWidth = FinalTxt(HH - 1).CharWidth
            ElseIf HH >= FinalIndex Then
                ThisLastCharWidth = FinalTxt(HH).CharWidth
            End If

            ' Fill pass 1 counts the printable characters and spaces of each line; break
            ' characters and carriage returns are not counted.
            If TheTextFormatParam(CurrentBox - 1).FillAllWidth = True And ComputFillTimes = 1 Then
                ThisLineCharNum += 1

                If Ascii = 32 Then
                    ThisLineSpaceNum += 1
                End If
                If Ascii = RoundRemain Or Ascii = 13 Then
                    ThisLineCharNum -= 1
                End If

                ' At each line end FillComput turns the line's right edge and counts into a gap
                ' and extra space width, which are stored in the next TheFillStruct slot. The
                ' character count is passed minus one.
                If Ascii = RoundRemain Or HH >= FinalIndex Then
                    FillComput(CharDistTemp, CharSpaceWidthTemp, LineMaxWidth, ThisLineCharNum - 1, ThisLineSpaceNum, ThisFirstCharWidth, ThisLastCharWidth)
                    TheFillStructNum += 1
                    If TheFillStructNum > FillStructNumMaxIndex Then
                        FillStructNumMaxIndex = FillStructNumMaxIndex + 2501
                        ReDim Preserve TheFillStruct(FillStructNumMaxIndex)
                    End If
                    TheFillStruct(TheFillStructNum).CharDist = CharDistTemp
                    TheFillStruct(TheFillStructNum).SpaceCharWidth = CharSpaceWidthTemp
                    ThisLineCharNum = 0
                    ThisLineSpaceNum = 0
                    FirstMinusLastChar = True
                End If
            End If

        Next

        ' The last line has no break character, so its right edge and the widest line are recorded
        ' here.
        Pnt_Array_X(LineNumIndex) = LineMaxWidth
        If LineMaxWidth > LineLength Then
            LineLength = LineMaxWidth
        End If

        ' Fill pass 1 ends once every line has been measured, with TheFillStruct trimmed to the
        ' lines used; no positions are final until pass 2.
        If TheTextFormatParam(CurrentBox - 1).FillAllWidth = True And ComputFillTimes = 1 Then
            ReDim Preserve TheFillStruct(TheFillStructNum)
            Return
        End If

        Dim BakLinelength As Double = LineLength

        If AlignAngle = False And TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
            Dim LineLngT2 As Double
            Dim LineLngT As Double
            LineLngT2 = 0.5 * (LineNumIndex + 1) - 1
            BakLinelength = Pnt_Array_X(1) * RotateRadius / (RotateRadius + LineLngT2 * (CharHeight(0) + LineDist))
            LineLength = BakLinelength

            For i = 1 To LineNumIndex
                LineLngT2 = 0.5 * (LineNumIndex + 1) - i
                LineLngT = Pnt_Array_X(i) * RotateRadius / (RotateRadius + LineLngT2 * (CharHeight(0) + LineDist))
                If BakLinelength < LineLngT Then
                    BakLinelength = LineLngT
                End If
            Next
            LineLength = BakLinelength
        End If


        ' The block's width and height are stored per box, where later boxes and the region
        ' outline read them. Box 1 also fixes the block offset that later boxes rescale.
        Select Case CurrentBox
            Case 1
                PartWidth1 = LineLength
                PartHigth1 = PartLength1
                BackLineLength = LineLength  '14-07-02 23时48分增加内容，此变量用来进行区域定位轮廓线的对齐方式
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth1
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_1
                ' The block offset is set only while box 1 is being laid out: half its width for
                ' AlignMth 1, minus half for 3, and zero otherwise.
                Select Case AlignMth
                    Case 0  '自动
                        Block_Offset_AddValue_Temp = 0.0R
                    Case 1
                        Block_Offset_AddValue_Temp = 0.5 * PartWidth1
                    Case 2
                        Block_Offset_AddValue_Temp = 0.0R
                    Case 3
                        Block_Offset_AddValue_Temp = -0.5 * PartWidth1
                End Select
                Try
                    ' The sizes are written to the part expressions L1 and H1. Any failure is
                    ' caught and ignored, so the layout still completes when the expressions
                    ' cannot be edited.
                    gate.ufSess.Modl.EditExp("L1=" & LineLength.ToString)
                    gate.ufSess.Modl.EditExp("H1=" & PartLength1.ToString)
                Catch ex As Exception
                End Try
            Case 2
                PartWidth2 = BakLinelength
                PartHigth2 = PartLength1
                BackLineLength = BakLinelength  '14-07-02 23时48分增加内容，此变量用来进行区域定位轮廓线的对齐方式
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth2
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_2
                ' The box 1 offset is rescaled from Radius_1 to the current radius. Example: an
                ' offset of 20 with RotateRadius 150 and Radius_1 100 gives 30.
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L2=" & LineLength.ToString)
                    gate.ufSess.Modl.EditExp("H2=" & PartLength1.ToString)
                Catch ex As Exception
                End Try
            Case 3
                PartWidth3 = BakLinelength
                PartHigth3 = PartLength1
                BackLineLength = BakLinelength  '14-07-02 23时48分增加内容，此变量用来进行区域定位轮廓线的对齐方式
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth3
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_3
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L3=" & LineLength.ToString)
                    gate.ufSess.Modl.EditExp("H3=" & PartLength1.ToString)
                Catch ex As Exception
                End Try
            Case 4
                PartWidth4 = BakLinelength
                PartHigth4 = PartLength1
                BackLineLength = BakLinelength  '14-07-02 23时48分增加内容，此变量用来进行区域定位轮廓线的对齐方式
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth4
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_4
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L4=" & LineLength.ToString)
                    gate.ufSess.Modl.EditExp("H4=" & PartLength1.ToString)
                Catch ex As Exception
                End Try
            Case 5
                PartWidth5 = BakLinelength
                PartHigth5 = PartLength1
                BackLineLength = BakLinelength  '14-07-02 23时48分增加内容，此变量用来进行区域定位轮廓线的对齐方式
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth5
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_5
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L5=" & LineLength.ToString)
                    gate.ufSess.Modl.EditExp("H5=" & PartLength1.ToString)
                Catch ex As Exception
                End Try
            Case 6
                PartWidth6 = BakLinelength
                PartHigth6 = PartLength1
                BackLineLength = BakLinelength  '14-07-02 23时48分增加内容，此变量用来进行区域定位轮廓线的对齐方式
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth6
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_6
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L6=" & LineLength.ToString)
                    gate.ufSess.Modl.EditExp("H6=" & PartLength1.ToString)
                Catch ex As Exception
                End Try
            Case 7
                PartWidth7 = BakLinelength
                PartHigth7 = PartLength1
                BackLineLength = BakLinelength  '14-07-02 23时48分增加内容，此变量用来进行区域定位轮廓线的对齐方式
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth7
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_7
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L7=" & LineLength.ToString)
                    gate.ufSess.Modl.EditExp("H7=" & PartLength1.ToString)
                Catch ex As Exception
                End Try
            Case 8
                PartWidth8 = BakLinelength
                PartHigth8 = PartLength1
                BackLineLength = BakLinelength  '14-07-02 23时48分增加内容，此变量用来进行区域定位轮廓线的对齐方式
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth8
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_8
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L8=" & LineLength.ToString)
                    gate.ufSess.Modl.EditExp("H8=" & PartLength1.ToString)
                Catch ex As Exception
                End Try
            Case 9
                PartWidth9 = BakLinelength
                PartHigth9 = PartLength1
                BackLineLength = BakLinelength  '14-07-02 23时48分增加内容，此变量用来进行区域定位轮廓线的对齐方式
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth9
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_9
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L9=" & LineLength.ToString)
                    gate.ufSess.Modl.EditExp("H9=" & PartLength1.ToString)
                Catch ex As Exception
                End Try
            Case 10
                PartWidth10 = BakLinelength
                PartHigth10 = PartLength1
                BackLineLength = BakLinelength  '14-07-02 23时48分增加内容，此变量用来进行区域定位轮廓线的对齐方式
                TheTextFormatParam(CurrentBox - 1).PartHight = PartHigth10
                TheTextFormatParam(CurrentBox - 1).PartRadius = Radius_10
                Block_Offset_AddValue = Block_Offset_AddValue_Temp * RotateRadius / Radius_1
                Try
                    gate.ufSess.Modl.EditExp("L10=" & LineLength.ToString)
                    gate.ufSess.Modl.EditExp("H10=" & PartLength1.ToString)
                Catch ex As Exception
                End Try
        End Select

        ' Stacking: box 2's centre sits PartDistance plus half of each box's height below box 1.
        ' Example: heights 20 and 10 with a gap of 5 give 5 + 10 + 5 = 20. Each box's lower half is
        ' added after it is positioned. DefaultModel 4 leaves box 2 out of this.
        If CurrentBox = 2 And gate.DefaultModel <> 4 Then
            TheCurrentTopPos = (PartDistance + PartHigth1 / 2.0R + PartLength1 / 2.0R)
        End If

        If CurrentBox = 3 Or CurrentBox = 4 Or CurrentBox = 5 Or CurrentBox = 6 Or CurrentBox = 7 Or CurrentBox = 8 Or CurrentBox = 9 Or CurrentBox = RoundRemain Then
            TheCurrentTopPos = TheCurrentTopPos + PartDistance + PartLength1 / 2.0R
        End If

        FinnalEndLineIndex = 1
        MaxCharDistAddValueForAlignAndFill = 0.0R
        MaxLineMinimumDistance = 0.0R
        ThisCharWid = 0.0R

        ' Bottom and top placement move RotateRadius out or in by half a character height.
        ' RotateRadius is shared state, and nothing in this method restores it.
        If TheTextFormatParam(CurrentBox - 1).CharDistLocate = 2 Then  '底部
            RotateRadius = RotateRadius + 0.5 * CharHeight(LineColorNum)
        End If

        If TheTextFormatParam(CurrentBox - 1).CharDistLocate = 4 Then   '顶部
            RotateRadius = RotateRadius - 0.5 * CharHeight(LineColorNum)
        End If

        ' The per-line normal scale caches start at -1, which the loop below reads as not yet
        ' computed, so each line's scale is computed once.
        If DrawTextReallyNow = True Then
            If DrawOnlyUsePartProfile = False Then
                If TheTextFormatParam(CurrentBox - 1).UseAutoNormalAngle = True Then
                    ReDim TheCurrentNormalscale(LineNumIndex)
                    ReDim TheLineCenNormalScale(LineNumIndex)
                    ReDim TheAccurateNormalscale(LineNumIndex)
                    ReDim TheAccurateCenNormalScale(LineNumIndex)
                    For JJ As Integer = 0 To LineNumIndex
                        TheCurrentNormalscale(JJ) = -1.0R
                        TheLineCenNormalScale(JJ) = -1.0R
                        TheAccurateCenNormalScale(JJ) = -1.0R
                        TheAccurateNormalscale(JJ).UpScale = -1.0R
                        TheAccurateNormalscale(JJ).LowScale = -1.0R
                    Next
                End If
            End If
        End If


        ' Final pass: centres each line, applies alignment, block stacking and arc or straight
        ' mapping, then turns each character's planar position into its real coordinates.
        For Ct = 1 To FinalIndex
            '------下句增加于2013年09月12日20时06分------
            LineColorNum = FinalTxt(Ct).NumColor
            ' Only colours 0 and 1 have font tables, so any other colour is measured as colour 0.
            If LineColorNum <> 0 And LineColorNum <> 1 Then LineColorNum = 0
            ' Only CharDistLocate 0, 6 and 7 use the arc depth ThisCharWid, so the other modes
            ' skip computing it.
            If TheTextFormatParam(CurrentBox - 1).CharDistLocate <> 0 And TheTextFormatParam(CurrentBox - 1).CharDistLocate <> 6 And TheTextFormatParam(CurrentBox - 1).CharDistLocate <> 7 Then GoTo Line19790517
            '------上句增加于2013年09月12日20时06分------
            '----下三句复位------
            If LineColorNum = 0 Then
                FmtIndex = MyChar0(FinalTxt(Ct).Ascii).UnitWith
            End If
            If LineColorNum = 1 Then
                FmtIndex = MyChar1(FinalTxt(Ct).Ascii).UnitWith
            End If
            ThisCharWidth2 = Abs(CharIndividualHorScale(FinalTxt(Ct).Ascii, LineColorNum, FmtIndex)) * CharFacHor(LineColorNum) * (CharHeight(LineColorNum) * FmtIndex / FontLibUnitHeight)

            ' ThisCharWid is the sagitta, the depth of an arc of radius R below a chord of the
            ' character's width. Example: R 100 and width 20 give 100 − √9900 ≈ 0.501. A negative
            ' result is clamped to zero.
            ThisCharWid = RotateRadius - Sqrt((RotateRadius - 0.5 * ThisCharWidth2) * (RotateRadius + 0.5 * ThisCharWidth2))
            If ThisCharWid < 0 Then
                ThisCharWid = 0.0R
            End If
            '-----2019-3-18-17时58分----
            If OptIdcate(2) = True Or OptIdcate(3) = True Then
                ThisCharWid = 0.0R
            End If

Line19790517:
            If FinalTxt(Ct).Ascii <> 13 Then    '//回车符不计算
                ' At a line end under OptIdcate(2), the whole line from the last break to here
                ' moves back by half (AlignMth 2) or all (AlignMth 3) of the shift left by the
                ' line's last character.
                If (FinalTxt(Ct).Ascii = RoundRemain) Then   '//如果整行完毕
                    If AlignAngle = False And TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
                        If OptIdcate(2) = True Then
                            For K = FinnalEndLineIndex To Ct    '平行  
                                If AlignMth = 2 Then  '中间对齐
                                    FinalTxt(K).cPt_X = FinalTxt(K).cPt_X - 0.5 * CharDistAddValueForAlignAndFill
                                End If
                                If AlignMth = 3 Then  '两边对齐
                                    FinalTxt(K).cPt_X = FinalTxt(K).cPt_X - CharDistAddValueForAlignAndFill
                                End If
                            Next
                            FinnalEndLineIndex = Ct
                        End If
                    End If

                Else
                    ' Subtracting half of LineLength centres the widest line on X = 0. Adding half
                    ' the block height centres the block vertically on Y = 0.
                    FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X - LineLength / 2.0R '//得到文字X圆平面坐标 (旋转前的)
                    If FontAlignHorMth = 3 Then
                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + PartLength1 / 2.0R '//得到文字Y圆平面坐标 (旋转前的)
                    End If
                    If FontAlignHorMth = 1 Then
                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + PartLength1 / 2.0R '//得到文字Y圆平面坐标 (旋转前的)
                    End If
                    If FontAlignHorMth = 2 Then
                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + PartLength1 / 2.0R '//得到文字Y圆平面坐标 (旋转前的)
                    End If

                    ' With AllLineOverlap every character sits on Y = 0, so all lines overlap.
                    If TheTextFormatParam(CurrentBox - 1).AllLineOverlap = True Then
                        FinalTxt(Ct).cPt_Y = 0.0R
                    End If

                    ' X is arc length at RotateRadius, so a line at R + Y with straight width w
                    ' spans w·R/(R + Y) there. Example: R 100, Y -20 and x 40 give 50. The
                    ' branches below apply that factor with each alignment.
                    If AlignAngle = False And TheTextFormatParam(CurrentBox - 1).FillAllWidth = False And DrawTextToArc = True Then
                        If OptIdcate(2) = True And AlignMth <> 4 And AlignMth <> 5 And AlignMth <> 6 Then
                            ' The shift grows with the width already placed on the line and with
                            ' its distance Y from the radius. The character with the largest
                            ' width-to-radius ratio sets the maximum used after the loop.
                            CharDistAddValueForAlignAndFill = FinalTxt(Ct).TotalCharWidthInCurrentLine * FinalTxt(Ct).cPt_Y / RotateRadius
                            MinimumDistance = FinalTxt(Ct).TotalCharWidthInCurrentLine / (RotateRadius + FinalTxt(Ct).cPt_Y)
                            If Ct = 0 Then
                                MaxCharDistAddValueForAlignAndFill = CharDistAddValueForAlignAndFill
                                MaxLineMinimumDistance = MinimumDistance
                            Else
                                If MaxLineMinimumDistance < MinimumDistance Then
                                    MaxCharDistAddValueForAlignAndFill = CharDistAddValueForAlignAndFill
                                    MaxLineMinimumDistance = MinimumDistance
                                End If
                            End If
                            '其中math.abs(1.0r - R / (r + (-dcpty))) 是大于 0 的一个数值 dcpty是负数，R>abs(dcpty)
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + CharDistAddValueForAlignAndFill
                        End If
                        If AlignMth = 2 Then  '中间对齐
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y))
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + ((LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y)) / 2.0R)
                        End If
                        If AlignMth = 1 Then  '居左对齐
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + LineLength / 2.0R
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y))
                        End If
                        If AlignMth = 3 Then  '//右对齐
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X - LineLength / 2.0R
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y))
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + ((LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y)))
                        End If
                        ' The three steps net to (x + L/2)·s − L/2. The line's start stays at −L/2
                        ' and its far end stretches by s; for example L 100 and s 1.25 put x 50 at
                        ' 75.
                        If AlignMth = 0 Then  '充填
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + LineLength / 2.0R
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y))
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X - (LineLength * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y)) / 2.0R) - ((LineLength * (1.0R - (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y)))) / 2.0R)
                        End If
                    Else  '每行都对齐，左对齐，右对齐
                        ' Straight layout for a line of width w inside LineLength L: centre gives
                        ' [−w/2, w/2], left gives [0, w], and right gives [−w, 0]. Example: L 100
                        ' and w 60 put the line's first centre (x 30) at 0 for centre alignment.
                        If AlignMth = 2 Then  '中间对齐
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + ((LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)) / 2.0R)
                        End If
                        If AlignMth = 1 Then  '居左对齐
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + LineLength / 2.0R
                        End If
                        If AlignMth = 3 Then  '右对齐
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X - LineLength / 2.0R
                            FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + ((LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)))
                        End If
                    End If
                    ' Every box after the first is offset as a block. BlockAlignType 1 and 2 pull
                    ' it back by half or all of its width, on top of BlockOffsetDst in the
                    ' direction BlockAlignDir.
                    If CurrentBox <> 1 Then
                        If TheTextFormatParam(CurrentBox - 1).BlockAlignType = 1 Then '左对齐
                            Block_Offset_AddValue_Local = TheTextFormatParam(CurrentBox - 1).BlockAlignDir * BlockOffsetDst - 0.5 * BackLineLength
                        ElseIf TheTextFormatParam(CurrentBox - 1).BlockAlignType = 2 Then '右对齐
                            Block_Offset_AddValue_Local = TheTextFormatParam(CurrentBox - 1).BlockAlignDir * BlockOffsetDst - BackLineLength
                        Else
                            Block_Offset_AddValue_Local = TheTextFormatParam(CurrentBox - 1).BlockAlignDir * BlockOffsetDst
                        End If

                        If DrawTextToArc = False Then
                            If DrawTextToLine = True Then
                                ' With relative radius, Y is placed by ComputLineTextRadLocation
                                ' against the referenced box's height. For boxes other than the
                                ' first it is then moved by the radius difference from box 1 and
                                ' by DelatRadius.
                                If TheTextFormatParam(CurrentBox - 1).UseRelativeRadius = True Then

                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 0 Then
                                        ComputLineTextRadLocation(FinalTxt(Ct).cPt_Y, PartHigth1, PartLength1)
                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 1 Then
                                        ComputLineTextRadLocation(FinalTxt(Ct).cPt_Y, PartHigth2, PartLength1)
                                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + Radius_2 - Radius_1
                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 2 Then
                                        ComputLineTextRadLocation(FinalTxt(Ct).cPt_Y, PartHigth3, PartLength1)
                                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + Radius_3 - Radius_1
                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 3 Then
                                        ComputLineTextRadLocation(FinalTxt(Ct).cPt_Y, PartHigth4, PartLength1)
                                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + Radius_4 - Radius_1
                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 4 Then
                                        ComputLineTextRadLocation(FinalTxt(Ct).cPt_Y, PartHigth5, PartLength1)
                                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + Radius_5 - Radius_1
                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 5 Then
                                        ComputLineTextRadLocation(FinalTxt(Ct).cPt_Y, PartHigth6, PartLength1)
                                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + Radius_6 - Radius_1
                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 6 Then
                                        ComputLineTextRadLocation(FinalTxt(Ct).cPt_Y, PartHigth7, PartLength1)
                                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + Radius_7 - Radius_1
                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 7 Then
                                        ComputLineTextRadLocation(FinalTxt(Ct).cPt_Y, PartHigth8, PartLength1)
                                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + Radius_8 - Radius_1
                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 8 Then
                                        ComputLineTextRadLocation(FinalTxt(Ct).cPt_Y, PartHigth9, PartLength1)
                                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + Radius_9 - Radius_1
                                    End If
                                    If TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = 9 Then
                                        ComputLineTextRadLocation(FinalTxt(Ct).cPt_Y, PartHigth10, PartLength1)
                                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + Radius_10 - Radius_1
                                    End If
                                    FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + TheTextFormatParam(CurrentBox - 1).DelatRadius
                                End If
                            Else
                                ' Not on a line or relative radius: the box is placed below the
                                ' earlier boxes by the running stack height.
                                FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y - TheCurrentTopPos
                            End If


                            ' From a centred line [−L/2, L/2]: method 4 starts the line at
                            ' −PartWidth1/2, method 5 at 0, and method 6 at +PartWidth1/2, before
                            ' the block offset is added.
                            If AlignMth = 4 Then
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Block_Offset_AddValue_Local + (LineLength - PartWidth1) / 2.0R
                            End If
                            If AlignMth = 5 Then  '//中间 方式外部偏置
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Block_Offset_AddValue_Local + LineLength / 2.0R
                            End If
                            If AlignMth = 6 Then  '//右对齐 方式外部偏置
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Block_Offset_AddValue_Local + PartWidth1 + (LineLength - PartWidth1) / 2.0R
                            End If
                        Else
                            Dim DEF_Radius As Double
                            ' DEF_Radius is box 1's text radius expression, with 235 used when the
                            ' expression gives no value.
                            DEF_Radius = GetValueFromExpression(TheTextFormatParam(0).TextRadius, 235.0R)
                            If AlignMth = 4 Then
                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 0 Then   '文本排列对齐-充填
                                    If AlignAngle = False And TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + LineLength / 2.0R
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y))
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X - LineLength / 2.0R
                                    End If
                                End If
                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 1 Then   '文本排列对齐-居中
                                    If AlignAngle = False And TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y))
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + ((LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y)) / 2.0R)
                                    Else
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + ((LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)) / 2.0R)
                                    End If
                                End If
                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 2 Then   '文本排列对齐-左对齐
                                    If AlignAngle = False And TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X - LineLength / 2.0R
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y))
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + ((LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y)))
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + LineLength / 2.0R
                                    Else
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)
                                    End If
                                End If

                                ' The radius term scales box 1's half width by RotateRadius /
                                ' DEF_Radius, so the line's start sits at
                                ' −(PartWidth1/2)·R/DEF_Radius. Example: width 100, R 200 and DEF
                                ' 250 give −40.
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Block_Offset_AddValue_Local _
                                                                        + (LineLength - PartWidth1) / 2.0R _
                                                                        + 0.5 * PartWidth1 * (DEF_Radius - RotateRadius) / DEF_Radius
                            End If
                            If AlignMth = 5 Then
                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 0 Then   '文本排列对齐-充填
                                    If AlignAngle = False And TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + LineLength / 2.0R
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y))
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X - LineLength / 2.0R
                                    End If
                                End If
                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 1 Then   '文本排列对齐-居中
                                    If AlignAngle = False And TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y))
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + ((LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y)) / 2.0R)
                                    Else
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + ((LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)) / 2.0R)
                                    End If
                                End If
                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 2 Then   '文本排列对齐-左对齐
                                    If AlignAngle = False And TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X - LineLength / 2.0R
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y))
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + ((LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y)))
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + LineLength / 2.0R
                                    Else
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)
                                    End If
                                End If
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Block_Offset_AddValue_Local + LineLength / 2.0R
                            End If

                            If AlignMth = 6 Then
                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 0 Then   '文本排列对齐-充填
                                    If AlignAngle = False And TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + LineLength / 2.0R
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y))
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X - LineLength / 2.0R
                                    End If
                                End If
                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 1 Then   '文本排列对齐-居中
                                    If AlignAngle = False And TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y))
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + ((LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y)) / 2.0R)
                                    Else
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + ((LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)) / 2.0R)
                                    End If
                                End If
                                If TheTextFormatParam(CurrentBox - 1).BlockAlignSelfType = 2 Then   '文本排列对齐-左对齐
                                    If AlignAngle = False And TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X - LineLength / 2.0R
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y))
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + ((LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)) * (RotateRadius / (RotateRadius + FinalTxt(Ct).cPt_Y)))
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + LineLength / 2.0R
                                    Else
                                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + LineLength - Pnt_Array_X(FinalTxt(Ct).LineNum)
                                    End If
                                End If
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Block_Offset_AddValue_Local _
                                                                        + PartWidth1 + (LineLength - PartWidth1) / 2.0R _
                                                                        - 0.5 * PartWidth1 * (DEF_Radius - RotateRadius) / DEF_Radius
                            End If
                        End If
                        ' For AlignMth 0 to 3, each later box is moved along the arc by its angle
                        ' to box 1 times RotateRadius; box 10 is matched through RoundRemain.
                        If AlignMth <= 3 Then
                            If CurrentBox = 2 Then
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Angle2ToOne * RotateRadius
                            End If
                            If CurrentBox = 3 Then
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Angle3ToOne * RotateRadius
                            End If
                            If CurrentBox = 4 Then
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Angle4ToOne * RotateRadius
                            End If
                            If CurrentBox = 5 Then
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Angle5ToOne * RotateRadius
                            End If
                            If CurrentBox = 6 Then
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Angle6ToOne * RotateRadius
                            End If
                            If CurrentBox = 7 Then
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Angle7ToOne * RotateRadius
                            End If
                            If CurrentBox = 8 Then
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Angle8ToOne * RotateRadius
                            End If
                            If CurrentBox = 9 Then
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Angle9ToOne * RotateRadius
                            End If
                            If CurrentBox = RoundRemain Then
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Angle10ToOne * RotateRadius
                            End If
                        End If
                        ' Block-aligned modes take the box 1 offset: the rescaled value on an arc,
                        ' and the unscaled value otherwise.
                        If DrawTextToArc = True Then
                            If AlignMth = 4 Or AlignMth = 5 Or AlignMth = 6 Then
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Block_Offset_AddValue
                            End If
                        Else
                            If AlignMth = 4 Or AlignMth = 5 Or AlignMth = 6 Then
                                FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + Block_Offset_AddValue_Temp
                            End If
                        End If
                    End If

                    ' The location angle is converted to arc length at RotateRadius so that it
                    ' adds directly to X.
                    If DrawTextToArc = True Then
                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X + (PI / 2.0R - LocationRotPhase - LocationAngle) * RotateRadius
                    End If
                    ' Vertical placement against the radius: 0 sits below by half a height plus
                    ' the arc depth, 1 and 2 sit below by half a height, 4 and 5 above, 6 above
                    ' minus the depth, and 7 only minus the depth. Other values add nothing, and
                    ' CharHeight(0) is used whatever the colour.
                    Select Case TheTextFormatParam(CurrentBox - 1).CharDistLocate
                        Case 0
                            FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y - 0.5 * CharHeight(0) - ThisCharWid
                        Case 1, 2
                            FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y - 0.5 * CharHeight(0)
                        Case 4, 5
                            FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + 0.5 * CharHeight(0)
                        Case 6
                            FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y + 0.5 * CharHeight(0) - ThisCharWid
                        Case 7
                            FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y - ThisCharWid
                    End Select
                    ' Line-level normal scales multiply Y and are computed from the first
                    ' character of each line, then reused. The upper and lower scales below are
                    ' only computed and stored here.
                    If DrawTextReallyNow = True Then
                        If DrawOnlyUsePartProfile = False Then
                            If TheTextFormatParam(CurrentBox - 1).UseAutoNormalAngle = True Then
                                If TheTextFormatParam(CurrentBox - 1).UseAutoLineNormalAngle = True Then
                                    If TheTextFormatParam(CurrentBox - 1).UseAutoAccurateNormalAngle = True Then
                                        If TheAccurateCenNormalScale(FinalTxt(Ct).LineNum) < 0.0R Then
                                            GetAutoAccurateNormalScale(RotateRadius, FinalTxt(Ct).cPt_Y, TheAccurateCenNormalScale(FinalTxt(Ct).LineNum))
                                        End If
                                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y * TheAccurateCenNormalScale(FinalTxt(Ct).LineNum)
                                    Else
                                        If TheLineCenNormalScale(FinalTxt(Ct).LineNum) < 0.0R Then
                                            GetAuto2NormalScale(RotateRadius + 0.5 * FinalTxt(Ct).cPt_Y, CharHeight(LineColorNum), TheLineCenNormalScale(FinalTxt(Ct).LineNum))
                                        End If
                                        FinalTxt(Ct).cPt_Y = FinalTxt(Ct).cPt_Y * TheLineCenNormalScale(FinalTxt(Ct).LineNum)
                                    End If
                                End If
                                If TheTextFormatParam(CurrentBox - 1).UseAutoAccurateNormalAngle = True Then
                                    If TheAccurateNormalscale(FinalTxt(Ct).LineNum).UpScale < 0.0R Then
                                        GetAutoAccurateNormalScale(RotateRadius + FinalTxt(Ct).cPt_Y, 0.5 * CharHeight(LineColorNum), TheAccurateNormalscale(FinalTxt(Ct).LineNum).UpScale)
                                        GetAutoAccurateNormalScale(RotateRadius + FinalTxt(Ct).cPt_Y, -0.5 * CharHeight(LineColorNum), TheAccurateNormalscale(FinalTxt(Ct).LineNum).LowScale)
                                    End If
                                Else
                                    If TheCurrentNormalscale(FinalTxt(Ct).LineNum) < 0.0R Then
                                        GetAuto2NormalScale(RotateRadius + FinalTxt(Ct).cPt_Y, CharHeight(LineColorNum), TheCurrentNormalscale(FinalTxt(Ct).LineNum))
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Point_Rotate takes the planar position and RotateRadius and fills
                    ' real_cPtX/Y/Z. Break characters and carriage returns never reach this call.
                    Point_Rotate(FinalTxt(Ct).cPt_X, FinalTxt(Ct).cPt_Y, FinalTxt(Ct).cPt_Z, RotateRadius, FinalTxt(Ct).real_cPtX, FinalTxt(Ct).real_cPtY, FinalTxt(Ct).real_cPtZ)
                End If
            End If
        Next


        ' The line after the last break was not shifted inside the loop, so its shift is applied
        ' here and its real coordinates are computed again.
        If AlignAngle = False And TheTextFormatParam(CurrentBox - 1).FillAllWidth = False Then
            If OptIdcate(2) = True Then
                For Ct = FinnalEndLineIndex To FinalIndex
                    If AlignMth = 2 Then  '中间对齐
                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X - 0.5 * CharDistAddValueForAlignAndFill
                    End If
                    If AlignMth = 3 Then  '两边对齐
                        FinalTxt(Ct).cPt_X = FinalTxt(Ct).cPt_X - CharDistAddValueForAlignAndFill
                    End If
                    Point_Rotate(FinalTxt(Ct).cPt_X, FinalTxt(Ct).cPt_Y, FinalTxt(Ct).cPt_Z, RotateRadius, FinalTxt(Ct).real_cPtX, FinalTxt(Ct).real_cPtY, FinalTxt(Ct).real_cPtZ)
                Next
                ' AlignMth 0 moves every character back by half the largest shift, so the widening
                ' is shared by both ends.
                If AlignMth = 0 Then
                    For HH = 1 To FinalIndex

                        FinalTxt(HH).cPt_X = FinalTxt(HH).cPt_X - 0.5 * MaxCharDistAddValueForAlignAndFill
                        Point_Rotate(FinalTxt(HH).cPt_X, FinalTxt(HH).cPt_Y, FinalTxt(HH).cPt_Z, RotateRadius, FinalTxt(HH).real_cPtX, FinalTxt(HH).real_cPtY, FinalTxt(HH).real_cPtZ)
                    Next
                End If

                ' The box width grows by the largest shift so that later boxes and outlines see
                ' the widened block.
                Select Case CurrentBox
                    Case 1
                        PartWidth1 = PartWidth1 + MaxCharDistAddValueForAlignAndFill
                    Case 2
                        PartWidth2 = PartWidth2 + MaxCharDistAddValueForAlignAndFill
                    Case 3
                        PartWidth3 = PartWidth3 + MaxCharDistAddValueForAlignAndFill
                    Case 4
                        PartWidth4 = PartWidth4 + MaxCharDistAddValueForAlignAndFill
                    Case 5
                        PartWidth5 = PartWidth5 + MaxCharDistAddValueForAlignAndFill
                    Case 6
                        PartWidth6 = PartWidth6 + MaxCharDistAddValueForAlignAndFill
                    Case 7
                        PartWidth7 = PartWidth7 + MaxCharDistAddValueForAlignAndFill
                    Case 8
                        PartWidth8 = PartWidth8 + MaxCharDistAddValueForAlignAndFill
                    Case 9
                        PartWidth9 = PartWidth9 + MaxCharDistAddValueForAlignAndFill
                    Case 10
                        PartWidth10 = PartWidth10 + MaxCharDistAddValueForAlignAndFill
                End Select
            End If
        End If

        ' This adds the box's lower half, completing the centre-to-centre stacking begun before
        ' positioning.
        If (CurrentBox = 2 And gate.DefaultModel <> 4) Or CurrentBox >= 3 Then
            TheCurrentTopPos = (TheCurrentTopPos + PartLength1 / 2.0R)
        End If
' EndFlag is reached normally and by the jump taken when SerialNumberBeenPassed is False; after it
' nothing more is done.
EndFlag:


    End Sub

End Module
