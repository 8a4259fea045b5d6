' Loads a saved text job from a main rich-text file and up to nine companion files into the ten
' rich text boxes, then rebuilds the form's shared state to match it. It first clears the boxes,
' the font-library entries, the checkboxes and the per-character tables. Next it loads the files
' and reads a format file that sits beside them. Each non-empty region then resolves its first and
' second font sources and records any saved system font that cannot be matched. Finally it
' rebuilds character spacing, restores zoom and the curve-join option, and may show a modal
' warning listing the missing fonts. Everything it writes is form-level state that other methods
' read later, so the order of these steps matters.
Option Compare Text
Imports System.IO

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ThisSourceFilePath names the main file. The nine companion RTF paths and the format-file
    ''' path are all derived from it. Everything runs inside one outer Try, so an exception in any
    ''' step skips all the steps after it, and the Finally block still resets the caret in RtBox1.
    ''' </summary>
    Private Sub ReadSourceFile(ByVal ThisSourceFilePath As String)
        Dim FilePath As String
        Dim BoxID As Integer
        Dim CharID As Integer
        ' sender and e stay Nothing. They exist only so the RtBoxN_GotFocus handlers can be called
        ' directly below, since the control is not raising those events here.
        Dim sender As System.Object = Nothing
        Dim e As System.EventArgs = Nothing
        ' ExistExceedChar turns True as soon as any region records an unmatched system font.
        ' ExistExceedText collects one line per such font, each ending in CR LF, and later becomes
        ' the tail of the warning text.
        Dim ExistExceedChar As Boolean = False
        Dim ExistExceedText As String = ""
        FilePath = ThisSourceFilePath
        Try
            ' All ten boxes must be cleared first because regions 2 to 10 load only when their
            ' companion file exists. Without this, a region that is absent from the new job would
            ' keep the previous job's text, pass the non-empty test below, and be processed again.
            RtBox1.Text = ""      '删除原来的内容，这样就可以读取一个完全不同的文件了
            RtBox2.Text = ""
            RtBox3.Text = ""
            RtBox4.Text = ""
            RtBox5.Text = ""
            RtBox6.Text = ""
            RtBox7.Text = ""
            RtBox8.Text = ""
            RtBox9.Text = ""
            RtBox10.Text = ""
            '------------------------------------------------------
            ' 新增加的功能,把本地字库信息全部归零
            '------------------------------------------------------
            For BoxID = 0 To 9
                ' Entries 0 to 9, one per region, are each passed to IniTheHzk, and the shared
                ' entry HZK_Data_All follows.
                Call IniTheHzk(HZK_Data_Local(BoxID))
            Next
            Call IniTheHzk(HZK_Data_All)
            ' These two assignments come after IniTheHzk, so they override whatever it left in
            ' HoleAddDist and HoleAddUsed. Every freshly loaded job therefore starts with 2.0 and
            ' True here.
            HZK_Data_All.HoleAddDist = 2.0#
            HZK_Data_All.HoleAddUsed = True
            ' Setting Checked to a different value raises CheckedChanged. Any handlers attached to
            ' these boxes therefore run now, before a single file has been read.
            Me.Chk_HZK.Checked = False
            Me.CheckBoxMirrorText.Checked = False
            Me.Chk_LocalHZK_1.Checked = False
            Me.Chk_LocalHZK_2.Checked = False
            Me.Chk_LocalHZK_3.Checked = False
            Me.Chk_LocalHZK_4.Checked = False
            Me.Chk_LocalHZK_5.Checked = False
            Me.Chk_LocalHZK_6.Checked = False
            Me.Chk_LocalHZK_7.Checked = False
            Me.Chk_LocalHZK_8.Checked = False
            Me.Chk_LocalHZK_9.Checked = False
            Me.Chk_LocalHZK_10.Checked = False

            ' The three-element origin is reset to (0, 0, 0), and TheArcTextUpdateType goes back
            ' to 0, so no arc-text placement carries over from the previous job.
            TheArcTextWcsOri(0) = 0.0#
            TheArcTextWcsOri(1) = 0.0#
            TheArcTextWcsOri(2) = 0.0#

            TheArcTextUpdateType = 0

            Try
                ' Region 1 has no File.Exists test. A missing or unreadable main file just leaves
                ' RtBox1 empty, and its font block below is skipped; an unreadable one (locked or
                ' damaged) is also reported. Each region has its own Try, so one bad file never
                ' stops the others from loading.
                RtBox1.LoadFile(FilePath, RichTextBoxStreamType.RichText)
            Catch ex As Exception
                If File.Exists(FilePath) Then MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            End Try
            Try
                ' A companion name is the full main path with the region number appended after the
                ' extension. A main file a.rtf gives a.rtf2 here, and a.rtf10 for region 10.
                ' Unlike region 1, any load failure here is swallowed silently and the box stays
                ' empty.
                If File.Exists(FilePath & "2") = True Then RtBox2.LoadFile(FilePath & "2", RichTextBoxStreamType.RichText)
            Catch ex As Exception

            End Try

            Try
                If File.Exists(FilePath & "3") = True Then RtBox3.LoadFile(FilePath & "3", RichTextBoxStreamType.RichText)
            Catch ex As Exception

            End Try
            Try
                If File.Exists(FilePath & "4") = True Then RtBox4.LoadFile(FilePath & "4", RichTextBoxStreamType.RichText)
            Catch ex As Exception

            End Try
            Try
                If File.Exists(FilePath & "5") = True Then RtBox5.LoadFile(FilePath & "5", RichTextBoxStreamType.RichText)
            Catch ex As Exception

            End Try
            Try
                If File.Exists(FilePath & "6") = True Then RtBox6.LoadFile(FilePath & "6", RichTextBoxStreamType.RichText)
            Catch ex As Exception

            End Try
            Try
                If File.Exists(FilePath & "7") = True Then RtBox7.LoadFile(FilePath & "7", RichTextBoxStreamType.RichText)
            Catch ex As Exception

            End Try
            Try
                If File.Exists(FilePath & "8") = True Then RtBox8.LoadFile(FilePath & "8", RichTextBoxStreamType.RichText)
            Catch ex As Exception

            End Try
            Try
                If File.Exists(FilePath & "9") = True Then RtBox9.LoadFile(FilePath & "9", RichTextBoxStreamType.RichText)
            Catch ex As Exception

            End Try
            Try
                If File.Exists(FilePath & "10") = True Then RtBox10.LoadFile(FilePath & "10", RichTextBoxStreamType.RichText)
            Catch ex As Exception

            End Try
            ' MendMonoRtfLoad runs on ZoneBox(1) through ZoneBox(10) only after all ten loads have
            ' been tried, and before the font search below reads the boxes. ZoneBox is indexed
            ' from 1, not 0.
            For BoxID = 1 To 10
                MendMonoRtfLoad(ZoneBox(BoxID))
            Next

            ' Both indices run from 0 to ThePairOfCharBoundary inclusive, so each of the ten
            ' TheCombStrValue tables is cleared as a full square. With a boundary of 3, that is 16
            ' cells per table.
            For BoxID = 0 To ThePairOfCharBoundary  '清除HideCharID数据
                For CharID = 0 To ThePairOfCharBoundary
                    TheCombStrValue1(BoxID, CharID) = 0.0#
                    TheCombStrValue2(BoxID, CharID) = 0.0#
                    TheCombStrValue3(BoxID, CharID) = 0.0#
                    TheCombStrValue4(BoxID, CharID) = 0.0#
                    TheCombStrValue5(BoxID, CharID) = 0.0#
                    TheCombStrValue6(BoxID, CharID) = 0.0#
                    TheCombStrValue7(BoxID, CharID) = 0.0#
                    TheCombStrValue8(BoxID, CharID) = 0.0#
                    TheCombStrValue9(BoxID, CharID) = 0.0#
                    TheCombStrValue10(BoxID, CharID) = 0.0#
                Next
            Next
            ' The per-region tables TheDistHideChar1 to 10 and the shared DistHideChar are reset
            ' for every index from 0 to TheWindowsCharUpBoundary. SetupCharDistAndHideChar is
            ' called only later, after the regions are processed, so it always starts from these
            ' zeroed tables.
            For CharID = 0 To TheWindowsCharUpBoundary
                'Cs13: 为了最大限度的减少改动，暂时把隐藏的字符宽度数据同步为原先的。
                'Cs20：两个都要改，万一没有换。
                TheDistHideChar1(CharID).CharWidth = 0.0#
                TheDistHideChar1(CharID).HideCharID = False
                TheDistHideChar2(CharID).CharWidth = 0.0#
                TheDistHideChar2(CharID).HideCharID = False
                TheDistHideChar3(CharID).CharWidth = 0.0#
                TheDistHideChar3(CharID).HideCharID = False
                TheDistHideChar4(CharID).CharWidth = 0.0#
                TheDistHideChar4(CharID).HideCharID = False
                TheDistHideChar5(CharID).CharWidth = 0.0#
                TheDistHideChar5(CharID).HideCharID = False
                TheDistHideChar6(CharID).CharWidth = 0.0#
                TheDistHideChar6(CharID).HideCharID = False
                TheDistHideChar7(CharID).CharWidth = 0.0#
                TheDistHideChar7(CharID).HideCharID = False
                TheDistHideChar8(CharID).CharWidth = 0.0#
                TheDistHideChar8(CharID).HideCharID = False
                TheDistHideChar9(CharID).CharWidth = 0.0#
                TheDistHideChar9(CharID).HideCharID = False
                TheDistHideChar10(CharID).CharWidth = 0.0#
                TheDistHideChar10(CharID).HideCharID = False
                ' In DistHideChar the flag is cleared before the width, which is the reverse of
                ' the numbered tables, but both fields end at False and 0.0.
                DistHideChar(CharID).HideCharID = False
                DistHideChar(CharID).CharWidth = 0.0#
            Next
            '格式信息文件
            FilePath = System.IO.Path.GetDirectoryName(ThisSourceFilePath) + "\" + System.IO.Path.GetFileNameWithoutExtension(ThisSourceFilePath)
            FilePath = FilePath + ".txt"

            ' TheTextFormatParam, ModelBlock, the ZoomBox values, JoinCurve and
            ' ReportSystemFontError are all read below but never set in this method. Whatever this
            ' call loads into them is therefore in place before the region blocks run.
            ReadAndSetFormatFile(FilePath)  '获取格式信息

            ExistExceedChar = False
            ' Entries of TheTextFormatParam are indexed by region number minus one, so region 1
            ' uses entry 0 and region 10 uses entry 9. The test against "" only asks whether the
            ' load put any text in the box.
            If ((Me.RtBox1.Text <> "")) And (ModelBlock = 0) Then

                ' The handler is called directly before SearchFont, so any per-region state it
                ' sets up is in place when SearchFont(RtBox1, 1) scans the box.
                RtBox1_GotFocus(sender, e)
                SearchFont(RtBox1, 1)
                '-----------------------------------------------------------
                'Cs20:增加系统字体报错，根据需要不提示。
                '-----------------------------------------------------------
                'Cs20:该判断优先级最高，需把第六区的也加上。
                If TheTextFormatParam(0).UseSystemFont1 = 1 Then Call ReadFontLib1(TextBoxLib1.Text)
                'Cs20:系统字体设置载入时，仍可能没有选中系统字体，所以再判断一次。
                If TheTextFormatParam(0).UseSystemFont1 = 0 Then
                    'Cs20: 区域移动时，如果使用了系统字体，但都是缺省的，可不报错。
                    If TheTextFormatParam(0).SystemFont1LastName.ToLower <> RTBBox1MainFont1.Name.ToLower Then
                        'Cs20:"selbelixnonelib1"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                        If TheTextFormatParam(0).SystemFont1LastName.ToLower.Contains("selbelixnonelib1") = False Then
                            ' UseSystemFont1 is tested in three separate Ifs, not ElseIf. A value
                            ' of 1 loads ReadFontLib1 from the shared TextBoxLib1 text. A value of
                            ' 0 is checked only after that, so if ReadFontLib1 leaves the setting
                            ' at 0, it still reaches this missing-font test. The test records a
                            ' font only when the saved last name differs from RTBBox1MainFont1's
                            ' name and lacks the marker text.
                            ExistExceedChar = True
                            ' For example, a saved name FontA that matches neither the box font
                            ' nor the marker appends 一区一类字：FontA followed by CR LF.
                            ExistExceedText = ExistExceedText + "一区一类字：" + TheTextFormatParam(0).SystemFont1LastName + ChrW(13) + ChrW(10)
                        End If
                    End If
                End If

                ' Because the tests are separate, a setting that ReadFontLib1 has just changed to
                ' 2 also triggers this built-in load. The built-in library is named by
                ' ComboBox_Lib1's selected item and fills MyCharPart1_1.
                If TheTextFormatParam(0).UseSystemFont1 = 2 Then Call ReadInsideFontLib(MyCharPart1_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))

                ' CurrentBox is set to the region number before FindFont2 runs, so any code that
                ' reads CurrentBox during that call sees region 1.
                CurrentBox = 1
                ' Font2Found_01 keeps FindFont2's result in a field. The second-font steps for
                ' values 1 and 0 require it to be True, but the built-in load for value 2 does
                ' not.
                Font2Found_01 = FindFont2(RtBox1)
                'Cs20:该判断优先级最高，需把第六区的也加上。
                If TheTextFormatParam(0).UseSystemFont2 = 1 And Font2Found_01 = True Then Call ReadFontLib2(TextBoxLib2.Text)
                'Cs20:系统字体设置载入时，仍可能没有选中系统字体，所以再判断一次。
                If TheTextFormatParam(0).UseSystemFont2 = 0 And Font2Found_01 = True Then
                    'Cs20: 区域移动时，如果使用了系统字体，但都是缺省的，可不报错。
                    If TheTextFormatParam(0).SystemFont2LastName.ToLower <> RTBBox1MainFont2.Name.ToLower Then
                        'Cs20:"selbelixnonelib2"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                        If TheTextFormatParam(0).SystemFont2LastName.ToLower.Contains("selbelixnonelib2") = False Then
                            ExistExceedChar = True
                            ExistExceedText = ExistExceedText + "一区二类字：" + TheTextFormatParam(0).SystemFont2LastName + ChrW(13) + ChrW(10)
                        End If
                    End If
                End If
                ' The second font uses the shared ComboBox_Lib2 and fills MyCharPart1_2, so each
                ' region gets its own pair of built-in character tables.
                If TheTextFormatParam(0).UseSystemFont2 = 2 Then Call ReadInsideFontLib(MyCharPart1_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
                'Cs20: 这样更新记忆区的颜色，主要为还原上次面板数据用的。
                RTBoxMainColor1 = RTBox1MainColor1
                RTBoxMainColor2 = RTBox1MainColor2
            End If

            ' Like the other nine regions, this block is skipped when ModelBlock is non-zero.
            If (Me.RtBox2.Text <> "") And (ModelBlock = 0) Then  '是不是该区域有字

                ' Regions 2 to 10 repeat region 1's steps with their own box, their own
                ' TheTextFormatParam entry, their RTBBoxN fonts, their MyCharPartN tables and
                ' their Font2Found field.
                RtBox2_GotFocus(sender, e)
                SearchFont(RtBox2, 2)

                ' Unlike region 1, regions 2 to 10 set SelectionLength to zero after SearchFont,
                ' leaving no text selected in that box.
                RtBox2.SelectionLength = 0  '选择其中一个字符
                ' The library path always comes from the shared TextBoxLib1, whichever region is
                ' running, so every region that uses setting 1 loads the same named library.
                If TheTextFormatParam(1).UseSystemFont1 = 1 Then Call ReadFontLib1(TextBoxLib1.Text)
                If TheTextFormatParam(1).UseSystemFont1 = 0 Then
                    If TheTextFormatParam(1).SystemFont1LastName.ToLower <> RTBBox2MainFont1.Name.ToLower Then
                        'Cs20:"selbelixnonelib1"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                        If TheTextFormatParam(1).SystemFont1LastName.ToLower.Contains("selbelixnonelib1") = False Then
                            ExistExceedChar = True
                            ' Lines accumulate in region order. A job missing fonts in regions 2
                            ' and 5 lists the 二区 line before the 五区 line.
                            ExistExceedText = ExistExceedText + "二区一类字：" + TheTextFormatParam(1).SystemFont1LastName + ChrW(13) + ChrW(10)
                        End If
                    End If
                End If

                If TheTextFormatParam(1).UseSystemFont1 = 2 Then Call ReadInsideFontLib(MyCharPart2_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CurrentBox = 2
                ' CurrentBox is 2 during this FindFont2 call. After all blocks have run, it holds
                ' the number of the last non-empty region.
                Font2Found_02 = FindFont2(RtBox2)
                If TheTextFormatParam(1).UseSystemFont2 = 1 And Font2Found_02 = True Then Call ReadFontLib2(TextBoxLib2.Text)
                If TheTextFormatParam(1).UseSystemFont2 = 0 And Font2Found_02 = True Then
                    If TheTextFormatParam(1).SystemFont2LastName.ToLower <> RTBBox2MainFont2.Name.ToLower Then
                        'Cs20:"selbelixnonelib2"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                        If TheTextFormatParam(1).SystemFont2LastName.ToLower.Contains("selbelixnonelib2") = False Then
                            ExistExceedChar = True
                            ' The two category labels, 一类 and 二类, separate a missing first font
                            ' from a missing second font within the same region.
                            ExistExceedText = ExistExceedText + "二区二类字：" + TheTextFormatParam(1).SystemFont2LastName + ChrW(13) + ChrW(10)
                        End If
                    End If
                End If
                If TheTextFormatParam(1).UseSystemFont2 = 2 Then Call ReadInsideFontLib(MyCharPart2_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))

                RTBoxMainColor1 = RTBox2MainColor1  'Cs20 这样更新记忆区的颜色，原来因为有副颜色，一片文字单次点击会改变颜色，

                RTBoxMainColor2 = RTBox2MainColor2  'Cs20 所以要保存起来，并在放入几何体时输出后还原。将来如果不需要判断副颜色了，
                'Cs20 则会保留不能点击的状态，也就可以直接用RTBoxMainColor颜色。
            End If

            If ((Me.RtBox3.Text <> "")) And (ModelBlock = 0) Then

                RtBox3_GotFocus(sender, e)
                ' SearchFont receives the region number alongside the box, so it can tell which
                ' region it is scanning.
                SearchFont(RtBox3, 3)
                RtBox3.SelectionLength = 0  '选择其中一个字符
                If TheTextFormatParam(2).UseSystemFont1 = 1 Then Call ReadFontLib1(TextBoxLib1.Text)
                If TheTextFormatParam(2).UseSystemFont1 = 0 Then
                    If TheTextFormatParam(2).SystemFont1LastName.ToLower <> RTBBox3MainFont1.Name.ToLower Then
                        'Cs20:"selbelixnonelib1"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                        If TheTextFormatParam(2).SystemFont1LastName.ToLower.Contains("selbelixnonelib1") = False Then
                            ExistExceedChar = True
                            ExistExceedText = ExistExceedText + "三区一类字：" + TheTextFormatParam(2).SystemFont1LastName + ChrW(13) + ChrW(10)
                        End If
                    End If
                End If
                If TheTextFormatParam(2).UseSystemFont1 = 2 Then Call ReadInsideFontLib(MyCharPart3_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CurrentBox = 3
                ' Font2Found_03 is kept even when it is False, so later code can see that region 3
                ' has no second font.
                Font2Found_03 = FindFont2(RtBox3)
                If TheTextFormatParam(2).UseSystemFont2 = 1 And Font2Found_03 = True Then Call ReadFontLib2(TextBoxLib2.Text)
                If TheTextFormatParam(2).UseSystemFont2 = 0 And Font2Found_03 = True Then
                    If TheTextFormatParam(2).SystemFont2LastName.ToLower <> RTBBox3MainFont2.Name.ToLower Then
                        'Cs20:"selbelixnonelib2"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                        If TheTextFormatParam(2).SystemFont2LastName.ToLower.Contains("selbelixnonelib2") = False Then
                            ExistExceedChar = True
                            ExistExceedText = ExistExceedText + "三区二类字：" + TheTextFormatParam(2).SystemFont2LastName + ChrW(13) + ChrW(10)
                        End If
                    End If
                End If
                If TheTextFormatParam(2).UseSystemFont2 = 2 Then Call ReadInsideFontLib(MyCharPart3_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
                RTBoxMainColor1 = RTBox3MainColor1  'Cs20 这样更新记忆区的颜色，原来因为有副颜色，一片文字单次点击会改变颜色，

                RTBoxMainColor2 = RTBox3MainColor2  'Cs20 所以要保存起来，并在放入几何体时输出后还原。将来如果不需要判断副颜色了，
                'Cs20 则会保留不能点击的状态，也就可以直接用RTBoxMainColor颜色。
            End If

            If ((Me.RtBox4.Text <> "")) And (ModelBlock = 0) Then

                RtBox4_GotFocus(sender, e)
                SearchFont(RtBox4, 4)
                RtBox4.SelectionLength = 0  '选择其中一个字符
                If TheTextFormatParam(3).UseSystemFont1 = 1 Then Call ReadFontLib1(TextBoxLib1.Text)
                If TheTextFormatParam(3).UseSystemFont1 = 0 Then
                    If TheTextFormatParam(3).SystemFont1LastName.ToLower <> RTBBox4MainFont1.Name.ToLower Then
                        'Cs20:"selbelixnonelib1"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                        If TheTextFormatParam(3).SystemFont1LastName.ToLower.Contains("selbelixnonelib1") = False Then
                            ExistExceedChar = True
                            ExistExceedText = ExistExceedText + "四区一类字：" + TheTextFormatParam(3).SystemFont1LastName + ChrW(13) + ChrW(10)
                        End If
                    End If
                End If
                If TheTextFormatParam(3).UseSystemFont1 = 2 Then Call ReadInsideFontLib(MyCharPart4_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CurrentBox = 4
                ' The same setting-then-check order applies here. If ReadFontLib2 leaves
                ' UseSystemFont2 at 0 and a second font was found, region 4 can still be reported.
                Font2Found_04 = FindFont2(RtBox4)
                If TheTextFormatParam(3).UseSystemFont2 = 1 And Font2Found_04 = True Then Call ReadFontLib2(TextBoxLib2.Text)
                If TheTextFormatParam(3).UseSystemFont2 = 0 And Font2Found_04 = True Then
                    If TheTextFormatParam(3).SystemFont2LastName.ToLower <> RTBBox4MainFont2.Name.ToLower Then
                        'Cs20:"selbelixnonelib2"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                        If TheTextFormatParam(3).SystemFont2LastName.ToLower.Contains("selbelixnonelib2") = False Then
                            ExistExceedChar = True
                            ExistExceedText = ExistExceedText + "四区二类字：" + TheTextFormatParam(3).SystemFont2LastName + ChrW(13) + ChrW(10)
                        End If
                    End If
                End If
                If TheTextFormatParam(3).UseSystemFont2 = 2 Then Call ReadInsideFontLib(MyCharPart4_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))

                RTBoxMainColor1 = RTBox4MainColor1  'Cs20 这样更新记忆区的颜色，原来因为有副颜色，一片文字单次点击会改变颜色，

                RTBoxMainColor2 = RTBox4MainColor2  'Cs20 所以要保存起来，并在放入几何体时输出后还原。将来如果不需要判断副颜色了，
                'Cs20 则会保留不能点击的状态，也就可以直接用RTBoxMainColor颜色。
            End If

            If ((Me.RtBox5.Text <> "")) And (ModelBlock = 0) Then

                RtBox5_GotFocus(sender, e)
                SearchFont(RtBox5, 5)
                RtBox5.SelectionLength = 0  '选择其中一个字符
                If TheTextFormatParam(4).UseSystemFont1 = 1 Then Call ReadFontLib1(TextBoxLib1.Text)
                If TheTextFormatParam(4).UseSystemFont1 = 0 Then
                    If TheTextFormatParam(4).SystemFont1LastName.ToLower <> RTBBox5MainFont1.Name.ToLower Then
                        'Cs20:"selbelixnonelib1"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                        If TheTextFormatParam(4).SystemFont1LastName.ToLower.Contains("selbelixnonelib1") = False Then
                            ExistExceedChar = True
                            ExistExceedText = ExistExceedText + "五区一类字：" + TheTextFormatParam(4).SystemFont1LastName + ChrW(13) + ChrW(10)
                        End If
                    End If
                End If
                If TheTextFormatParam(4).UseSystemFont1 = 2 Then Call ReadInsideFontLib(MyCharPart5_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CurrentBox = 5
                Font2Found_05 = FindFont2(RtBox5)
                If TheTextFormatParam(4).UseSystemFont2 = 1 And Font2Found_05 = True Then Call ReadFontLib2(TextBoxLib2.Text)
                If TheTextFormatParam(4).UseSystemFont2 = 0 And Font2Found_05 = True Then
                    If TheTextFormatParam(4).SystemFont2LastName.ToLower <> RTBBox5MainFont2.Name.ToLower Then
                        'Cs20:"selbelixnonelib2"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                        If TheTextFormatParam(4).SystemFont2LastName.ToLower.Contains("selbelixnonelib2") = False Then
                            ExistExceedChar = True
                            ExistExceedText = ExistExceedText + "五区二类字：" + TheTextFormatParam(4).SystemFont2LastName + ChrW(13) + ChrW(10)
                        End If
                    End If
                End If
                If TheTextFormatParam(4).UseSystemFont2 = 2 Then Call ReadInsideFontLib(MyCharPart5_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))

                RTBoxMainColor1 = RTBox5MainColor1  'Cs20 这样更新记忆区的颜色，原来因为有副颜色，一片文字单次点击会改变颜色，

                RTBoxMainColor2 = RTBox5MainColor2  'Cs20 所以要保存起来，并在放入几何体时输出后还原。将来如果不需要判断副颜色了，
                'Cs20 则会保留不能点击的状态，也就可以直接用RTBoxMainColor颜色。
            End If

            If ((Me.RtBox6.Text <> "")) And (ModelBlock = 0) Then

            ' From region 6 on, the body is written at the outer indent level, but it still lies
            ' inside the If above and runs only for a non-empty box with ModelBlock equal to 0.
            RtBox6_GotFocus(sender, e)
            SearchFont(RtBox6, 6)
            RtBox6.SelectionLength = 0  '选择其中一个字符
            If TheTextFormatParam(5).UseSystemFont1 = 1 Then Call ReadFontLib1(TextBoxLib1.Text)
            If TheTextFormatParam(5).UseSystemFont1 = 0 Then
                If TheTextFormatParam(5).SystemFont1LastName.ToLower <> RTBBox6MainFont1.Name.ToLower Then
                    'Cs20:"selbelixnonelib1"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                    If TheTextFormatParam(5).SystemFont1LastName.ToLower.Contains("selbelixnonelib1") = False Then
                        ExistExceedChar = True
                        ExistExceedText = ExistExceedText + "六区一类字：" + TheTextFormatParam(5).SystemFont1LastName + ChrW(13) + ChrW(10)
                    End If
                End If
            End If
            If TheTextFormatParam(5).UseSystemFont1 = 2 Then Call ReadInsideFontLib(MyCharPart6_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
            CurrentBox = 6
            ' Region 6's results go to MyCharPart6_1, MyCharPart6_2 and Font2Found_06. Entry 5 of
            ' TheTextFormatParam belongs to this region.
            Font2Found_06 = FindFont2(RtBox6)
            If TheTextFormatParam(5).UseSystemFont2 = 1 And Font2Found_06 = True Then Call ReadFontLib2(TextBoxLib2.Text)
            If TheTextFormatParam(5).UseSystemFont2 = 0 And Font2Found_06 = True Then
                If TheTextFormatParam(5).SystemFont2LastName.ToLower <> RTBBox6MainFont2.Name.ToLower Then
                    'Cs20:"selbelixnonelib2"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                    If TheTextFormatParam(5).SystemFont2LastName.ToLower.Contains("selbelixnonelib2") = False Then
                        ExistExceedChar = True
                        ExistExceedText = ExistExceedText + "六区二类字：" + TheTextFormatParam(5).SystemFont2LastName + ChrW(13) + ChrW(10)
                    End If
                End If
            End If
            If TheTextFormatParam(5).UseSystemFont2 = 2 Then Call ReadInsideFontLib(MyCharPart6_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
            RTBoxMainColor1 = RTBox6MainColor1  'Cs20 这样更新记忆区的颜色，原来因为有副颜色，一片文字单次点击会改变颜色，

            RTBoxMainColor2 = RTBox6MainColor2  'Cs20 所以要保存起来，并在放入几何体时输出后还原。将来如果不需要判断副颜色了，
                'Cs20 则会保留不能点击的状态，也就可以直接用RTBoxMainColor颜色。
            End If

            If ((Me.RtBox7.Text <> "")) And (ModelBlock = 0) Then

            RtBox7_GotFocus(sender, e)
            SearchFont(RtBox7, 7)
            RtBox7.SelectionLength = 0  '选择其中一个字符
            If TheTextFormatParam(6).UseSystemFont1 = 1 Then Call ReadFontLib1(TextBoxLib1.Text)
            If TheTextFormatParam(6).UseSystemFont1 = 0 Then
                If TheTextFormatParam(6).SystemFont1LastName.ToLower <> RTBBox7MainFont1.Name.ToLower Then
                    'Cs20:"selbelixnonelib1"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                    If TheTextFormatParam(6).SystemFont1LastName.ToLower.Contains("selbelixnonelib1") = False Then
                        ExistExceedChar = True
                        ExistExceedText = ExistExceedText + "七区一类字：" + TheTextFormatParam(6).SystemFont1LastName + ChrW(13) + ChrW(10)
                    End If
                End If
            End If
            If TheTextFormatParam(6).UseSystemFont1 = 2 Then Call ReadInsideFontLib(MyCharPart7_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
            CurrentBox = 7
            ' Region 7 uses TheTextFormatParam(6), and its missing-font lines carry the 七区 prefix.
            Font2Found_07 = FindFont2(RtBox7)
            If TheTextFormatParam(6).UseSystemFont2 = 1 And Font2Found_07 = True Then Call ReadFontLib2(TextBoxLib2.Text)
            If TheTextFormatParam(6).UseSystemFont2 = 0 And Font2Found_07 = True Then
                If TheTextFormatParam(6).SystemFont2LastName.ToLower <> RTBBox7MainFont2.Name.ToLower Then
                    'Cs20:"selbelixnonelib2"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                    If TheTextFormatParam(6).SystemFont2LastName.ToLower.Contains("selbelixnonelib2") = False Then
                        ExistExceedChar = True
                        ExistExceedText = ExistExceedText + "七区二类字：" + TheTextFormatParam(6).SystemFont2LastName + ChrW(13) + ChrW(10)
                    End If
                End If
            End If
            If TheTextFormatParam(6).UseSystemFont2 = 2 Then Call ReadInsideFontLib(MyCharPart7_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
            RTBoxMainColor1 = RTBox7MainColor1

            RTBoxMainColor2 = RTBox7MainColor2
            End If

            If ((Me.RtBox8.Text <> "")) And (ModelBlock = 0) Then

            RtBox8_GotFocus(sender, e)
            SearchFont(RtBox8, 8)

            RtBox8.SelectionLength = 0  '选择其中一个字符
            If TheTextFormatParam(7).UseSystemFont1 = 1 Then Call ReadFontLib1(TextBoxLib1.Text)
            If TheTextFormatParam(7).UseSystemFont1 = 0 Then
                If TheTextFormatParam(7).SystemFont1LastName.ToLower <> RTBBox8MainFont1.Name.ToLower Then
                    'Cs20:"selbelixnonelib1"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                    If TheTextFormatParam(7).SystemFont1LastName.ToLower.Contains("selbelixnonelib1") = False Then
                        ExistExceedChar = True
                        ExistExceedText = ExistExceedText + "八区一类字：" + TheTextFormatParam(7).SystemFont1LastName + ChrW(13) + ChrW(10)
                    End If
                End If
            End If
            If TheTextFormatParam(7).UseSystemFont1 = 2 Then Call ReadInsideFontLib(MyCharPart8_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
            CurrentBox = 8
            ' Region 8 uses entry 7, RTBBox8MainFont1 and RTBBox8MainFont2, and records into
            ' Font2Found_08.
            Font2Found_08 = FindFont2(RtBox8)
            If TheTextFormatParam(7).UseSystemFont2 = 1 And Font2Found_08 = True Then Call ReadFontLib2(TextBoxLib2.Text)
            If TheTextFormatParam(7).UseSystemFont2 = 0 And Font2Found_08 = True Then
                If TheTextFormatParam(7).SystemFont2LastName.ToLower <> RTBBox8MainFont2.Name.ToLower Then
                    'Cs20:"selbelixnonelib2"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                    If TheTextFormatParam(7).SystemFont2LastName.ToLower.Contains("selbelixnonelib2") = False Then
                        ExistExceedChar = True
                        ExistExceedText = ExistExceedText + "八区二类字：" + TheTextFormatParam(7).SystemFont2LastName + ChrW(13) + ChrW(10)
                    End If
                End If
            End If
            If TheTextFormatParam(7).UseSystemFont2 = 2 Then Call ReadInsideFontLib(MyCharPart8_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
            RTBoxMainColor1 = RTBox8MainColor1

            RTBoxMainColor2 = RTBox8MainColor2
            End If

            If ((Me.RtBox9.Text <> "")) And (ModelBlock = 0) Then

            RtBox9_GotFocus(sender, e)
            SearchFont(RtBox9, 9)
            RtBox9.SelectionLength = 0  '选择其中一个字符
            If TheTextFormatParam(8).UseSystemFont1 = 1 Then Call ReadFontLib1(TextBoxLib1.Text)
            If TheTextFormatParam(8).UseSystemFont1 = 0 Then
                If TheTextFormatParam(8).SystemFont1LastName.ToLower <> RTBBox9MainFont1.Name.ToLower Then
                    'Cs20:"selbelixnonelib1"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                    If TheTextFormatParam(8).SystemFont1LastName.ToLower.Contains("selbelixnonelib1") = False Then
                        ExistExceedChar = True
                        ExistExceedText = ExistExceedText + "九区一类字：" + TheTextFormatParam(8).SystemFont1LastName + ChrW(13) + ChrW(10)
                    End If
                End If
            End If
            If TheTextFormatParam(8).UseSystemFont1 = 2 Then Call ReadInsideFontLib(MyCharPart9_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
            CurrentBox = 9
            ' Region 9 uses entry 8, and its lines carry the 九区 prefix.
            Font2Found_09 = FindFont2(RtBox9)
            If TheTextFormatParam(8).UseSystemFont2 = 1 And Font2Found_09 = True Then Call ReadFontLib2(TextBoxLib2.Text)
            If TheTextFormatParam(8).UseSystemFont2 = 0 And Font2Found_09 = True Then
                If TheTextFormatParam(8).SystemFont2LastName.ToLower <> RTBBox9MainFont2.Name.ToLower Then
                    'Cs20:"selbelixnonelib2"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                    If TheTextFormatParam(8).SystemFont2LastName.ToLower.Contains("selbelixnonelib2") = False Then
                        ExistExceedChar = True
                        ExistExceedText = ExistExceedText + "九区二类字：" + TheTextFormatParam(8).SystemFont2LastName + ChrW(13) + ChrW(10)
                    End If
                End If
            End If
            If TheTextFormatParam(8).UseSystemFont2 = 2 Then Call ReadInsideFontLib(MyCharPart9_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))

            RTBoxMainColor1 = RTBox9MainColor1
            RTBoxMainColor2 = RTBox9MainColor2
            End If

            ' Region 10 is processed last. If it has text, its colors are the ones left in
            ' RTBoxMainColor1 and RTBoxMainColor2, and CurrentBox ends at 10.
            If ((Me.RtBox10.Text <> "")) And (ModelBlock = 0) Then

            RtBox10_GotFocus(sender, e)
            SearchFont(RtBox10, 10)
            RtBox10.SelectionLength = 0  '选择其中一个字符
            If TheTextFormatParam(9).UseSystemFont1 = 1 Then Call ReadFontLib1(TextBoxLib1.Text)
            If TheTextFormatParam(9).UseSystemFont1 = 0 Then
                If TheTextFormatParam(9).SystemFont1LastName.ToLower <> RTBBox10MainFont1.Name.ToLower Then
                    'Cs20:"selbelixnonelib1"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                    If TheTextFormatParam(9).SystemFont1LastName.ToLower.Contains("selbelixnonelib1") = False Then
                        ExistExceedChar = True
                        ExistExceedText = ExistExceedText + "十区一类字：" + TheTextFormatParam(9).SystemFont1LastName + ChrW(13) + ChrW(10)
                    End If
                End If
            End If
            If TheTextFormatParam(9).UseSystemFont1 = 2 Then Call ReadInsideFontLib(MyCharPart10_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
            CurrentBox = 10
            ' Entry 9 is the last of the ten format entries read here.
            Font2Found_10 = FindFont2(RtBox10)
            If TheTextFormatParam(9).UseSystemFont2 = 1 And Font2Found_10 = True Then Call ReadFontLib2(TextBoxLib2.Text)
            If TheTextFormatParam(9).UseSystemFont2 = 0 And Font2Found_10 = True Then
                If TheTextFormatParam(9).SystemFont2LastName.ToLower <> RTBBox10MainFont2.Name.ToLower Then
                    'Cs20:"selbelixnonelib2"是系统默认的首个字库，装载时用其作为标志不用换为另外的系列。
                    If TheTextFormatParam(9).SystemFont2LastName.ToLower.Contains("selbelixnonelib2") = False Then
                        ExistExceedChar = True
                        ExistExceedText = ExistExceedText + "十区二类字：" + TheTextFormatParam(9).SystemFont2LastName + ChrW(13) + ChrW(10)
                    End If
                End If
            End If
            If TheTextFormatParam(9).UseSystemFont2 = 2 Then Call ReadInsideFontLib(MyCharPart10_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
            RTBoxMainColor1 = RTBox10MainColor1
            RTBoxMainColor2 = RTBox10MainColor2
            End If

            ' PtchUseOnlyOneTime is True only while SetupCharDistAndHideChar runs. That call
            ' happens once, after every region's fonts are loaded and the hide-character tables
            ' are zeroed.
            PtchUseOnlyOneTime = True
            Call SetupCharDistAndHideChar()  '用这个功能可以开始更新数据
            PtchUseOnlyOneTime = False
            ' ShowExitTip is cleared before TotalBoxControl_ini_Set, so that call runs with the
            ' flag already False.
            ShowExitTip = False   '按钮栏直接设定为字符数发生变化
            Call TotalBoxControl_ini_Set()

            'V3.1 新增 变焦比例和联动功能
            RtBox1.Focus()
            'Cs20:选取第一个文本。
            RtBox1_GotFocus(sender, e)  'Cs20 把第一个文本记下。
            ' A zoom value below 0.05, including an unset 0 or a negative number, is replaced with
            ' 1.0 before it is applied, because ZoomFactor does not accept zero. A value of
            ' exactly 0.05 is kept. For example, 0.0 becomes 1.0, while 1.5 stays 1.5.
            If ZoomBox1 < 0.05 Then ZoomBox1 = 1.0#
            If ZoomBox2 < 0.05 Then ZoomBox2 = 1.0#
            If ZoomBox3 < 0.05 Then ZoomBox3 = 1.0#
            If ZoomBox4 < 0.05 Then ZoomBox4 = 1.0#
            If ZoomBox5 < 0.05 Then ZoomBox5 = 1.0#
            If ZoomBox6 < 0.05 Then ZoomBox6 = 1.0#
            If ZoomBox7 < 0.05 Then ZoomBox7 = 1.0#
            If ZoomBox8 < 0.05 Then ZoomBox8 = 1.0#
            If ZoomBox9 < 0.05 Then ZoomBox9 = 1.0#
            If ZoomBox10 < 0.05 Then ZoomBox10 = 1.0#
            ' The zoom values are applied only after RtBox1 has taken focus and its GotFocus
            ' handler has run.
            RtBox1.ZoomFactor = ZoomBox1
            RtBox2.ZoomFactor = ZoomBox2
            RtBox3.ZoomFactor = ZoomBox3
            RtBox4.ZoomFactor = ZoomBox4
            RtBox5.ZoomFactor = ZoomBox5
            RtBox6.ZoomFactor = ZoomBox6
            RtBox7.ZoomFactor = ZoomBox7
            RtBox8.ZoomFactor = ZoomBox8
            RtBox9.ZoomFactor = ZoomBox9
            RtBox10.ZoomFactor = ZoomBox10
            'Cs20:曲线栅格化。
            ChkJoin.Checked = JoinCurve

            '完成后弹出错误提示.
            If (ReportSystemFontError = True) And (ExistExceedChar = True) Then

                ' The fixed header is placed before the collected lines. Three missing fonts
                ' therefore appear as the last three lines, after the header text.
                ExistExceedText = "重要警告：请不要进行后续操作！ 确认以下信息后，再进行后续工作(建议点击<新建>，在原位置生成新的文字和原始文字进行对比)。" + ChrW(13) + ChrW(10) _
                                + ChrW(13) + ChrW(10) + ChrW(13) + ChrW(10) + ChrW(13) + ChrW(10) _
                                + "缺少下列系统字库，一些字体不能正确显示。" + ChrW(13) + ChrW(10) _
                                + ChrW(13) + ChrW(10) + "1 可能是本机系统字库发生了变化" + ChrW(13) + ChrW(10) _
                                + ChrW(13) + ChrW(10) + "2 当前NX的Part文件不是在本机创建的" + ChrW(13) + ChrW(10) _
                                + ChrW(13) + ChrW(10) + "3 上次使用过的系统字库残留信息仍然存在(此种情况可不理会，更新后下次不再出现)" + ChrW(13) + ChrW(10) _
                                + ChrW(13) + ChrW(10) + ChrW(13) + ChrW(10) + "请及时确认或安装相应字库。" + ChrW(13) + ChrW(10) _
                                + ChrW(13) + ChrW(10) + "具体情况如下：" + ChrW(13) + ChrW(10) _
                                + ChrW(13) + ChrW(10) + ExistExceedText

                ' The dialog's menu is hidden, and the caret is placed at position 0 with nothing
                ' selected, so the text opens unhighlighted at its top.
                Dim WarningForm As New CheckFontLibForm
                WarningForm.OpenToolStripMenuItem.Visible = False
                WarningForm.MenuStrip1.Visible = False
                WarningForm.Text = ("超出字库范围字符统计-缺少的系统字库")
                WarningForm.TextBox1.Text = ExistExceedText
                WarningForm.TextBox1.SelectionStart = 0
                WarningForm.TextBox1.SelectionLength = 0
                ' ShowDialog blocks until the user closes the window, and a form shown this way is
                ' not disposed on close, so Dispose is called explicitly right after.
                WarningForm.ShowDialog(Me)
                WarningForm.Dispose()

            End If

        Catch ex As Exception
            ' ex.ToString shows the exception type and stack as well as the message. Any step that
            ' throws skips everything after it, including the zoom restore and the warning dialog.
            MsgBox(ex.ToString)

        Finally
            ' This runs on both success and failure, so RtBox1 always ends with the caret at the
            ' start and nothing selected.
            RtBox1.SelectionStart = 0  '选择其中一个字符
            RtBox1.SelectionLength = 0  '选择其中一个字符

        End Try

    End Sub
End Class
