' Feeds the glyph records of one text panel to the point, line, arc and spline output helpers and,
' when OutToDef is True, also writes a DEF text description of them. DrawToGrip first checks the
' DrawTextReallyNow flag and the single-panel gate. It then uses the module-level CurrentBox to
' pick one of ten identical loops over FinalTxt(1) to FinalTxt(FinalIndex). Each loop skips
' line-break and hidden records and decides whether the current glyph ends a run: a following line
' break, a color change when NXCAMSetup.DivByFontColor is set, only spaces left, or the end of the
' text. It then writes the glyph's DEF header lines, calls WriteDefPrev and WriteDefLib1 or
' WriteDefLib2, and sends the glyph through AddLineWidthParam, PointToGrip, LineToGrip,
' ArcOutToUGNX and SplineToGrip into one of the panel's two MyCharPart targets, chosen by
' NumColor. Finally it closes the glyph with an End_Of_Char or End_Of_Line marker.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports System.Text

Partial Module Comput

    ''' <summary>
    ''' 把要画的图形弄到表格里，等待处理
    ''' 此程序是给第二种画文字模式准备的
    ''' </summary>
    ''' <param name="ThisCurrentBox">这个是给单个面板专用的参数，表示当前需要操作哪个面板</param>
    Public Sub DrawToGrip(ThisCurrentBox As Integer)
        '本来这个函数不需要参数的，但是为了在处理单个面板的时候不重复输出到同一处
        'ThisCurrentBox 变量编号从0开始，与一般的不一样
        '当不需要处理的单个面板的时候，它寒素然是1到9之间的一个数字
        '但是当它只为0的时候，说明我们调用这个函数是为了处理九宫格全部面板
        Dim TheCharIndex, TheAsciiNumber As Integer
        '用于查询处理到哪一步骤的游标，以及ASCII码的保存地点
        Dim IsEndLine As Boolean = False '是否到了要换行的地步了
        ' ThisColor is a local with no initializer, so it starts at 0 on every call. Only
        ' non-space glyphs overwrite it, so until the first such glyph is seen, the color
        ' comparison in the run-break test compares against 0.
        Dim ThisColor As Integer '文字颜色，只有 1 和 -1 两种情况
        '用于保存单步文字颜色的临时变量
        'ThisColor 的作用：如果遇到不一样颜色的单个文字，就直接给那个文字定义为不一样的图层，方便后期对NX的操作
        If DrawTextReallyNow = False Then Exit Sub
        '为了快速响应处理"立即停止"事件
        If gate.StartOnlyDrawCurrentBox = True Then
            ' The parameter matters only when gate.StartOnlyDrawCurrentBox is True; in that mode
            ' the call does nothing unless ThisCurrentBox equals gate.TheStartPartIndex. Otherwise
            ' the argument is ignored. Which panel loop runs below is decided by the module-level
            ' CurrentBox, not by ThisCurrentBox.
            If ThisCurrentBox <> gate.TheStartPartIndex Then
                ' This early return comes before the Try, so for a panel that was not asked for,
                ' no cursor is moved, no DEF text is appended and no geometry helper is called.
                Exit Sub
            End If
        End If

        ' The ten blocks are separate If statements keyed on CurrentBox. If CurrentBox matches
        ' none of 1 to 9 or RoundRemain, the call produces nothing, and an empty text (FinalIndex
        ' below 1) also skips every loop. Any exception from indexing FinalTxt or from a helper is
        ' caught at the end and shown in a message box. Whatever was produced before the failure
        ' is kept.
        Try
            ' A is the look-ahead cursor. After the scan it holds the index of the next record
            ' that is neither a space nor hidden, or FinalIndex when no such record follows.
            Dim A As Integer '向后查找下一个可见字符的游标
            '首先根据输入的变量确定处理哪个面板内容
            If CurrentBox = 1 Then
                '开始第一个面板的读取
                For TheCharIndex = 1 To FinalIndex '实际使用下标从1开始，那个0号元素是个残留，不可用
                    ' The stop request is checked once per record, so it takes effect between
                    ' glyphs. Both statements after Then belong to the single-line If: only when
                    ' ProgressIsRun is False is the main form re-enabled before leaving. This is
                    ' the only path in the sub that sets gate.TheMainForm.Enabled.
                    If ProgressIsRun = False Then gate.TheMainForm.Enabled = True : Exit Sub '终止处理指令，这一句不要删，否则无法停止自动处理
                    ' TheCurrentChar and CurrentIndex are module-level. They are refreshed before
                    ' any helper runs for this record; this sub never reads TheCurrentChar again
                    ' itself.
                    TheCurrentChar = FinalTxt(TheCharIndex).ThisChar
                    ' When gate.ModelBlock is 1, the stored character is replaced by
                    ' GetCombinCharFromOne's result. Only TheCurrentChar changes; the Ascii code
                    ' that drives every skip and break decision below still comes straight from
                    ' FinalTxt.
                    If gate.ModelBlock = 1 Then TheCurrentChar = GetCombinCharFromOne(TheCurrentChar)
                    '如果点亮了模态指令，就执行跟随转换
                    CurrentIndex = TheCharIndex '更新一下全局游标
                    ' Every skip, break and DEF-marker decision keys on this Ascii code, so the
                    ' ModelBlock conversion never changes which records are skipped or where runs
                    ' end.
                    TheAsciiNumber = FinalTxt(TheCharIndex).Ascii '以上所有是公用变量，包括文字的ASCII码和它所在的位置，存储在这里
                    ' Records whose Ascii is 13 or equals RoundRemain act as line-break markers
                    ' and produce neither DEF text nor geometry. They are skipped before ThisColor
                    ' is touched, so they never take part in color tracking. They still count for
                    ' the next record's break test, because that test looks at
                    ' FinalTxt(TheCharIndex + 1).
                    If TheAsciiNumber = 13 Or TheAsciiNumber = RoundRemain Then Continue For
                    '如果是手动输入的换行符就会跳过
                    '这个时候还需要判断，如果是 #10 遇到 #13 都是不可以输出的
                    '有些是不能打印出来的文字，在解码中已经转换为标记了，而转换方法就是在索引中取个负数
                    '这时候它的原始索引就会加上负号存储在 FinalTxt.NumColor 中，我们利用这个保证状态是可以输出的
                    If FinalTxt(TheCharIndex).NumColor = HideCharNumColorForCAM Then Continue For
                    '测试是否为不可输出的文字，附带一个前提条件，不可输出的文字的 NumColor 值为一个负数，以下简称HideNumber
                    '判断是否到了要换行的地步了，需要考虑到不同颜色要断开到不同的字符串
                    '测试过程要考虑三种情况：结尾，下一个是不可视字符，下一个是空格接不可视字符，第一个是不可视字符
                    '还有第二个前提，空格和HideChar 必须一起用才能跳出下面的判断循环，否则不判断
                    '必须是同一颜色的才能接连一起成为同一个字符串
                    If TheCharIndex < FinalIndex Then
                        '如果不是最后一个字符，就需要判断下一个是不是空格和HideChar连在一起，或者下一个就是这个
                        If FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13 Then : IsEndLine = True
                        Else : IsEndLine = False
                        End If
                        '上面这句能够检测到是不是标准的换行符了，以下继续判断是不是连接字符串，同时带有颜色判断
                    Else
                        '如果是最后一个字符，就直接跳出，最后一个字符之后不会有连接字符
                        IsEndLine = True
                    End If
                    ' Hidden records were already skipped by this point, so the second condition
                    ' is always true here. In effect, ThisColor follows every non-space glyph, and
                    ' a space keeps the color of the last non-space glyph before it. Example: 'A'
                    ' with NumColor 1 followed by a space leaves ThisColor at 1 while the space is
                    ' processed.
                    If (TheAsciiNumber <> 32) And (FinalTxt(TheCharIndex).NumColor <> HideCharNumColorForCAM) Then : ThisColor = FinalTxt(TheCharIndex).NumColor '如果遇到非空格的HideChar就不再截断颜色变化，整个矢量转变成空移动也没有太大影响
                    End If
                    ' The look-ahead starts at the current glyph. For the last record the loop
                    ' below does not run, and A stays equal to TheCharIndex.
                    A = TheCharIndex
                    ' The scan moves forward over spaces and hidden records. Example: FinalIndex 5
                    ' with records A, B, space, space, C. Starting from index 2, it passes 3 and 4
                    ' and stops at 5, so A = 5.
                    Do While A < FinalIndex
                        ' A is incremented before the test, so the current glyph is never its own
                        ' look-ahead target. The guard A < FinalIndex keeps A at most FinalIndex,
                        ' which keeps FinalTxt(A) within the filled range.
                        A = A + 1
                        ' The scan stops at the first record that is neither a space nor hidden.
                        ' Line-break records count as stopping points, which is what lets the
                        ' later break test on FinalTxt(A) see a line break that follows a few
                        ' spaces.
                        If (FinalTxt(A).Ascii <> 32) And (FinalTxt(A).NumColor <> HideCharNumColorForCAM) Then Exit Do
                    Loop
                    ' All look-ahead tests apply only to non-final records, and each can only
                    ' switch IsEndLine on, so a run ends if any one condition holds. Example:
                    ' records A, B, space, space, C, where A and B have NumColor 1 and C has -1.
                    ' At index 2, ThisColor is 1 and FinalTxt(5).NumColor is -1. With
                    ' NXCAMSetup.DivByFontColor True, B closes its run; with it False, only line
                    ' breaks, trailing spaces and the end split runs.
                    If TheCharIndex < FinalIndex Then
                        '非最后一个字符，如果碰到不同颜色就要切段
                        If FinalTxt(A).NumColor <> ThisColor Then : If NXCAMSetup.DivByFontColor = True Then IsEndLine = True
                        End If
                        '空格后为换行符或者 #13 的，需要提前使之变成是连接字符,请注意下面两个都不改变跳转到下一个的状态
                        If (FinalTxt(A).Ascii = RoundRemain Or FinalTxt(A).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' This repeats the next-record line-break test made before the scan. Since
                        ' it only sets IsEndLine to True, it cannot undo any earlier decision.
                        If (FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' This handles trailing spaces: the scan ran out at FinalIndex and that
                        ' record is a space, so nothing printable follows. Example: FinalIndex 4
                        ' with A, B, space, space. From index 2 the scan ends at A = 4 with Ascii
                        ' 32, so B gets End_Of_Line.
                        If ((A >= FinalIndex) And (FinalTxt(A).Ascii = 32)) Then : IsEndLine = True
                        End If
                    End If
                    ' The last record always closes its run, the same outcome as the Else branch
                    ' taken when TheCharIndex equals FinalIndex.
                    If TheCharIndex >= FinalIndex Then : IsEndLine = True
                    End If

                    ' Per glyph, DefStringBuilder receives its content in a fixed order: header
                    ' lines, whatever WriteDefPrev adds, then whatever WriteDefLib1 or
                    ' WriteDefLib2 adds, then one end marker.
                    If OutToDef = True Then
                        '第1面板处理的几何体，统一编号
                        If TheAsciiNumber <> 32 Then
                            ' Spaces get no ProgName line and, further down, no end marker. A
                            ' space therefore contributes only CharWidth and CharCenter lines,
                            ' which sit directly ahead of the next glyph's ProgName line.
                            DefStringBuilder.Append("ProgName=" & FinalTxt(TheCharIndex).NcProgName & vbLf)
                        End If
                        ' Each line ends with vbLf only, and values are written with plain
                        ' ToString, so this code imposes no fixed number format.
                        DefStringBuilder.Append("CharWidth=" & FinalTxt(TheCharIndex).CharWidth.ToString & vbLf)
                        ' The center is written as three values separated by slashes. Without arc
                        ' layout, X and Y come from cPt_X and cPt_Y; Z comes from real_cPtZ in
                        ' both branches.
                        If DrawTextToArc = False Then
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).cPt_X.ToString & "/" & FinalTxt(TheCharIndex).cPt_Y.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        Else
                            ' With DrawTextToArc True, all three coordinates come from the
                            ' real_cPt fields.
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).real_cPtX.ToString & "/" & FinalTxt(TheCharIndex).real_cPtY.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        End If
                        ' WriteDefPrev is called after the ProgName, CharWidth and CharCenter
                        ' lines and before the WriteDefLib call. Anything it appends therefore
                        ' lands between the glyph's header and its library data.
                        WriteDefPrev()
                    End If
                    'DrawTextToArc = True 这个时候才能处理圆角矩形，否则黑圆角王者无法正常生成
                    If FinalTxt(TheCharIndex).NumColor = 1 Then
                        ' NumColor 1 selects the panel's second target: WriteDefLib2,
                        ' MyCharPart1_2 and a last argument of 1 on every helper call. Any other
                        ' NumColor takes the Else branch with the _1 target and 0. The split is
                        ' two-way, not one target per color value.
                        If OutToDef = True Then : WriteDefLib2(TheAsciiNumber)
                        End If
                        ' The third argument is the panel's zero-based number, 0 for this first
                        ' panel, and the fourth is the same 0/1 color flag. AddLineWidthParam runs
                        ' for every non-skipped record, spaces included, before the four geometry
                        ' helpers.
                        AddLineWidthParam(MyCharPart1_2, TheAsciiNumber, 0, 1)
                        ' PointToGrip, LineToGrip, ArcOutToUGNX and SplineToGrip all receive the
                        ' same target, Ascii code, glyph index and color flag, always in that
                        ' order: points, lines, arcs, splines.
                        PointToGrip(MyCharPart1_2, TheAsciiNumber, TheCharIndex, 1)
                        LineToGrip(MyCharPart1_2, TheAsciiNumber, TheCharIndex, 1)
                        ArcOutToUGNX(MyCharPart1_2, TheAsciiNumber, TheCharIndex, 1)
                        SplineToGrip(MyCharPart1_2, TheAsciiNumber, TheCharIndex, 1)
                    Else
                        ' Every NumColor other than 1 reaches this branch, so MyCharPart1_1 and
                        ' WriteDefLib1 collect all remaining visible glyphs of the first panel.
                        If OutToDef = True Then : WriteDefLib1(TheAsciiNumber)
                        End If
                        ' The panel number is still 0 here; only the last argument drops to 0 to
                        ' match the _1 target.
                        AddLineWidthParam(MyCharPart1_1, TheAsciiNumber, 0, 0)
                        PointToGrip(MyCharPart1_1, TheAsciiNumber, TheCharIndex, 0)
                        LineToGrip(MyCharPart1_1, TheAsciiNumber, TheCharIndex, 0)
                        ArcOutToUGNX(MyCharPart1_1, TheAsciiNumber, TheCharIndex, 0)
                        SplineToGrip(MyCharPart1_1, TheAsciiNumber, TheCharIndex, 0)
                    End If
                    ' The marker is written after the helper calls, so it closes this glyph's DEF
                    ' lines, including anything WriteDefLib1 or WriteDefLib2 appended.
                    If OutToDef = True Then
                        If IsEndLine = False Then
                            ' A space never writes a marker, so the IsEndLine computed at a space
                            ' is discarded. The marker of the last non-space glyph before it is
                            ' what closes the run, which is why the trailing-space look-ahead
                            ' exists.
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Char" & vbLf)
                        Else
                            ' End_Of_Line means at least one of these held: a line break next or
                            ' after spaces, a color change with DivByFontColor on, only spaces
                            ' remaining, or the last record.
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Line" & vbLf)
                        End If
                    End If
                Next
            End If
            '结束第一个面板的读取；上面的代码块不允许增加任何其他无关代码
            If CurrentBox = 2 Then
                '开始第二个面板的读取
                For TheCharIndex = 1 To FinalIndex '实际使用下标从1开始，那个0号元素是个残留，不可用
                    ' Every panel loop repeats this stop check. Dropping it from any one block
                    ' would leave that panel unable to stop mid-text, and the main form would stay
                    ' disabled.
                    If ProgressIsRun = False Then gate.TheMainForm.Enabled = True : Exit Sub '终止处理指令，这一句不要删，否则无法停止自动处理
                    ' As in the first panel, TheCurrentChar is only stored for the helpers. The
                    ' ModelBlock conversion does not alter the Ascii value read two statements
                    ' later.
                    TheCurrentChar = FinalTxt(TheCharIndex).ThisChar
                    If gate.ModelBlock = 1 Then TheCurrentChar = GetCombinCharFromOne(TheCurrentChar)
                    '如果点亮了模态指令，就执行跟随转换
                    CurrentIndex = TheCharIndex '更新一下全局游标
                    ' With CurrentBox 2, the same FinalTxt array and FinalIndex are read as for
                    ' any other panel. The panel only changes the MyCharPart targets and the panel
                    ' number passed to AddLineWidthParam.
                    TheAsciiNumber = FinalTxt(TheCharIndex).Ascii '以上所有是公用变量，包括文字的ASCII码和它所在的位置，存储在这里
                    ' A 13 record is skipped here, yet it still ends the run of the glyph before
                    ' it through the next-record test.
                    If TheAsciiNumber = 13 Or TheAsciiNumber = RoundRemain Then Continue For
                    '如果是手动输入的换行符就会跳过
                    '这个时候还需要判断，如果是 #10 遇到 #13 都是不可以输出的
                    '有些是不能打印出来的文字，在解码中已经转换为标记了，而转换方法就是在索引中取个负数
                    '这时候它的原始索引就会加上负号存储在 FinalTxt.NumColor 中，我们利用这个保证状态是可以输出的
                    If FinalTxt(TheCharIndex).NumColor = HideCharNumColorForCAM Then Continue For
                    '测试是否为不可输出的文字，附带一个前提条件，不可输出的文字的 NumColor 值为一个负数，以下简称HideNumber
                    '判断是否到了要换行的地步了，需要考虑到不同颜色要断开到不同的字符串
                    '测试过程要考虑三种情况：结尾，下一个是不可视字符，下一个是空格接不可视字符，第一个是不可视字符
                    '还有第二个前提，空格和HideChar 必须一起用才能跳出下面的判断循环，否则不判断
                    '必须是同一颜色的才能接连一起成为同一个字符串
                    If TheCharIndex < FinalIndex Then
                        '如果不是最后一个字符，就需要判断下一个是不是空格和HideChar连在一起，或者下一个就是这个
                        If FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13 Then : IsEndLine = True
                        Else : IsEndLine = False
                        End If
                        '上面这句能够检测到是不是标准的换行符了，以下继续判断是不是连接字符串，同时带有颜色判断
                    Else
                        '如果是最后一个字符，就直接跳出，最后一个字符之后不会有连接字符
                        IsEndLine = True
                    End If
                    ' Example for this panel: X (NumColor 1), space, Y (NumColor 1). At the space,
                    ' ThisColor stays 1, the scan lands on Y, and the colors match. No color split
                    ' occurs even with DivByFontColor on; only an End_Of_Char follows X.
                    If (TheAsciiNumber <> 32) And (FinalTxt(TheCharIndex).NumColor <> HideCharNumColorForCAM) Then : ThisColor = FinalTxt(TheCharIndex).NumColor '如果遇到非空格的HideChar就不再截断颜色变化，整个矢量转变成空移动也没有太大影响
                    End If
                    A = TheCharIndex
                    ' A hidden record between glyphs is passed over like a space. With 'A',
                    ' hidden, 'B', the scan from index 1 skips index 2 and stops at 3, so the
                    ' colors of A and B are compared directly.
                    Do While A < FinalIndex
                        A = A + 1
                        If (FinalTxt(A).Ascii <> 32) And (FinalTxt(A).NumColor <> HideCharNumColorForCAM) Then Exit Do
                    Loop
                    If TheCharIndex < FinalIndex Then
                        '非最后一个字符，如果碰到不同颜色就要切段
                        If FinalTxt(A).NumColor <> ThisColor Then : If NXCAMSetup.DivByFontColor = True Then IsEndLine = True
                        End If
                        '空格后为换行符或者 #13 的，需要提前使之变成是连接字符,请注意下面两个都不改变跳转到下一个的状态
                        If (FinalTxt(A).Ascii = RoundRemain Or FinalTxt(A).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' This test only looks one record ahead. A break that follows spaces is
                        ' caught by the FinalTxt(A) test just before it.
                        If (FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' If the scan ends on the last record and that record is hidden rather
                        ' than a space, this test does not fire. Only the color and line-break
                        ' tests on FinalTxt(A) can then end the run.
                        If ((A >= FinalIndex) And (FinalTxt(A).Ascii = 32)) Then : IsEndLine = True
                        End If
                    End If
                    If TheCharIndex >= FinalIndex Then : IsEndLine = True
                    End If

                    ' The DEF header sequence is the same as for panel 1; nothing in the text
                    ' identifies the panel except what the later library writers add.
                    If OutToDef = True Then
                        '第2面板处理的几何体，统一编号
                        If TheAsciiNumber <> 32 Then
                            DefStringBuilder.Append("ProgName=" & FinalTxt(TheCharIndex).NcProgName & vbLf)
                        End If
                        DefStringBuilder.Append("CharWidth=" & FinalTxt(TheCharIndex).CharWidth.ToString & vbLf)
                        If DrawTextToArc = False Then
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).cPt_X.ToString & "/" & FinalTxt(TheCharIndex).cPt_Y.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        Else
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).real_cPtX.ToString & "/" & FinalTxt(TheCharIndex).real_cPtY.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        End If
                        ' WriteDefPrev again sits between the header lines and WriteDefLib1 or
                        ' WriteDefLib2, so moving it would change the layout of every glyph entry.
                        WriteDefPrev()
                    End If
                    'DrawTextToArc = True 这个时候才能处理圆角矩形，否则黑圆角王者无法正常生成
                    If FinalTxt(TheCharIndex).NumColor = 1 Then
                        If OutToDef = True Then : WriteDefLib2(TheAsciiNumber)
                        End If
                        ' For the second panel, AddLineWidthParam receives panel number 1, which
                        ' is CurrentBox minus one. MyCharPart2_2 collects the glyphs whose
                        ' NumColor is exactly 1.
                        AddLineWidthParam(MyCharPart2_2, TheAsciiNumber, 1, 1)
                        PointToGrip(MyCharPart2_2, TheAsciiNumber, TheCharIndex, 1)
                        LineToGrip(MyCharPart2_2, TheAsciiNumber, TheCharIndex, 1)
                        ArcOutToUGNX(MyCharPart2_2, TheAsciiNumber, TheCharIndex, 1)
                        SplineToGrip(MyCharPart2_2, TheAsciiNumber, TheCharIndex, 1)
                    Else
                        If OutToDef = True Then : WriteDefLib1(TheAsciiNumber)
                        End If
                        ' MyCharPart2_1 with flag 0 takes every other visible glyph of this panel;
                        ' the panel number stays 1 in both branches.
                        AddLineWidthParam(MyCharPart2_1, TheAsciiNumber, 1, 0)
                        PointToGrip(MyCharPart2_1, TheAsciiNumber, TheCharIndex, 0)
                        LineToGrip(MyCharPart2_1, TheAsciiNumber, TheCharIndex, 0)
                        ArcOutToUGNX(MyCharPart2_1, TheAsciiNumber, TheCharIndex, 0)
                        SplineToGrip(MyCharPart2_1, TheAsciiNumber, TheCharIndex, 0)
                    End If
                    If OutToDef = True Then
                        ' Marker choice mirrors panel 1: End_Of_Char inside a run, End_Of_Line at
                        ' its end, and nothing for spaces.
                        If IsEndLine = False Then
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Char" & vbLf)
                        Else
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Line" & vbLf)
                        End If
                    End If
                Next
            End If
            '结束第二个面板的读取；上面的代码块不允许增加任何其他无关代码
            If CurrentBox = 3 Then
                '开始第三个面板的读取
                For TheCharIndex = 1 To FinalIndex '实际使用下标从1开始，那个0号元素是个残留，不可用
                    ' The third panel loop starts with the same cancel check. A stop leaves the
                    ' DEF text ending on the last complete glyph's marker, or on a space's header
                    ' lines if the last record handled was a space.
                    If ProgressIsRun = False Then gate.TheMainForm.Enabled = True : Exit Sub '终止处理指令，这一句不要删，否则无法停止自动处理
                    TheCurrentChar = FinalTxt(TheCharIndex).ThisChar
                    If gate.ModelBlock = 1 Then TheCurrentChar = GetCombinCharFromOne(TheCurrentChar)
                    '如果点亮了模态指令，就执行跟随转换
                    CurrentIndex = TheCharIndex '更新一下全局游标
                    TheAsciiNumber = FinalTxt(TheCharIndex).Ascii '以上所有是公用变量，包括文字的ASCII码和它所在的位置，存储在这里
                    ' Records equal to RoundRemain are skipped in every panel, including the
                    ' tenth, which is itself selected by CurrentBox equaling RoundRemain.
                    If TheAsciiNumber = 13 Or TheAsciiNumber = RoundRemain Then Continue For
                    '如果是手动输入的换行符就会跳过
                    '这个时候还需要判断，如果是 #10 遇到 #13 都是不可以输出的
                    '有些是不能打印出来的文字，在解码中已经转换为标记了，而转换方法就是在索引中取个负数
                    '这时候它的原始索引就会加上负号存储在 FinalTxt.NumColor 中，我们利用这个保证状态是可以输出的
                    If FinalTxt(TheCharIndex).NumColor = HideCharNumColorForCAM Then Continue For
                    '测试是否为不可输出的文字，附带一个前提条件，不可输出的文字的 NumColor 值为一个负数，以下简称HideNumber
                    '判断是否到了要换行的地步了，需要考虑到不同颜色要断开到不同的字符串
                    '测试过程要考虑三种情况：结尾，下一个是不可视字符，下一个是空格接不可视字符，第一个是不可视字符
                    '还有第二个前提，空格和HideChar 必须一起用才能跳出下面的判断循环，否则不判断
                    '必须是同一颜色的才能接连一起成为同一个字符串
                    If TheCharIndex < FinalIndex Then
                        '如果不是最后一个字符，就需要判断下一个是不是空格和HideChar连在一起，或者下一个就是这个
                        If FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13 Then : IsEndLine = True
                        Else : IsEndLine = False
                        End If
                        '上面这句能够检测到是不是标准的换行符了，以下继续判断是不是连接字符串，同时带有颜色判断
                    Else
                        '如果是最后一个字符，就直接跳出，最后一个字符之后不会有连接字符
                        IsEndLine = True
                    End If
                    ' ThisColor is shared by all iterations of this loop. A color change only
                    ' becomes visible at the first non-space glyph of the new color, through the
                    ' look-ahead from the glyph before it.
                    If (TheAsciiNumber <> 32) And (FinalTxt(TheCharIndex).NumColor <> HideCharNumColorForCAM) Then : ThisColor = FinalTxt(TheCharIndex).NumColor '如果遇到非空格的HideChar就不再截断颜色变化，整个矢量转变成空移动也没有太大影响
                    End If
                    A = TheCharIndex
                    ' For the last record, the loop guard fails at once. A stays at TheCharIndex,
                    ' and the look-ahead tests are skipped by the TheCharIndex < FinalIndex
                    ' condition that follows.
                    Do While A < FinalIndex
                        A = A + 1
                        If (FinalTxt(A).Ascii <> 32) And (FinalTxt(A).NumColor <> HideCharNumColorForCAM) Then Exit Do
                    Loop
                    If TheCharIndex < FinalIndex Then
                        '非最后一个字符，如果碰到不同颜色就要切段
                        If FinalTxt(A).NumColor <> ThisColor Then : If NXCAMSetup.DivByFontColor = True Then IsEndLine = True
                        End If
                        '空格后为换行符或者 #13 的，需要提前使之变成是连接字符,请注意下面两个都不改变跳转到下一个的状态
                        If (FinalTxt(A).Ascii = RoundRemain Or FinalTxt(A).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' IsEndLine set here stays set; later tests in this block only add
                        ' reasons.
                        If (FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' Example: FinalIndex 6 with P, Q, space, space, space, space. From index
                        ' 2 the scan stops at A = 6, a space, so Q ends its line.
                        If ((A >= FinalIndex) And (FinalTxt(A).Ascii = 32)) Then : IsEndLine = True
                        End If
                    End If
                    If TheCharIndex >= FinalIndex Then : IsEndLine = True
                    End If

                    ' DEF header for the third panel; the CharCenter source again depends only on
                    ' DrawTextToArc.
                    If OutToDef = True Then
                        '第3面板处理的几何体，统一编号
                        If TheAsciiNumber <> 32 Then
                            DefStringBuilder.Append("ProgName=" & FinalTxt(TheCharIndex).NcProgName & vbLf)
                        End If
                        DefStringBuilder.Append("CharWidth=" & FinalTxt(TheCharIndex).CharWidth.ToString & vbLf)
                        If DrawTextToArc = False Then
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).cPt_X.ToString & "/" & FinalTxt(TheCharIndex).cPt_Y.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        Else
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).real_cPtX.ToString & "/" & FinalTxt(TheCharIndex).real_cPtY.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        End If
                        ' WriteDefPrev is called once per non-skipped record, spaces included.
                        WriteDefPrev()
                    End If
                    'DrawTextToArc = True 这个时候才能处理圆角矩形，否则黑圆角王者无法正常生成
                    If FinalTxt(TheCharIndex).NumColor = 1 Then
                        If OutToDef = True Then : WriteDefLib2(TheAsciiNumber)
                        End If
                        ' Panel number 2 goes to AddLineWidthParam for the third panel.
                        ' MyCharPart3_2 receives NumColor 1 glyphs with flag 1 on all five calls.
                        AddLineWidthParam(MyCharPart3_2, TheAsciiNumber, 2, 1)
                        PointToGrip(MyCharPart3_2, TheAsciiNumber, TheCharIndex, 1)
                        LineToGrip(MyCharPart3_2, TheAsciiNumber, TheCharIndex, 1)
                        ArcOutToUGNX(MyCharPart3_2, TheAsciiNumber, TheCharIndex, 1)
                        SplineToGrip(MyCharPart3_2, TheAsciiNumber, TheCharIndex, 1)
                    Else
                        If OutToDef = True Then : WriteDefLib1(TheAsciiNumber)
                        End If
                        ' MyCharPart3_1 and flag 0 serve all other colors of the third panel.
                        AddLineWidthParam(MyCharPart3_1, TheAsciiNumber, 2, 0)
                        PointToGrip(MyCharPart3_1, TheAsciiNumber, TheCharIndex, 0)
                        LineToGrip(MyCharPart3_1, TheAsciiNumber, TheCharIndex, 0)
                        ArcOutToUGNX(MyCharPart3_1, TheAsciiNumber, TheCharIndex, 0)
                        SplineToGrip(MyCharPart3_1, TheAsciiNumber, TheCharIndex, 0)
                    End If
                    ' Because markers follow the helper calls, an exception inside a helper leaves
                    ' that glyph without a marker before the Catch reports it.
                    If OutToDef = True Then
                        If IsEndLine = False Then
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Char" & vbLf)
                        Else
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Line" & vbLf)
                        End If
                    End If
                Next
            End If
            '结束第三个面板的读取；上面的代码块不允许增加任何其他无关代码
            If CurrentBox = 4 Then
                '开始第四个面板的读取
                For TheCharIndex = 1 To FinalIndex '实际使用下标从1开始，那个0号元素是个残留，不可用
                    ' Fourth panel loop; the stop check precedes any state change for the record.
                    If ProgressIsRun = False Then gate.TheMainForm.Enabled = True : Exit Sub '终止处理指令，这一句不要删，否则无法停止自动处理
                    TheCurrentChar = FinalTxt(TheCharIndex).ThisChar
                    If gate.ModelBlock = 1 Then TheCurrentChar = GetCombinCharFromOne(TheCurrentChar)
                    '如果点亮了模态指令，就执行跟随转换
                    CurrentIndex = TheCharIndex '更新一下全局游标
                    TheAsciiNumber = FinalTxt(TheCharIndex).Ascii '以上所有是公用变量，包括文字的ASCII码和它所在的位置，存储在这里
                    ' The line-break skip happens before CurrentIndex is read by anything else in
                    ' this sub, but CurrentIndex has already been moved to the skipped record.
                    If TheAsciiNumber = 13 Or TheAsciiNumber = RoundRemain Then Continue For
                    '如果是手动输入的换行符就会跳过
                    '这个时候还需要判断，如果是 #10 遇到 #13 都是不可以输出的
                    '有些是不能打印出来的文字，在解码中已经转换为标记了，而转换方法就是在索引中取个负数
                    '这时候它的原始索引就会加上负号存储在 FinalTxt.NumColor 中，我们利用这个保证状态是可以输出的
                    If FinalTxt(TheCharIndex).NumColor = HideCharNumColorForCAM Then Continue For
                    '测试是否为不可输出的文字，附带一个前提条件，不可输出的文字的 NumColor 值为一个负数，以下简称HideNumber
                    '判断是否到了要换行的地步了，需要考虑到不同颜色要断开到不同的字符串
                    '测试过程要考虑三种情况：结尾，下一个是不可视字符，下一个是空格接不可视字符，第一个是不可视字符
                    '还有第二个前提，空格和HideChar 必须一起用才能跳出下面的判断循环，否则不判断
                    '必须是同一颜色的才能接连一起成为同一个字符串
                    If TheCharIndex < FinalIndex Then
                        '如果不是最后一个字符，就需要判断下一个是不是空格和HideChar连在一起，或者下一个就是这个
                        If FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13 Then : IsEndLine = True
                        Else : IsEndLine = False
                        End If
                        '上面这句能够检测到是不是标准的换行符了，以下继续判断是不是连接字符串，同时带有颜色判断
                    Else
                        '如果是最后一个字符，就直接跳出，最后一个字符之后不会有连接字符
                        IsEndLine = True
                    End If
                    ' Example: glyphs with NumColor 1, 1, then 0. ThisColor is 1 at the second
                    ' glyph, and the look-ahead finds 0, so with DivByFontColor on, the second
                    ' glyph ends the run. The third glyph then goes to the _1 target.
                    If (TheAsciiNumber <> 32) And (FinalTxt(TheCharIndex).NumColor <> HideCharNumColorForCAM) Then : ThisColor = FinalTxt(TheCharIndex).NumColor '如果遇到非空格的HideChar就不再截断颜色变化，整个矢量转变成空移动也没有太大影响
                    End If
                    A = TheCharIndex
                    ' The scan can pass several hidden records and spaces in a row. Its cost grows
                    ' with the length of such gaps, and a long trailing gap is rescanned from
                    ' every glyph before it.
                    Do While A < FinalIndex
                        A = A + 1
                        If (FinalTxt(A).Ascii <> 32) And (FinalTxt(A).NumColor <> HideCharNumColorForCAM) Then Exit Do
                    Loop
                    If TheCharIndex < FinalIndex Then
                        '非最后一个字符，如果碰到不同颜色就要切段
                        If FinalTxt(A).NumColor <> ThisColor Then : If NXCAMSetup.DivByFontColor = True Then IsEndLine = True
                        End If
                        '空格后为换行符或者 #13 的，需要提前使之变成是连接字符,请注意下面两个都不改变跳转到下一个的状态
                        If (FinalTxt(A).Ascii = RoundRemain Or FinalTxt(A).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' Like the other blocks, this duplicates the pre-scan next-record test and
                        ' only confirms IsEndLine as True.
                        If (FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' When the text ends in spaces, the glyph before them and each of those
                        ' spaces compute IsEndLine True. Only the glyph's End_Of_Line is written.
                        If ((A >= FinalIndex) And (FinalTxt(A).Ascii = 32)) Then : IsEndLine = True
                        End If
                    End If
                    If TheCharIndex >= FinalIndex Then : IsEndLine = True
                    End If

                    ' The fourth panel writes the same DEF header fields in the same order.
                    If OutToDef = True Then
                        '第4面板处理的几何体，统一编号
                        If TheAsciiNumber <> 32 Then
                            DefStringBuilder.Append("ProgName=" & FinalTxt(TheCharIndex).NcProgName & vbLf)
                        End If
                        DefStringBuilder.Append("CharWidth=" & FinalTxt(TheCharIndex).CharWidth.ToString & vbLf)
                        If DrawTextToArc = False Then
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).cPt_X.ToString & "/" & FinalTxt(TheCharIndex).cPt_Y.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        Else
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).real_cPtX.ToString & "/" & FinalTxt(TheCharIndex).real_cPtY.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        End If
                        ' WriteDefPrev follows the CharCenter line for both coordinate sources.
                        WriteDefPrev()
                    End If
                    'DrawTextToArc = True 这个时候才能处理圆角矩形，否则黑圆角王者无法正常生成
                    If FinalTxt(TheCharIndex).NumColor = 1 Then
                        If OutToDef = True Then : WriteDefLib2(TheAsciiNumber)
                        End If
                        ' Panel number 3 for the fourth panel; MyCharPart4_2 receives NumColor 1
                        ' glyphs.
                        AddLineWidthParam(MyCharPart4_2, TheAsciiNumber, 3, 1)
                        PointToGrip(MyCharPart4_2, TheAsciiNumber, TheCharIndex, 1)
                        LineToGrip(MyCharPart4_2, TheAsciiNumber, TheCharIndex, 1)
                        ArcOutToUGNX(MyCharPart4_2, TheAsciiNumber, TheCharIndex, 1)
                        SplineToGrip(MyCharPart4_2, TheAsciiNumber, TheCharIndex, 1)
                    Else
                        If OutToDef = True Then : WriteDefLib1(TheAsciiNumber)
                        End If
                        ' All other visible glyphs of the fourth panel go to MyCharPart4_1 with
                        ' flag 0.
                        AddLineWidthParam(MyCharPart4_1, TheAsciiNumber, 3, 0)
                        PointToGrip(MyCharPart4_1, TheAsciiNumber, TheCharIndex, 0)
                        LineToGrip(MyCharPart4_1, TheAsciiNumber, TheCharIndex, 0)
                        ArcOutToUGNX(MyCharPart4_1, TheAsciiNumber, TheCharIndex, 0)
                        SplineToGrip(MyCharPart4_1, TheAsciiNumber, TheCharIndex, 0)
                    End If
                    ' End marker for the fourth panel, following the same space rule.
                    If OutToDef = True Then
                        If IsEndLine = False Then
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Char" & vbLf)
                        Else
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Line" & vbLf)
                        End If
                    End If
                Next
            End If
            '结束第四个面板的读取；上面的代码块不允许增加任何其他无关代码
            If CurrentBox = 5 Then
                '开始第五个面板的读取
                For TheCharIndex = 1 To FinalIndex '实际使用下标从1开始，那个0号元素是个残留，不可用
                    ' Fifth panel loop with the same stop check.
                    If ProgressIsRun = False Then gate.TheMainForm.Enabled = True : Exit Sub '终止处理指令，这一句不要删，否则无法停止自动处理
                    TheCurrentChar = FinalTxt(TheCharIndex).ThisChar
                    If gate.ModelBlock = 1 Then TheCurrentChar = GetCombinCharFromOne(TheCurrentChar)
                    '如果点亮了模态指令，就执行跟随转换
                    CurrentIndex = TheCharIndex '更新一下全局游标
                    TheAsciiNumber = FinalTxt(TheCharIndex).Ascii '以上所有是公用变量，包括文字的ASCII码和它所在的位置，存储在这里
                    ' This skip runs after TheCurrentChar and CurrentIndex are updated, so a
                    ' line-break record still moves both module-level values.
                    If TheAsciiNumber = 13 Or TheAsciiNumber = RoundRemain Then Continue For
                    '如果是手动输入的换行符就会跳过
                    '这个时候还需要判断，如果是 #10 遇到 #13 都是不可以输出的
                    '有些是不能打印出来的文字，在解码中已经转换为标记了，而转换方法就是在索引中取个负数
                    '这时候它的原始索引就会加上负号存储在 FinalTxt.NumColor 中，我们利用这个保证状态是可以输出的
                    If FinalTxt(TheCharIndex).NumColor = HideCharNumColorForCAM Then Continue For
                    '测试是否为不可输出的文字，附带一个前提条件，不可输出的文字的 NumColor 值为一个负数，以下简称HideNumber
                    '判断是否到了要换行的地步了，需要考虑到不同颜色要断开到不同的字符串
                    '测试过程要考虑三种情况：结尾，下一个是不可视字符，下一个是空格接不可视字符，第一个是不可视字符
                    '还有第二个前提，空格和HideChar 必须一起用才能跳出下面的判断循环，否则不判断
                    '必须是同一颜色的才能接连一起成为同一个字符串
                    If TheCharIndex < FinalIndex Then
                        '如果不是最后一个字符，就需要判断下一个是不是空格和HideChar连在一起，或者下一个就是这个
                        If FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13 Then : IsEndLine = True
                        Else : IsEndLine = False
                        End If
                        '上面这句能够检测到是不是标准的换行符了，以下继续判断是不是连接字符串，同时带有颜色判断
                    Else
                        '如果是最后一个字符，就直接跳出，最后一个字符之后不会有连接字符
                        IsEndLine = True
                    End If
                    ' A space never updates ThisColor, so a space carrying a different NumColor
                    ' cannot trigger a color split on its own.
                    If (TheAsciiNumber <> 32) And (FinalTxt(TheCharIndex).NumColor <> HideCharNumColorForCAM) Then : ThisColor = FinalTxt(TheCharIndex).NumColor '如果遇到非空格的HideChar就不再截断颜色变化，整个矢量转变成空移动也没有太大影响
                    End If
                    A = TheCharIndex
                    ' Example: records M, hidden, space, N with FinalIndex 4. The scan from index
                    ' 1 passes 2 and 3 and stops at N, so A = 4 and the run is judged by N.
                    Do While A < FinalIndex
                        A = A + 1
                        If (FinalTxt(A).Ascii <> 32) And (FinalTxt(A).NumColor <> HideCharNumColorForCAM) Then Exit Do
                    Loop
                    If TheCharIndex < FinalIndex Then
                        '非最后一个字符，如果碰到不同颜色就要切段
                        If FinalTxt(A).NumColor <> ThisColor Then : If NXCAMSetup.DivByFontColor = True Then IsEndLine = True
                        End If
                        '空格后为换行符或者 #13 的，需要提前使之变成是连接字符,请注意下面两个都不改变跳转到下一个的状态
                        If (FinalTxt(A).Ascii = RoundRemain Or FinalTxt(A).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' This checks the immediate neighbour only, covering the common case of a
                        ' break directly after a glyph.
                        If (FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' The test requires both A at FinalIndex and that record being a space. A
                        ' text ending in a visible glyph leaves it off and relies on the color and
                        ' line-break checks.
                        If ((A >= FinalIndex) And (FinalTxt(A).Ascii = 32)) Then : IsEndLine = True
                        End If
                    End If
                    If TheCharIndex >= FinalIndex Then : IsEndLine = True
                    End If

                    ' The fifth panel's DEF header is identical to every other panel's.
                    If OutToDef = True Then
                        '第5面板处理的几何体，统一编号
                        If TheAsciiNumber <> 32 Then
                            DefStringBuilder.Append("ProgName=" & FinalTxt(TheCharIndex).NcProgName & vbLf)
                        End If
                        DefStringBuilder.Append("CharWidth=" & FinalTxt(TheCharIndex).CharWidth.ToString & vbLf)
                        If DrawTextToArc = False Then
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).cPt_X.ToString & "/" & FinalTxt(TheCharIndex).cPt_Y.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        Else
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).real_cPtX.ToString & "/" & FinalTxt(TheCharIndex).real_cPtY.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        End If
                        ' The WriteDefPrev placement matches the other panels, between the header
                        ' and the library data.
                        WriteDefPrev()
                    End If
                    'DrawTextToArc = True 这个时候才能处理圆角矩形，否则黑圆角王者无法正常生成
                    If FinalTxt(TheCharIndex).NumColor = 1 Then
                        If OutToDef = True Then : WriteDefLib2(TheAsciiNumber)
                        End If
                        ' Panel number 4 for the fifth panel; MyCharPart5_2 gets NumColor 1
                        ' glyphs.
                        AddLineWidthParam(MyCharPart5_2, TheAsciiNumber, 4, 1)
                        PointToGrip(MyCharPart5_2, TheAsciiNumber, TheCharIndex, 1)
                        LineToGrip(MyCharPart5_2, TheAsciiNumber, TheCharIndex, 1)
                        ArcOutToUGNX(MyCharPart5_2, TheAsciiNumber, TheCharIndex, 1)
                        SplineToGrip(MyCharPart5_2, TheAsciiNumber, TheCharIndex, 1)
                    Else
                        If OutToDef = True Then : WriteDefLib1(TheAsciiNumber)
                        End If
                        ' MyCharPart5_1 with flag 0 takes the rest of the fifth panel's visible
                        ' glyphs.
                        AddLineWidthParam(MyCharPart5_1, TheAsciiNumber, 4, 0)
                        PointToGrip(MyCharPart5_1, TheAsciiNumber, TheCharIndex, 0)
                        LineToGrip(MyCharPart5_1, TheAsciiNumber, TheCharIndex, 0)
                        ArcOutToUGNX(MyCharPart5_1, TheAsciiNumber, TheCharIndex, 0)
                        SplineToGrip(MyCharPart5_1, TheAsciiNumber, TheCharIndex, 0)
                    End If
                    ' Fifth panel markers follow the same End_Of_Char and End_Of_Line rule.
                    If OutToDef = True Then
                        If IsEndLine = False Then
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Char" & vbLf)
                        Else
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Line" & vbLf)
                        End If
                    End If
                Next
            End If
            '结束第五个面板的读取；上面的代码块不允许增加任何其他无关代码
            If CurrentBox = 6 Then
                '开始第六个面板的读取
                For TheCharIndex = 1 To FinalIndex '实际使用下标从1开始，那个0号元素是个残留，不可用
                    ' Sixth panel loop; the cancel check runs before any output for the record.
                    If ProgressIsRun = False Then gate.TheMainForm.Enabled = True : Exit Sub '终止处理指令，这一句不要删，否则无法停止自动处理
                    TheCurrentChar = FinalTxt(TheCharIndex).ThisChar
                    If gate.ModelBlock = 1 Then TheCurrentChar = GetCombinCharFromOne(TheCurrentChar)
                    '如果点亮了模态指令，就执行跟随转换
                    CurrentIndex = TheCharIndex '更新一下全局游标
                    TheAsciiNumber = FinalTxt(TheCharIndex).Ascii '以上所有是公用变量，包括文字的ASCII码和它所在的位置，存储在这里
                    ' The skipped break records never reach AddLineWidthParam, so line breaks add
                    ' no width data.
                    If TheAsciiNumber = 13 Or TheAsciiNumber = RoundRemain Then Continue For
                    '如果是手动输入的换行符就会跳过
                    '这个时候还需要判断，如果是 #10 遇到 #13 都是不可以输出的
                    '有些是不能打印出来的文字，在解码中已经转换为标记了，而转换方法就是在索引中取个负数
                    '这时候它的原始索引就会加上负号存储在 FinalTxt.NumColor 中，我们利用这个保证状态是可以输出的
                    If FinalTxt(TheCharIndex).NumColor = HideCharNumColorForCAM Then Continue For
                    '测试是否为不可输出的文字，附带一个前提条件，不可输出的文字的 NumColor 值为一个负数，以下简称HideNumber
                    '判断是否到了要换行的地步了，需要考虑到不同颜色要断开到不同的字符串
                    '测试过程要考虑三种情况：结尾，下一个是不可视字符，下一个是空格接不可视字符，第一个是不可视字符
                    '还有第二个前提，空格和HideChar 必须一起用才能跳出下面的判断循环，否则不判断
                    '必须是同一颜色的才能接连一起成为同一个字符串
                    If TheCharIndex < FinalIndex Then
                        '如果不是最后一个字符，就需要判断下一个是不是空格和HideChar连在一起，或者下一个就是这个
                        If FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13 Then : IsEndLine = True
                        Else : IsEndLine = False
                        End If
                        '上面这句能够检测到是不是标准的换行符了，以下继续判断是不是连接字符串，同时带有颜色判断
                    Else
                        '如果是最后一个字符，就直接跳出，最后一个字符之后不会有连接字符
                        IsEndLine = True
                    End If
                    ' ThisColor keeps its value across a line-break record. The first glyph of a
                    ' new line is compared against the last color of the previous line only when
                    ' looked ahead from a glyph before it.
                    If (TheAsciiNumber <> 32) And (FinalTxt(TheCharIndex).NumColor <> HideCharNumColorForCAM) Then : ThisColor = FinalTxt(TheCharIndex).NumColor '如果遇到非空格的HideChar就不再截断颜色变化，整个矢量转变成空移动也没有太大影响
                    End If
                    A = TheCharIndex
                    ' With DivByFontColor off, the value found by this scan matters only for line
                    ' breaks and trailing spaces.
                    Do While A < FinalIndex
                        A = A + 1
                        If (FinalTxt(A).Ascii <> 32) And (FinalTxt(A).NumColor <> HideCharNumColorForCAM) Then Exit Do
                    Loop
                    If TheCharIndex < FinalIndex Then
                        '非最后一个字符，如果碰到不同颜色就要切段
                        If FinalTxt(A).NumColor <> ThisColor Then : If NXCAMSetup.DivByFontColor = True Then IsEndLine = True
                        End If
                        '空格后为换行符或者 #13 的，需要提前使之变成是连接字符,请注意下面两个都不改变跳转到下一个的状态
                        If (FinalTxt(A).Ascii = RoundRemain Or FinalTxt(A).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' Same immediate-neighbour break test as in the pre-scan step.
                        If (FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' Trailing-space detection for the sixth panel.
                        If ((A >= FinalIndex) And (FinalTxt(A).Ascii = 32)) Then : IsEndLine = True
                        End If
                    End If
                    If TheCharIndex >= FinalIndex Then : IsEndLine = True
                    End If

                    ' The sixth panel writes its DEF header only when OutToDef is True; geometry
                    ' output below does not depend on OutToDef.
                    If OutToDef = True Then
                        '第6面板处理的几何体，统一编号
                        If TheAsciiNumber <> 32 Then
                            DefStringBuilder.Append("ProgName=" & FinalTxt(TheCharIndex).NcProgName & vbLf)
                        End If
                        DefStringBuilder.Append("CharWidth=" & FinalTxt(TheCharIndex).CharWidth.ToString & vbLf)
                        If DrawTextToArc = False Then
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).cPt_X.ToString & "/" & FinalTxt(TheCharIndex).cPt_Y.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        Else
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).real_cPtX.ToString & "/" & FinalTxt(TheCharIndex).real_cPtY.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        End If
                        ' WriteDefPrev runs for each glyph of the sixth panel after its header.
                        WriteDefPrev()
                    End If
                    'DrawTextToArc = True 这个时候才能处理圆角矩形，否则黑圆角王者无法正常生成
                    If FinalTxt(TheCharIndex).NumColor = 1 Then
                        If OutToDef = True Then : WriteDefLib2(TheAsciiNumber)
                        End If
                        ' Panel number 5 for the sixth panel; MyCharPart6_2 gets NumColor 1
                        ' glyphs.
                        AddLineWidthParam(MyCharPart6_2, TheAsciiNumber, 5, 1)
                        PointToGrip(MyCharPart6_2, TheAsciiNumber, TheCharIndex, 1)
                        LineToGrip(MyCharPart6_2, TheAsciiNumber, TheCharIndex, 1)
                        ArcOutToUGNX(MyCharPart6_2, TheAsciiNumber, TheCharIndex, 1)
                        SplineToGrip(MyCharPart6_2, TheAsciiNumber, TheCharIndex, 1)
                    Else
                        If OutToDef = True Then : WriteDefLib1(TheAsciiNumber)
                        End If
                        ' MyCharPart6_1 with flag 0 takes the other visible glyphs of the sixth
                        ' panel.
                        AddLineWidthParam(MyCharPart6_1, TheAsciiNumber, 5, 0)
                        PointToGrip(MyCharPart6_1, TheAsciiNumber, TheCharIndex, 0)
                        LineToGrip(MyCharPart6_1, TheAsciiNumber, TheCharIndex, 0)
                        ArcOutToUGNX(MyCharPart6_1, TheAsciiNumber, TheCharIndex, 0)
                        SplineToGrip(MyCharPart6_1, TheAsciiNumber, TheCharIndex, 0)
                    End If
                    ' Sixth panel end markers.
                    If OutToDef = True Then
                        If IsEndLine = False Then
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Char" & vbLf)
                        Else
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Line" & vbLf)
                        End If
                    End If
                Next
            End If
            '结束第六个面板的读取；上面的代码块不允许增加任何其他无关代码
            If CurrentBox = 7 Then
                '开始第七个面板的读取
                For TheCharIndex = 1 To FinalIndex '实际使用下标从1开始，那个0号元素是个残留，不可用
                    ' Seventh panel loop with the per-record stop check.
                    If ProgressIsRun = False Then gate.TheMainForm.Enabled = True : Exit Sub '终止处理指令，这一句不要删，否则无法停止自动处理
                    TheCurrentChar = FinalTxt(TheCharIndex).ThisChar
                    If gate.ModelBlock = 1 Then TheCurrentChar = GetCombinCharFromOne(TheCurrentChar)
                    '如果点亮了模态指令，就执行跟随转换
                    CurrentIndex = TheCharIndex '更新一下全局游标
                    TheAsciiNumber = FinalTxt(TheCharIndex).Ascii '以上所有是公用变量，包括文字的ASCII码和它所在的位置，存储在这里
                    ' As in every block, Ascii 13 and RoundRemain records produce no output at
                    ' all.
                    If TheAsciiNumber = 13 Or TheAsciiNumber = RoundRemain Then Continue For
                    '如果是手动输入的换行符就会跳过
                    '这个时候还需要判断，如果是 #10 遇到 #13 都是不可以输出的
                    '有些是不能打印出来的文字，在解码中已经转换为标记了，而转换方法就是在索引中取个负数
                    '这时候它的原始索引就会加上负号存储在 FinalTxt.NumColor 中，我们利用这个保证状态是可以输出的
                    If FinalTxt(TheCharIndex).NumColor = HideCharNumColorForCAM Then Continue For
                    '测试是否为不可输出的文字，附带一个前提条件，不可输出的文字的 NumColor 值为一个负数，以下简称HideNumber
                    '判断是否到了要换行的地步了，需要考虑到不同颜色要断开到不同的字符串
                    '测试过程要考虑三种情况：结尾，下一个是不可视字符，下一个是空格接不可视字符，第一个是不可视字符
                    '还有第二个前提，空格和HideChar 必须一起用才能跳出下面的判断循环，否则不判断
                    '必须是同一颜色的才能接连一起成为同一个字符串
                    If TheCharIndex < FinalIndex Then
                        '如果不是最后一个字符，就需要判断下一个是不是空格和HideChar连在一起，或者下一个就是这个
                        If FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13 Then : IsEndLine = True
                        Else : IsEndLine = False
                        End If
                        '上面这句能够检测到是不是标准的换行符了，以下继续判断是不是连接字符串，同时带有颜色判断
                    Else
                        '如果是最后一个字符，就直接跳出，最后一个字符之后不会有连接字符
                        IsEndLine = True
                    End If
                    ' The color tracked here is compared with the look-ahead record's NumColor,
                    ' not with the next record's. Spaces between glyphs of different colors
                    ' therefore do not hide the change.
                    If (TheAsciiNumber <> 32) And (FinalTxt(TheCharIndex).NumColor <> HideCharNumColorForCAM) Then : ThisColor = FinalTxt(TheCharIndex).NumColor '如果遇到非空格的HideChar就不再截断颜色变化，整个矢量转变成空移动也没有太大影响
                    End If
                    A = TheCharIndex
                    ' The scan ends on the next visible glyph or line-break record, or on
                    ' FinalIndex.
                    Do While A < FinalIndex
                        A = A + 1
                        If (FinalTxt(A).Ascii <> 32) And (FinalTxt(A).NumColor <> HideCharNumColorForCAM) Then Exit Do
                    Loop
                    If TheCharIndex < FinalIndex Then
                        '非最后一个字符，如果碰到不同颜色就要切段
                        If FinalTxt(A).NumColor <> ThisColor Then : If NXCAMSetup.DivByFontColor = True Then IsEndLine = True
                        End If
                        '空格后为换行符或者 #13 的，需要提前使之变成是连接字符,请注意下面两个都不改变跳转到下一个的状态
                        If (FinalTxt(A).Ascii = RoundRemain Or FinalTxt(A).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' Repeat of the immediate line-break test for the seventh panel.
                        If (FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' Trailing-space detection for the seventh panel.
                        If ((A >= FinalIndex) And (FinalTxt(A).Ascii = 32)) Then : IsEndLine = True
                        End If
                    End If
                    If TheCharIndex >= FinalIndex Then : IsEndLine = True
                    End If

                    ' The seventh panel's DEF header follows the same field order.
                    If OutToDef = True Then
                        '第7面板处理的几何体，统一编号
                        If TheAsciiNumber <> 32 Then
                            DefStringBuilder.Append("ProgName=" & FinalTxt(TheCharIndex).NcProgName & vbLf)
                        End If
                        DefStringBuilder.Append("CharWidth=" & FinalTxt(TheCharIndex).CharWidth.ToString & vbLf)
                        If DrawTextToArc = False Then
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).cPt_X.ToString & "/" & FinalTxt(TheCharIndex).cPt_Y.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        Else
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).real_cPtX.ToString & "/" & FinalTxt(TheCharIndex).real_cPtY.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        End If
                        ' WriteDefPrev for the seventh panel, placed between the header and the
                        ' library call.
                        WriteDefPrev()
                    End If
                    'DrawTextToArc = True 这个时候才能处理圆角矩形，否则黑圆角王者无法正常生成
                    If FinalTxt(TheCharIndex).NumColor = 1 Then
                        If OutToDef = True Then : WriteDefLib2(TheAsciiNumber)
                        End If
                        ' Panel number 6 for the seventh panel; MyCharPart7_2 takes NumColor 1
                        ' glyphs.
                        AddLineWidthParam(MyCharPart7_2, TheAsciiNumber, 6, 1)
                        PointToGrip(MyCharPart7_2, TheAsciiNumber, TheCharIndex, 1)
                        LineToGrip(MyCharPart7_2, TheAsciiNumber, TheCharIndex, 1)
                        ArcOutToUGNX(MyCharPart7_2, TheAsciiNumber, TheCharIndex, 1)
                        SplineToGrip(MyCharPart7_2, TheAsciiNumber, TheCharIndex, 1)
                    Else
                        If OutToDef = True Then : WriteDefLib1(TheAsciiNumber)
                        End If
                        ' MyCharPart7_1 with flag 0 takes every other visible glyph of the seventh
                        ' panel.
                        AddLineWidthParam(MyCharPart7_1, TheAsciiNumber, 6, 0)
                        PointToGrip(MyCharPart7_1, TheAsciiNumber, TheCharIndex, 0)
                        LineToGrip(MyCharPart7_1, TheAsciiNumber, TheCharIndex, 0)
                        ArcOutToUGNX(MyCharPart7_1, TheAsciiNumber, TheCharIndex, 0)
                        SplineToGrip(MyCharPart7_1, TheAsciiNumber, TheCharIndex, 0)
                    End If
                    ' Seventh panel end markers.
                    If OutToDef = True Then
                        If IsEndLine = False Then
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Char" & vbLf)
                        Else
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Line" & vbLf)
                        End If
                    End If
                Next
            End If
            '结束第七个面板的读取；上面的代码块不允许增加任何其他无关代码
            If CurrentBox = 8 Then
                '开始第八个面板的读取
                For TheCharIndex = 1 To FinalIndex '实际使用下标从1开始，那个0号元素是个残留，不可用
                    ' Eighth panel loop with the same stop check.
                    If ProgressIsRun = False Then gate.TheMainForm.Enabled = True : Exit Sub '终止处理指令，这一句不要删，否则无法停止自动处理
                    TheCurrentChar = FinalTxt(TheCharIndex).ThisChar
                    If gate.ModelBlock = 1 Then TheCurrentChar = GetCombinCharFromOne(TheCurrentChar)
                    '如果点亮了模态指令，就执行跟随转换
                    CurrentIndex = TheCharIndex '更新一下全局游标
                    TheAsciiNumber = FinalTxt(TheCharIndex).Ascii '以上所有是公用变量，包括文字的ASCII码和它所在的位置，存储在这里
                    ' Break records are skipped in the eighth panel as in the others.
                    If TheAsciiNumber = 13 Or TheAsciiNumber = RoundRemain Then Continue For
                    '如果是手动输入的换行符就会跳过
                    '这个时候还需要判断，如果是 #10 遇到 #13 都是不可以输出的
                    '有些是不能打印出来的文字，在解码中已经转换为标记了，而转换方法就是在索引中取个负数
                    '这时候它的原始索引就会加上负号存储在 FinalTxt.NumColor 中，我们利用这个保证状态是可以输出的
                    If FinalTxt(TheCharIndex).NumColor = HideCharNumColorForCAM Then Continue For
                    '测试是否为不可输出的文字，附带一个前提条件，不可输出的文字的 NumColor 值为一个负数，以下简称HideNumber
                    '判断是否到了要换行的地步了，需要考虑到不同颜色要断开到不同的字符串
                    '测试过程要考虑三种情况：结尾，下一个是不可视字符，下一个是空格接不可视字符，第一个是不可视字符
                    '还有第二个前提，空格和HideChar 必须一起用才能跳出下面的判断循环，否则不判断
                    '必须是同一颜色的才能接连一起成为同一个字符串
                    If TheCharIndex < FinalIndex Then
                        '如果不是最后一个字符，就需要判断下一个是不是空格和HideChar连在一起，或者下一个就是这个
                        If FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13 Then : IsEndLine = True
                        Else : IsEndLine = False
                        End If
                        '上面这句能够检测到是不是标准的换行符了，以下继续判断是不是连接字符串，同时带有颜色判断
                    Else
                        '如果是最后一个字符，就直接跳出，最后一个字符之后不会有连接字符
                        IsEndLine = True
                    End If
                    ' ThisColor for the eighth panel follows only non-space glyphs.
                    If (TheAsciiNumber <> 32) And (FinalTxt(TheCharIndex).NumColor <> HideCharNumColorForCAM) Then : ThisColor = FinalTxt(TheCharIndex).NumColor '如果遇到非空格的HideChar就不再截断颜色变化，整个矢量转变成空移动也没有太大影响
                    End If
                    A = TheCharIndex
                    ' The look-ahead scan for the eighth panel is bounded by FinalIndex.
                    Do While A < FinalIndex
                        A = A + 1
                        If (FinalTxt(A).Ascii <> 32) And (FinalTxt(A).NumColor <> HideCharNumColorForCAM) Then Exit Do
                    Loop
                    If TheCharIndex < FinalIndex Then
                        '非最后一个字符，如果碰到不同颜色就要切段
                        If FinalTxt(A).NumColor <> ThisColor Then : If NXCAMSetup.DivByFontColor = True Then IsEndLine = True
                        End If
                        '空格后为换行符或者 #13 的，需要提前使之变成是连接字符,请注意下面两个都不改变跳转到下一个的状态
                        If (FinalTxt(A).Ascii = RoundRemain Or FinalTxt(A).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' Immediate line-break test for the eighth panel.
                        If (FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' Trailing-space detection for the eighth panel.
                        If ((A >= FinalIndex) And (FinalTxt(A).Ascii = 32)) Then : IsEndLine = True
                        End If
                    End If
                    If TheCharIndex >= FinalIndex Then : IsEndLine = True
                    End If

                    ' DEF header for the eighth panel.
                    If OutToDef = True Then
                        '第8面板处理的几何体，统一编号
                        If TheAsciiNumber <> 32 Then
                            DefStringBuilder.Append("ProgName=" & FinalTxt(TheCharIndex).NcProgName & vbLf)
                        End If
                        DefStringBuilder.Append("CharWidth=" & FinalTxt(TheCharIndex).CharWidth.ToString & vbLf)
                        If DrawTextToArc = False Then
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).cPt_X.ToString & "/" & FinalTxt(TheCharIndex).cPt_Y.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        Else
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).real_cPtX.ToString & "/" & FinalTxt(TheCharIndex).real_cPtY.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        End If
                        ' WriteDefPrev for the eighth panel.
                        WriteDefPrev()
                    End If
                    'DrawTextToArc = True 这个时候才能处理圆角矩形，否则黑圆角王者无法正常生成
                    If FinalTxt(TheCharIndex).NumColor = 1 Then
                        If OutToDef = True Then : WriteDefLib2(TheAsciiNumber)
                        End If
                        ' Panel number 7 for the eighth panel; MyCharPart8_2 takes NumColor 1
                        ' glyphs.
                        AddLineWidthParam(MyCharPart8_2, TheAsciiNumber, 7, 1)
                        PointToGrip(MyCharPart8_2, TheAsciiNumber, TheCharIndex, 1)
                        LineToGrip(MyCharPart8_2, TheAsciiNumber, TheCharIndex, 1)
                        ArcOutToUGNX(MyCharPart8_2, TheAsciiNumber, TheCharIndex, 1)
                        SplineToGrip(MyCharPart8_2, TheAsciiNumber, TheCharIndex, 1)
                    Else
                        If OutToDef = True Then : WriteDefLib1(TheAsciiNumber)
                        End If
                        ' MyCharPart8_1 with flag 0 takes the other visible glyphs of the eighth
                        ' panel.
                        AddLineWidthParam(MyCharPart8_1, TheAsciiNumber, 7, 0)
                        PointToGrip(MyCharPart8_1, TheAsciiNumber, TheCharIndex, 0)
                        LineToGrip(MyCharPart8_1, TheAsciiNumber, TheCharIndex, 0)
                        ArcOutToUGNX(MyCharPart8_1, TheAsciiNumber, TheCharIndex, 0)
                        SplineToGrip(MyCharPart8_1, TheAsciiNumber, TheCharIndex, 0)
                    End If
                    ' Eighth panel end markers.
                    If OutToDef = True Then
                        If IsEndLine = False Then
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Char" & vbLf)
                        Else
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Line" & vbLf)
                        End If
                    End If
                Next
            End If
            '结束第八个面板的读取；上面的代码块不允许增加任何其他无关代码
            If CurrentBox = 9 Then
                '开始第九个面板的读取
                For TheCharIndex = 1 To FinalIndex '实际使用下标从1开始，那个0号元素是个残留，不可用
                    ' Ninth panel loop; same cancel behaviour.
                    If ProgressIsRun = False Then gate.TheMainForm.Enabled = True : Exit Sub '终止处理指令，这一句不要删，否则无法停止自动处理
                    TheCurrentChar = FinalTxt(TheCharIndex).ThisChar
                    If gate.ModelBlock = 1 Then TheCurrentChar = GetCombinCharFromOne(TheCurrentChar)
                    '如果点亮了模态指令，就执行跟随转换
                    CurrentIndex = TheCharIndex '更新一下全局游标
                    TheAsciiNumber = FinalTxt(TheCharIndex).Ascii '以上所有是公用变量，包括文字的ASCII码和它所在的位置，存储在这里
                    ' Break records are skipped in the ninth panel too.
                    If TheAsciiNumber = 13 Or TheAsciiNumber = RoundRemain Then Continue For
                    '如果是手动输入的换行符就会跳过
                    '这个时候还需要判断，如果是 #10 遇到 #13 都是不可以输出的
                    '有些是不能打印出来的文字，在解码中已经转换为标记了，而转换方法就是在索引中取个负数
                    '这时候它的原始索引就会加上负号存储在 FinalTxt.NumColor 中，我们利用这个保证状态是可以输出的
                    If FinalTxt(TheCharIndex).NumColor = HideCharNumColorForCAM Then Continue For
                    '测试是否为不可输出的文字，附带一个前提条件，不可输出的文字的 NumColor 值为一个负数，以下简称HideNumber
                    '判断是否到了要换行的地步了，需要考虑到不同颜色要断开到不同的字符串
                    '测试过程要考虑三种情况：结尾，下一个是不可视字符，下一个是空格接不可视字符，第一个是不可视字符
                    '还有第二个前提，空格和HideChar 必须一起用才能跳出下面的判断循环，否则不判断
                    '必须是同一颜色的才能接连一起成为同一个字符串
                    If TheCharIndex < FinalIndex Then
                        '如果不是最后一个字符，就需要判断下一个是不是空格和HideChar连在一起，或者下一个就是这个
                        If FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13 Then : IsEndLine = True
                        Else : IsEndLine = False
                        End If
                        '上面这句能够检测到是不是标准的换行符了，以下继续判断是不是连接字符串，同时带有颜色判断
                    Else
                        '如果是最后一个字符，就直接跳出，最后一个字符之后不会有连接字符
                        IsEndLine = True
                    End If
                    ' ThisColor update for the ninth panel, again ignoring spaces.
                    If (TheAsciiNumber <> 32) And (FinalTxt(TheCharIndex).NumColor <> HideCharNumColorForCAM) Then : ThisColor = FinalTxt(TheCharIndex).NumColor '如果遇到非空格的HideChar就不再截断颜色变化，整个矢量转变成空移动也没有太大影响
                    End If
                    A = TheCharIndex
                    ' Look-ahead scan for the ninth panel.
                    Do While A < FinalIndex
                        A = A + 1
                        If (FinalTxt(A).Ascii <> 32) And (FinalTxt(A).NumColor <> HideCharNumColorForCAM) Then Exit Do
                    Loop
                    If TheCharIndex < FinalIndex Then
                        '非最后一个字符，如果碰到不同颜色就要切段
                        If FinalTxt(A).NumColor <> ThisColor Then : If NXCAMSetup.DivByFontColor = True Then IsEndLine = True
                        End If
                        '空格后为换行符或者 #13 的，需要提前使之变成是连接字符,请注意下面两个都不改变跳转到下一个的状态
                        If (FinalTxt(A).Ascii = RoundRemain Or FinalTxt(A).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' Immediate line-break test for the ninth panel.
                        If (FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' Trailing-space detection for the ninth panel.
                        If ((A >= FinalIndex) And (FinalTxt(A).Ascii = 32)) Then : IsEndLine = True
                        End If
                    End If
                    If TheCharIndex >= FinalIndex Then : IsEndLine = True
                    End If

                    ' DEF header for the ninth panel.
                    If OutToDef = True Then
                        '第9面板处理的几何体，统一编号
                        If TheAsciiNumber <> 32 Then
                            DefStringBuilder.Append("ProgName=" & FinalTxt(TheCharIndex).NcProgName & vbLf)
                        End If
                        DefStringBuilder.Append("CharWidth=" & FinalTxt(TheCharIndex).CharWidth.ToString & vbLf)
                        If DrawTextToArc = False Then
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).cPt_X.ToString & "/" & FinalTxt(TheCharIndex).cPt_Y.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        Else
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).real_cPtX.ToString & "/" & FinalTxt(TheCharIndex).real_cPtY.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        End If
                        ' WriteDefPrev for the ninth panel.
                        WriteDefPrev()
                    End If
                    'DrawTextToArc = True 这个时候才能处理圆角矩形，否则黑圆角王者无法正常生成
                    If FinalTxt(TheCharIndex).NumColor = 1 Then
                        If OutToDef = True Then : WriteDefLib2(TheAsciiNumber)
                        End If
                        ' Panel number 8 for the ninth panel; MyCharPart9_2 takes NumColor 1
                        ' glyphs.
                        AddLineWidthParam(MyCharPart9_2, TheAsciiNumber, 8, 1)
                        PointToGrip(MyCharPart9_2, TheAsciiNumber, TheCharIndex, 1)
                        LineToGrip(MyCharPart9_2, TheAsciiNumber, TheCharIndex, 1)
                        ArcOutToUGNX(MyCharPart9_2, TheAsciiNumber, TheCharIndex, 1)
                        SplineToGrip(MyCharPart9_2, TheAsciiNumber, TheCharIndex, 1)
                    Else
                        If OutToDef = True Then : WriteDefLib1(TheAsciiNumber)
                        End If
                        ' MyCharPart9_1 with flag 0 takes the other visible glyphs of the ninth
                        ' panel.
                        AddLineWidthParam(MyCharPart9_1, TheAsciiNumber, 8, 0)
                        PointToGrip(MyCharPart9_1, TheAsciiNumber, TheCharIndex, 0)
                        LineToGrip(MyCharPart9_1, TheAsciiNumber, TheCharIndex, 0)
                        ArcOutToUGNX(MyCharPart9_1, TheAsciiNumber, TheCharIndex, 0)
                        SplineToGrip(MyCharPart9_1, TheAsciiNumber, TheCharIndex, 0)
                    End If
                    ' Ninth panel end markers.
                    If OutToDef = True Then
                        If IsEndLine = False Then
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Char" & vbLf)
                        Else
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Line" & vbLf)
                        End If
                    End If
                Next
            End If
            '结束第九个面板的读取；上面的代码块不允许增加任何其他无关代码
            If CurrentBox = RoundRemain Then
                '开始第十个面板的读取
                For TheCharIndex = 1 To FinalIndex '实际使用下标从1开始，那个0号元素是个残留，不可用
                    ' Tenth panel loop, selected when CurrentBox equals RoundRemain. The same
                    ' value that marks a line break in an Ascii field therefore also picks this
                    ' block.
                    If ProgressIsRun = False Then gate.TheMainForm.Enabled = True : Exit Sub '终止处理指令，这一句不要删，否则无法停止自动处理
                    TheCurrentChar = FinalTxt(TheCharIndex).ThisChar
                    If gate.ModelBlock = 1 Then TheCurrentChar = GetCombinCharFromOne(TheCurrentChar)
                    '如果点亮了模态指令，就执行跟随转换
                    CurrentIndex = TheCharIndex '更新一下全局游标
                    TheAsciiNumber = FinalTxt(TheCharIndex).Ascii '以上所有是公用变量，包括文字的ASCII码和它所在的位置，存储在这里
                    ' Inside the tenth panel, RoundRemain keeps its line-break meaning, so records
                    ' carrying it are skipped like everywhere else.
                    If TheAsciiNumber = 13 Or TheAsciiNumber = RoundRemain Then Continue For
                    '如果是手动输入的换行符就会跳过
                    '这个时候还需要判断，如果是 #10 遇到 #13 都是不可以输出的
                    '有些是不能打印出来的文字，在解码中已经转换为标记了，而转换方法就是在索引中取个负数
                    '这时候它的原始索引就会加上负号存储在 FinalTxt.NumColor 中，我们利用这个保证状态是可以输出的
                    If FinalTxt(TheCharIndex).NumColor = HideCharNumColorForCAM Then Continue For
                    '测试是否为不可输出的文字，附带一个前提条件，不可输出的文字的 NumColor 值为一个负数，以下简称HideNumber
                    '判断是否到了要换行的地步了，需要考虑到不同颜色要断开到不同的字符串
                    '测试过程要考虑三种情况：结尾，下一个是不可视字符，下一个是空格接不可视字符，第一个是不可视字符
                    '还有第二个前提，空格和HideChar 必须一起用才能跳出下面的判断循环，否则不判断
                    '必须是同一颜色的才能接连一起成为同一个字符串
                    If TheCharIndex < FinalIndex Then
                        '如果不是最后一个字符，就需要判断下一个是不是空格和HideChar连在一起，或者下一个就是这个
                        If FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13 Then : IsEndLine = True
                        Else : IsEndLine = False
                        End If
                        '上面这句能够检测到是不是标准的换行符了，以下继续判断是不是连接字符串，同时带有颜色判断
                    Else
                        '如果是最后一个字符，就直接跳出，最后一个字符之后不会有连接字符
                        IsEndLine = True
                    End If
                    ' ThisColor update for the tenth panel; same space rule.
                    If (TheAsciiNumber <> 32) And (FinalTxt(TheCharIndex).NumColor <> HideCharNumColorForCAM) Then : ThisColor = FinalTxt(TheCharIndex).NumColor '如果遇到非空格的HideChar就不再截断颜色变化，整个矢量转变成空移动也没有太大影响
                    End If
                    A = TheCharIndex
                    ' Look-ahead scan for the tenth panel.
                    Do While A < FinalIndex
                        A = A + 1
                        If (FinalTxt(A).Ascii <> 32) And (FinalTxt(A).NumColor <> HideCharNumColorForCAM) Then Exit Do
                    Loop
                    If TheCharIndex < FinalIndex Then
                        '非最后一个字符，如果碰到不同颜色就要切段
                        If FinalTxt(A).NumColor <> ThisColor Then : If NXCAMSetup.DivByFontColor = True Then IsEndLine = True
                        End If
                        '空格后为换行符或者 #13 的，需要提前使之变成是连接字符,请注意下面两个都不改变跳转到下一个的状态
                        If (FinalTxt(A).Ascii = RoundRemain Or FinalTxt(A).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' Immediate line-break test for the tenth panel.
                        If (FinalTxt(TheCharIndex + 1).Ascii = RoundRemain Or FinalTxt(TheCharIndex + 1).Ascii = 13) Then : IsEndLine = True
                        End If
                        ' Trailing-space detection for the tenth panel.
                        If ((A >= FinalIndex) And (FinalTxt(A).Ascii = 32)) Then : IsEndLine = True
                        End If
                    End If
                    If TheCharIndex >= FinalIndex Then : IsEndLine = True
                    End If

                    ' DEF header for the tenth panel.
                    If OutToDef = True Then
                        '第10面板处理的几何体，统一编号
                        If TheAsciiNumber <> 32 Then
                            DefStringBuilder.Append("ProgName=" & FinalTxt(TheCharIndex).NcProgName & vbLf)
                        End If
                        DefStringBuilder.Append("CharWidth=" & FinalTxt(TheCharIndex).CharWidth.ToString & vbLf)
                        If DrawTextToArc = False Then
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).cPt_X.ToString & "/" & FinalTxt(TheCharIndex).cPt_Y.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        Else
                            DefStringBuilder.Append("CharCenter=" & FinalTxt(TheCharIndex).real_cPtX.ToString & "/" & FinalTxt(TheCharIndex).real_cPtY.ToString & "/" & FinalTxt(TheCharIndex).real_cPtZ.ToString & vbLf)
                        End If
                        ' WriteDefPrev for the tenth panel.
                        WriteDefPrev()
                    End If
                    'DrawTextToArc = True 这个时候才能处理圆角矩形，否则黑圆角王者无法正常生成
                    If FinalTxt(TheCharIndex).NumColor = 1 Then
                        If OutToDef = True Then : WriteDefLib2(TheAsciiNumber)
                        End If
                        ' The tenth panel passes panel number 9, one less than its block number,
                        ' and MyCharPart10_2 takes NumColor 1 glyphs.
                        AddLineWidthParam(MyCharPart10_2, TheAsciiNumber, 9, 1)
                        PointToGrip(MyCharPart10_2, TheAsciiNumber, TheCharIndex, 1)
                        LineToGrip(MyCharPart10_2, TheAsciiNumber, TheCharIndex, 1)
                        ArcOutToUGNX(MyCharPart10_2, TheAsciiNumber, TheCharIndex, 1)
                        SplineToGrip(MyCharPart10_2, TheAsciiNumber, TheCharIndex, 1)
                    Else
                        If OutToDef = True Then : WriteDefLib1(TheAsciiNumber)
                        End If
                        ' MyCharPart10_1 with flag 0 takes the remaining visible glyphs of the
                        ' tenth panel.
                        AddLineWidthParam(MyCharPart10_1, TheAsciiNumber, 9, 0)
                        PointToGrip(MyCharPart10_1, TheAsciiNumber, TheCharIndex, 0)
                        LineToGrip(MyCharPart10_1, TheAsciiNumber, TheCharIndex, 0)
                        ArcOutToUGNX(MyCharPart10_1, TheAsciiNumber, TheCharIndex, 0)
                        SplineToGrip(MyCharPart10_1, TheAsciiNumber, TheCharIndex, 0)
                    End If
                    ' Tenth panel end markers, with the same rule that spaces write none.
                    If OutToDef = True Then
                        If IsEndLine = False Then
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Char" & vbLf)
                        Else
                            If TheAsciiNumber <> 32 Then DefStringBuilder.Append("End_Of_Line" & vbLf)
                        End If
                    End If
                Next
            End If
            '结束第十个面板的读取；上面的代码块不允许增加任何其他无关代码
        Catch ex As Exception
            ' Only ex.Message is shown. The box combines the Critical and Question styles and is
            ' brought to the foreground. After it is closed, the sub returns normally, and the
            ' caller gets no signal that the panel was only partly processed.
            MsgBox("来自DrawToGrip的消息--" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
    End Sub
End Module
