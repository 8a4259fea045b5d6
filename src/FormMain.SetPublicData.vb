Option Compare Text

Imports System.Math

Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Layer

Partial Public Class FormMain

    ''' <summary>
    ''' 设置程序全局变量选项
    ''' </summary>
    Private Sub SetPublicData()
        ' Nothing is passed as sender and args when event handlers are called directly below, so
        ' those handlers must accept Nothing.
        Dim sender As System.Object = Nothing
        ' Both locals stay Nothing for the whole method and are passed to every GotFocus handler
        ' and to RdBRadLine_CheckedChanged below.
        Dim e As EventArgs = Nothing

        ' This counts the zones that pass the gate below. The single-zone block check at the end
        ' depends on it.
        Dim NeedBoxCounts As Integer

        ' NeedBoxCounts ends between 0 and 10, since each of the ten zone blocks adds at most 1.
        ' For example, zones 1 and 4 passing their gates give 2, which skips the single-zone check
        ' at the end.
        NeedBoxCounts = 0

        ' The offset starts from zero on every call of this method. 0# is a Double literal, so no
        ' conversion is involved.
        Block_Offset_AddValue = 0#

        ' The checkbox states are copied into fields once, here. The zone gates and the
        ' NeedInsideLib tests below read these copies, so they all see the same values for the
        ' whole call.
        HideTextCurve = ChkHide.Checked

        DrawPartOneCenterLine = ChkPartOneBoundary.Checked

        ' Each DrawPartN also guards the Nth zone block below. A cleared checkbox skips that
        ' zone's library loading, its count and its warnings, even if its text is not empty.
        DrawPart1 = ChkPart1.Checked  '4.21
        DrawPart2 = ChkPart2.Checked
        DrawPart3 = ChkPart3.Checked
        DrawPart4 = ChkPart4.Checked
        DrawPart5 = ChkPart5.Checked
        DrawPart6 = ChkPart6.Checked
        DrawPart7 = ChkPart7.Checked
        DrawPart8 = ChkPart8.Checked
        DrawPart9 = ChkPart9.Checked
        DrawPart10 = ChkPart10.Checked

        ' Entries 0 to 9 hold zones 1 to 10.
        ThePartDataSetup(0).PartTextOut = DrawPart1
        ThePartDataSetup(1).PartTextOut = DrawPart2
        ThePartDataSetup(2).PartTextOut = DrawPart3
        ThePartDataSetup(3).PartTextOut = DrawPart4
        ThePartDataSetup(4).PartTextOut = DrawPart5
        ThePartDataSetup(5).PartTextOut = DrawPart6
        ThePartDataSetup(6).PartTextOut = DrawPart7
        ThePartDataSetup(7).PartTextOut = DrawPart8
        ThePartDataSetup(8).PartTextOut = DrawPart9
        ThePartDataSetup(9).PartTextOut = DrawPart10

        '************************************************************

        Dim LayerStatus As Integer
        ' Layer status 1 or 2 is left alone. Any other status brings up the message and sets the
        ' layer to 2 before drawing.
        If DrawToLayerType = 1 Then
            ' AskStatus returns the status through its second argument. LayerStatus holds the 0
            ' from its declaration only until this call fills it.
            ufSess.Layer.AskStatus(CustomLayerToDraw, LayerStatus)
            If LayerStatus = 2 Or LayerStatus = 1 Then
            Else
                ' For example, a returned status of 3 reaches this branch. The modal box waits for
                ' OK, and then SetStatus writes 2 for the same layer before the zone blocks below
                ' run.
                MsgBox("指定图层处于关闭或者非活动状态，需要立即打开！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "说明")
                ufSess.Layer.SetStatus(CustomLayerToDraw, 2)
            End If
        End If

        ' DrawToLayerType holds one value, so at most one of the two layer checks runs in a call.
        ' For 0, or any value other than 1 and 2, neither runs and no layer status is changed.
        Dim LayerStatusTxt As Integer
        ' Type 2 checks the layer that owns the selected object instead of the custom layer.
        If DrawToLayerType = 2 Then
            ' ObjOwnerLayer is used as it stands. Nothing in this method sets it, so it must
            ' already hold the layer number before this method is called.
            ufSess.Layer.AskStatus(ObjOwnerLayer, LayerStatusTxt)
            If LayerStatusTxt = 2 Or LayerStatusTxt = 1 Then

            Else
                MsgBox("文字图层处于关闭或者非活动状态，需要立即打开！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "说明")
                ufSess.Layer.SetStatus(ObjOwnerLayer, 2)
            End If
        End If

        ' Degrees become radians; for example, 30 becomes 0.5236. Val reads only the leading
        ' number, so "12abc" gives 12 and empty text gives 0.
        LocationRotAngle_Ini = PiDivBy180 * Val(TextBox_RotAngle.Text)
        ' The text angle follows the rotation angle unless TotalRotAngleOn supplies its own angle.
        LocationTransLineTextAngle = LocationRotAngle_Ini
        ' Example: rotation text 30 and total text 90 with TotalRotAngleOn set leave
        ' LocationRotAngle_Ini at 0.5236 but give LocationTransLineTextAngle 1.5708. With
        ' TotalRotAngleOn cleared, both hold 0.5236.
        If TotalRotAngleOn Then
            LocationTransLineTextAngle = PiDivBy180 * Val(TextBox_TotalAngle.Text)
        End If
        ' The phase is read whatever TotalRotAngleOn holds. For example, 45 in TextBoxPhase gives
        ' 0.7854.
        LocationRotPhase = PiDivBy180 * Val(TextBoxPhase.Text)

        ' Each coordinate is read on its own, so an unreadable Y box gives 0 for Y only. Val skips
        ' spaces inside the number and stops at the first other character: " 1 2" gives 12 and
        ' "-5.5mm" gives -5.5.
        RotCenterPoint(0) = Val(TextBox_X.Text)
        RotCenterPoint(1) = Val(TextBox_Y.Text)
        RotCenterPoint(2) = Val(TextBox_Z.Text)


        ' Empty text means no extension. Any other text goes through Val, like the calls
        ' above.
        If TextBox_CenExten.Text = "" Then
            TheLocateCenterLineExten = 0.0
        Else
            ' Example: "2.5" gives 2.5, and "abc" gives 0, the same value the empty case sets.
            TheLocateCenterLineExten = Val(TextBox_CenExten.Text)
        End If

        ' The progress text below is updated before each slow library step so the current zone and
        ' class can be shown.
        ProgressIsRun = True
        ' If no zone below loads a library, this preparing text is the last value written to
        ' messageToShow in this method.
        messageToShow = "正在做准备..."

        ' The radio-button handler is rerun here with Nothing arguments, before any library is
        ' loaded.
        RdBRadLine_CheckedChanged(sender, e)

        ' Both values start from 0.0 on every call, and nothing else in this method changes them.
        PartHigth1 = 0.0
        TheCurrentTopPos = 0.0

        ' Tip counters and leftover characters for both classes of every zone start empty on each
        ' run.
        GiveTip = 0
        GiveTip2_1 = 0
        GiveTip2_2 = 0
        GiveTip2_3 = 0
        GiveTip2_4 = 0
        GiveTip2_5 = 0
        GiveTip2_6 = 0
        GiveTip2_7 = 0
        GiveTip2_8 = 0
        GiveTip2_9 = 0
        GiveTip2_10 = 0

        ' Twenty strings are cleared, two for each of the ten zones. They follow the same N_M
        ' suffixes as the MyCharPartN_M tables loaded below.
        CharLeft1_1 = ""
        CharLeft1_2 = ""
        CharLeft2_1 = ""
        CharLeft2_2 = ""
        CharLeft3_1 = ""
        CharLeft3_2 = ""
        CharLeft4_1 = ""
        CharLeft4_2 = ""
        CharLeft5_1 = ""
        CharLeft5_2 = ""
        CharLeft6_1 = ""
        CharLeft6_2 = ""
        CharLeft7_1 = ""
        CharLeft7_2 = ""
        CharLeft8_1 = ""
        CharLeft8_2 = ""
        CharLeft9_1 = ""
        CharLeft9_2 = ""
        CharLeft10_1 = ""
        CharLeft10_2 = ""

        ' -1 marks "no internal library loaded". GetInsideFontLibrary sets it when it is called.
        TheInsideFontLibIndexOnLine = -1

        ' The plain And evaluates both sides, so TheTextFormatParam(0) to (9) must exist even for
        ' zones that are switched off. UseSystemFont value 0 means a dynamic library, 1 an
        ' external file and 2 an internal library, as the progress messages below show.
        Dim NeedInsideLib1 As Boolean = DrawPart1 And (TheTextFormatParam(0).UseSystemFont1 = 2 Or TheTextFormatParam(0).UseSystemFont2 = 2)
        ' Example: zone 3 enabled, with class 1 in mode 0 and class 2 in mode 2, gives True. The
        ' same modes with ChkPart3 cleared give False.
        Dim NeedInsideLib2 As Boolean = DrawPart2 And (TheTextFormatParam(1).UseSystemFont1 = 2 Or TheTextFormatParam(1).UseSystemFont2 = 2)
        Dim NeedInsideLib3 As Boolean = DrawPart3 And (TheTextFormatParam(2).UseSystemFont1 = 2 Or TheTextFormatParam(2).UseSystemFont2 = 2)
        Dim NeedInsideLib4 As Boolean = DrawPart4 And (TheTextFormatParam(3).UseSystemFont1 = 2 Or TheTextFormatParam(3).UseSystemFont2 = 2)
        Dim NeedInsideLib5 As Boolean = DrawPart5 And (TheTextFormatParam(4).UseSystemFont1 = 2 Or TheTextFormatParam(4).UseSystemFont2 = 2)
        Dim NeedInsideLib6 As Boolean = DrawPart6 And (TheTextFormatParam(5).UseSystemFont1 = 2 Or TheTextFormatParam(5).UseSystemFont2 = 2)
        Dim NeedInsideLib7 As Boolean = DrawPart7 And (TheTextFormatParam(6).UseSystemFont1 = 2 Or TheTextFormatParam(6).UseSystemFont2 = 2)
        Dim NeedInsideLib8 As Boolean = DrawPart8 And (TheTextFormatParam(7).UseSystemFont1 = 2 Or TheTextFormatParam(7).UseSystemFont2 = 2)
        Dim NeedInsideLib9 As Boolean = DrawPart9 And (TheTextFormatParam(8).UseSystemFont1 = 2 Or TheTextFormatParam(8).UseSystemFont2 = 2)
        Dim NeedInsideLib10 As Boolean = DrawPart10 And (TheTextFormatParam(9).UseSystemFont1 = 2 Or TheTextFormatParam(9).UseSystemFont2 = 2)

        ' The internal library list is fetched once for the whole run, not per zone. It is fetched
        ' only if some enabled zone uses mode 2 for either character class.
        If (NeedInsideLib1 Or NeedInsideLib2 Or NeedInsideLib3 Or NeedInsideLib4 Or NeedInsideLib5 Or NeedInsideLib6 Or NeedInsideLib7 Or NeedInsideLib8 Or NeedInsideLib9 Or NeedInsideLib10) Then
            ' This test ignores each zone's text, ModelBlock and CharFontLibReadIndex. A zone with
            ' empty text but mode 2 therefore still causes the fetch, even though its block below
            ' is skipped. When no enabled zone uses mode 2, TheInsideFontLibIndexOnLine stays -1.
            GetInsideFontLibrary(TheInsideFontLibIndexOnLine, TheInsideFontLibOnLine)
        End If

        '****************************************************************
        If NowRTBox_Text_01 <> "" And DrawPart1 And ModelBlock = FontModel.AllModel And CharFontLibReadIndex <= 0 Then
            ' A zone is processed only when its text is non-empty, its checkbox is on, ModelBlock
            ' is AllModel and CharFontLibReadIndex is 0 or less.
            NeedBoxCounts += 1

            ' The calls below read UseUGNX_SystemFont1/2 through TheTextFormatParam(CurrentBox -
            ' 1), not index 0. They pick up zone 1's entry only if CurrentBox is 1 once this
            ' GotFocus handler returns.
            RtBox1_GotFocus(sender, e)

            ' The three mode tests are separate Ifs, not ElseIf, but a single value can match only
            ' one of them. A mode outside 0, 1 and 2 matches none, and MyCharPart1_1 is left as it
            ' was.
            If TheTextFormatParam(0).UseSystemFont1 = 0 Then
                messageToShow = "正在创建动态字库：一区一类字..."
                RefreshSystemFont(0)
                ' ReDim without Preserve throws away the previous table. The new one has 65536
                ' slots, indexes 0 to 65535, one for every UTF-16 code unit value. So a dynamic
                ' library is rebuilt on every run.
                ReDim MyCharPart1_1(TheWindowsCharUpBoundary)
                ' The index here is CurrentBox - 1. The zone's own index, 0, is used only for the
                ' mode checks.
                CreatFontOnline.StartCreatFontOnline(MyCharPart1_1, RtBox1, RTBox1MainColor1, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1)
                ' CharAlreadyRead1 and NewLib1 change only in the dynamic and internal branches.
                ' After an external read they keep the values they had before this call.
                CharAlreadyRead1 = True
                NewLib1 = False
                ' Trace: a run in dynamic mode sets this flag. The user then switches class 1 to
                ' external, and the next run reads TextBoxLib1 and clears the flag. A third
                ' external run skips the read until a dynamic run sets the flag again.
                FontLib11ReadAgain = True
            End If
            ' The external file is read only while FontLib11ReadAgain is True. Reading clears the
            ' flag, and only the dynamic branch above sets it again. Back-to-back runs in external
            ' mode therefore read the file once.
            If TheTextFormatParam(0).UseSystemFont1 = 1 AndAlso FontLib11ReadAgain Then
                messageToShow = "正在读取外部自定义字库：一区一类字..."
                ' ReadFontLib1 takes no target array and always reads the path in TextBoxLib1.
                ' Every zone in external mode uses that same file.
                ReadFontLib1(TextBoxLib1.Text)
                ' The flag is cleared only after ReadFontLib1 returns. If the read throws out of
                ' the call, the flag stays True and control leaves this method before the later
                ' zones are prepared.
                FontLib11ReadAgain = False
            End If
            ' Unlike the dynamic branch, no ReDim comes first here: ReadInsideFontLib is handed
            ' MyCharPart1_1 as it currently stands.
            If TheTextFormatParam(0).UseSystemFont1 = 2 Then
                messageToShow = "正在读取内部自定义字库：一区一类字..."
                ' Internal mode re-reads on every run, with no ReadAgain flag. It loads the
                ' library named by the text of ComboBox_Lib1's selected item, which every zone
                ' shares.
                ReadInsideFontLib(MyCharPart1_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CharAlreadyRead1 = True
                NewLib1 = False
            End If


            ' Class-2 characters follow the same three modes as class 1. They use
            ' RefreshSystemFont(1), the second main colour and the TextBoxLib2/ComboBox_Lib2
            ' sources.
            If TheTextFormatParam(0).UseSystemFont2 = 0 Then
                messageToShow = "正在创建动态字库：一区二类字..."
                RefreshSystemFont(1)
                ReDim MyCharPart1_2(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart1_2, RtBox1, RTBox1MainColor2, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2)
                ' Class 2 keeps a single status flag, FontLibRead2_1, where class 1 sets two,
                ' CharAlreadyRead1 and NewLib1.
                FontLibRead2_1 = True
                FontLib12ReadAgain = True
            End If
            If TheTextFormatParam(0).UseSystemFont2 = 1 AndAlso FontLib12ReadAgain Then
                ' The external class-2 file is read only when FindFont2 returns True for this box.
                ' On False nothing is read and both flags stay as they were, so the next run tries
                ' again.
                Font2Found_01 = FindFont2(RtBox1)
                ' Font2Found_01 is assigned only in this branch. After runs in other modes, or
                ' once the flag is cleared, it still holds the result of the last external-mode
                ' check.
                If Font2Found_01 Then
                    messageToShow = "正在读取外部自定义字库：一区二类字..."
                    ' As with class 1, every zone in external mode reads the same TextBoxLib2
                    ' path, whichever zone's box passed FindFont2.
                    ReadFontLib2(TextBoxLib2.Text)
                    FontLib12ReadAgain = False
                    ' FontLibRead2_1 ends False after an external read and True after a dynamic
                    ' build or an internal read.
                    FontLibRead2_1 = False
                End If
            End If
            ' Internal mode has no FindFont2 test and no ReadAgain flag. It loads class 2 on every
            ' run, whatever the box holds.
            If TheTextFormatParam(0).UseSystemFont2 = 2 Then
                messageToShow = "正在读取内部自定义字库：一区二类字..."
                ReadInsideFontLib(MyCharPart1_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
                FontLibRead2_1 = True
            End If


            ' TransformWarningHasBeenShow is shared by all ten zones and is never cleared in this
            ' method. At most one of these warnings appears, and the zone named in it is simply
            ' the first enabled zone to trigger it.
            If (StartWidthWrap Or (DrawTextToLine And DrawTextToCylinder)) And Not TransformWarningHasBeenShow Then
                ' All zones test the same TextBoxNormalAngle. Rounding to 10 decimals lets a
                ' residue such as 1E-12 count as zero, and Val turns text it cannot read into 0.
                If Not Round(Val(TextBoxNormalAngle.Text), RoundRemain) = 0 Or CheckBoxAutoNormalAngle.Checked Then
                    ' Example: TextBoxNormalAngle holding "5" rounds to 5, so this warning shows
                    ' even with the auto box cleared. "0" with the auto box checked shows it too,
                    ' and "0" with the auto box cleared shows nothing.
                    ShowSingleWarningNXMessage("警告", "请注意！第一区法向角不为零或者自动法向角已打开。" & vbCrLf & vbCrLf & "创建贴合文字或者圆柱面文字时，法向角自动失效，不起作用！")
                    ' The flag is a field, not a local, so it stays True after this call. A repeat
                    ' run with the same settings then shows neither warning unless other code
                    ' clears it.
                    TransformWarningHasBeenShow = True
                End If
            End If

            ' This check is skipped whenever the warning above was already shown, because both
            ' share the same flag.
            If DrawTextToIni And Not TransformWarningHasBeenShow Then
                ' Only the auto box matters here. A manual angle such as "15" with the auto box
                ' cleared gives no warning for horizontal text.
                If CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第一区自动法向角已打开。" & vbCrLf & vbCrLf & "创建水平文字时，自动法向角不起作用！手动法向角仍然有效。")
                    TransformWarningHasBeenShow = True
                End If
            End If

        End If


        '******************************************************************

        If NowRTBox_Text_02 <> "" And DrawPart2 And ModelBlock = FontModel.AllModel And CharFontLibReadIndex <= 0 Then
            ' The count rises as soon as the gate passes, before any library work. A zone whose
            ' modes match none of 0, 1 and 2 still counts. Example: zones 1 and 2 both passing
            ' give 2.
            NeedBoxCounts += 1
            ' Zone 2 repeats the zone 1 sequence with index 1, RtBox2 and its own flags.
            ' CurrentBox - 1 must be 1 for the calls below.
            RtBox2_GotFocus(sender, e)

            If TheTextFormatParam(1).UseSystemFont1 = 0 Then
                messageToShow = "正在创建动态字库：二区一类字..."
                RefreshSystemFont(0)
                ReDim MyCharPart2_1(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart2_1, RtBox2, RTBox2MainColor1, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1)
                CharAlreadyRead2 = True
                NewLib2 = False
                FontLib21ReadAgain = True
            End If
            If TheTextFormatParam(1).UseSystemFont1 = 1 AndAlso FontLib21ReadAgain Then
                messageToShow = "正在读取外部自定义字库：二区一类字..."
                ' This reads the same TextBoxLib1 file as zone 1. A zone-1 read in this run does
                ' not stop this read, because each zone has its own ReadAgain flag.
                ReadFontLib1(TextBoxLib1.Text)
                FontLib21ReadAgain = False
            End If
            If TheTextFormatParam(1).UseSystemFont1 = 2 Then
                messageToShow = "正在读取内部自定义字库：二区一类字..."
                ReadInsideFontLib(MyCharPart2_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CharAlreadyRead2 = True
                NewLib2 = False
            End If

            If TheTextFormatParam(1).UseSystemFont2 = 0 Then
                messageToShow = "正在创建动态字库：二区二类字..."
                RefreshSystemFont(1)
                ReDim MyCharPart2_2(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart2_2, RtBox2, RTBox2MainColor2, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2)
                FontLibRead2_2 = True
                FontLib22ReadAgain = True
            End If
            If TheTextFormatParam(1).UseSystemFont2 = 1 AndAlso FontLib22ReadAgain Then
                ' FindFont2 is checked against this zone's box. A False result leaves
                ' FontLib22ReadAgain set for the next run.
                Font2Found_02 = FindFont2(RtBox2)
                If Font2Found_02 Then
                    messageToShow = "正在读取外部自定义字库：二区二类字..."
                    ReadFontLib2(TextBoxLib2.Text)
                    FontLib22ReadAgain = False
                    ' Trace for zone 2 class 2: when FindFont2(RtBox2) returns False,
                    ' FontLibRead2_2 and FontLib22ReadAgain keep their values. When it returns
                    ' True, TextBoxLib2 is read and both flags end False.
                    FontLibRead2_2 = False
                End If
            End If
            If TheTextFormatParam(1).UseSystemFont2 = 2 Then
                messageToShow = "正在读取内部自定义字库：二区二类字..."
                ReadInsideFontLib(MyCharPart2_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
                FontLibRead2_2 = True
            End If

            ' The outer test needs StartWidthWrap, or both DrawTextToLine and DrawTextToCylinder.
            ' For example, DrawTextToLine True with DrawTextToCylinder False and StartWidthWrap
            ' False skips the angle check in every zone.
            If (StartWidthWrap Or (DrawTextToLine And DrawTextToCylinder)) And Not TransformWarningHasBeenShow Then
                If Not Round(Val(TextBoxNormalAngle.Text), RoundRemain) = 0 Or CheckBoxAutoNormalAngle.Checked Then
                    ' Example: with zone 1 cleared and zone 2 passing with a normal angle of 5,
                    ' this message names zone 2, and no later zone shows it again.
                    ShowSingleWarningNXMessage("警告", "请注意！第二区法向角不为零或者自动法向角已打开。" & vbCrLf & vbCrLf & "创建贴合文字或者圆柱面文字时，法向角自动失效，不起作用！")
                    TransformWarningHasBeenShow = True
                End If
            End If


            If DrawTextToIni And Not TransformWarningHasBeenShow Then
                If CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第二区自动法向角已打开。" & vbCrLf & vbCrLf & "创建水平文字时，自动法向角不起作用！手动法向角仍然有效。")
                    TransformWarningHasBeenShow = True
                End If
            End If

        End If

        '******************************************************************

        If NowRTBox_Text_03 <> "" And DrawPart3 And ModelBlock = FontModel.AllModel And CharFontLibReadIndex <= 0 Then
            ' Example: with CharFontLibReadIndex at 1 this gate fails for every zone, so no zone
            ' is counted or loaded, while -1 or 0 lets it pass. A ModelBlock other than
            ' FontModel.AllModel has the same effect as 1.
            NeedBoxCounts += 1
            ' Zone 3 repeats the zone 1 sequence with index 2. CurrentBox - 1 must be 2 below.
            RtBox3_GotFocus(sender, e)

            If TheTextFormatParam(2).UseSystemFont1 = 0 Then
                messageToShow = "正在创建动态字库：三区一类字..."
                RefreshSystemFont(0)
                ReDim MyCharPart3_1(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart3_1, RtBox3, RTBox3MainColor1, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1)
                CharAlreadyRead3 = True
                NewLib3 = False
                FontLib31ReadAgain = True
            End If
            If TheTextFormatParam(2).UseSystemFont1 = 1 AndAlso FontLib31ReadAgain Then
                messageToShow = "正在读取外部自定义字库：三区一类字..."
                ReadFontLib1(TextBoxLib1.Text)
                FontLib31ReadAgain = False
            End If
            If TheTextFormatParam(2).UseSystemFont1 = 2 Then
                messageToShow = "正在读取内部自定义字库：三区一类字..."
                ReadInsideFontLib(MyCharPart3_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CharAlreadyRead3 = True
                NewLib3 = False
            End If


            If TheTextFormatParam(2).UseSystemFont2 = 0 Then
                messageToShow = "正在创建动态字库：三区二类字..."
                RefreshSystemFont(1)
                ReDim MyCharPart3_2(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart3_2, RtBox3, RTBox3MainColor2, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2)
                FontLibRead2_3 = True
                FontLib32ReadAgain = True
            End If
            If TheTextFormatParam(2).UseSystemFont2 = 1 AndAlso FontLib32ReadAgain Then
                ' FindFont2 runs only when class 2 is in mode 1 and the flag is set. Once a read
                ' clears FontLib32ReadAgain, later external runs skip the check and Font2Found_03
                ' keeps its last value.
                Font2Found_03 = FindFont2(RtBox3)
                If Font2Found_03 Then
                    messageToShow = "正在读取外部自定义字库：三区二类字..."
                    ReadFontLib2(TextBoxLib2.Text)
                    FontLib32ReadAgain = False
                    FontLibRead2_3 = False
                End If
            End If
            If TheTextFormatParam(2).UseSystemFont2 = 2 Then
                messageToShow = "正在读取内部自定义字库：三区二类字..."
                ReadInsideFontLib(MyCharPart3_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
                FontLibRead2_3 = True
            End If

            If (StartWidthWrap Or (DrawTextToLine And DrawTextToCylinder)) And Not TransformWarningHasBeenShow Then
                If Not Round(Val(TextBoxNormalAngle.Text), RoundRemain) = 0 Or CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第三区法向角不为零或者自动法向角已打开。" & vbCrLf & vbCrLf & "创建贴合文字或者圆柱面文字时，法向角自动失效，不起作用！")
                    TransformWarningHasBeenShow = True
                End If
            End If

            If DrawTextToIni And Not TransformWarningHasBeenShow Then
                If CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第三区自动法向角已打开。" & vbCrLf & vbCrLf & "创建水平文字时，自动法向角不起作用！手动法向角仍然有效。")
                    TransformWarningHasBeenShow = True
                End If
            End If

        End If

        '******************************************************************

        If NowRTBox_Text_04 <> "" And DrawPart4 And ModelBlock = FontModel.AllModel And CharFontLibReadIndex <= 0 Then
            NeedBoxCounts += 1
            ' Zone 4 repeats the zone 1 sequence with index 3. CurrentBox - 1 must be 3 below.
            RtBox4_GotFocus(sender, e)

            ' Progress trace for zone 4 with class 1 dynamic and class 2 internal: messageToShow
            ' holds the dynamic class-1 text during CreatFontOnline, then the internal class-2
            ' text during ReadInsideFontLib.
            If TheTextFormatParam(3).UseSystemFont1 = 0 Then
                messageToShow = "正在创建动态字库：四区一类字..."
                RefreshSystemFont(0)
                ReDim MyCharPart4_1(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart4_1, RtBox4, RTBox4MainColor1, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1)
                CharAlreadyRead4 = True
                NewLib4 = False
                FontLib41ReadAgain = True
            End If
            If TheTextFormatParam(3).UseSystemFont1 = 1 AndAlso FontLib41ReadAgain Then
                messageToShow = "正在读取外部自定义字库：四区一类字..."
                ReadFontLib1(TextBoxLib1.Text)
                FontLib41ReadAgain = False
            End If
            If TheTextFormatParam(3).UseSystemFont1 = 2 Then
                messageToShow = "正在读取内部自定义字库：四区一类字..."
                ReadInsideFontLib(MyCharPart4_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CharAlreadyRead4 = True
                NewLib4 = False
            End If


            If TheTextFormatParam(3).UseSystemFont2 = 0 Then
                messageToShow = "正在创建动态字库：四区二类字..."
                RefreshSystemFont(1)
                ReDim MyCharPart4_2(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart4_2, RtBox4, RTBox4MainColor2, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2)
                FontLibRead2_4 = True
                FontLib42ReadAgain = True
            End If
            If TheTextFormatParam(3).UseSystemFont2 = 1 AndAlso FontLib42ReadAgain Then
                Font2Found_04 = FindFont2(RtBox4)
                If Font2Found_04 Then
                    messageToShow = "正在读取外部自定义字库：四区二类字..."
                    ReadFontLib2(TextBoxLib2.Text)
                    FontLib42ReadAgain = False
                    FontLibRead2_4 = False
                End If
            End If
            If TheTextFormatParam(3).UseSystemFont2 = 2 Then
                messageToShow = "正在读取内部自定义字库：四区二类字..."
                ReadInsideFontLib(MyCharPart4_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
                FontLibRead2_4 = True
            End If


            If (StartWidthWrap Or (DrawTextToLine And DrawTextToCylinder)) And Not TransformWarningHasBeenShow Then
                If Not Round(Val(TextBoxNormalAngle.Text), RoundRemain) = 0 Or CheckBoxAutoNormalAngle.Checked Then
                    ' The message names zone 4 only when zones 1 to 3 raised no warning first,
                    ' whether they were skipped or their angle tests failed.
                    ShowSingleWarningNXMessage("警告", "请注意！第四区法向角不为零或者自动法向角已打开。" & vbCrLf & vbCrLf & "创建贴合文字或者圆柱面文字时，法向角自动失效，不起作用！")
                    TransformWarningHasBeenShow = True
                End If
            End If

            If DrawTextToIni And Not TransformWarningHasBeenShow Then
                If CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第四区自动法向角已打开。" & vbCrLf & vbCrLf & "创建水平文字时，自动法向角不起作用！手动法向角仍然有效。")
                    TransformWarningHasBeenShow = True
                End If
            End If

        End If

        '******************************************************************

        If NowRTBox_Text_05 <> "" And DrawPart5 And ModelBlock = FontModel.AllModel And CharFontLibReadIndex <= 0 Then
            ' The zones run one after another from 1 to 10, so each zone's loads and warnings
            ' finish before the next zone's GotFocus handler is called.
            NeedBoxCounts += 1
            ' Zone 5 repeats the zone 1 sequence with index 4. CurrentBox - 1 must be 4 below.
            RtBox5_GotFocus(sender, e)

            If TheTextFormatParam(4).UseSystemFont1 = 0 Then
                messageToShow = "正在创建动态字库：五区一类字..."
                RefreshSystemFont(0)
                ReDim MyCharPart5_1(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart5_1, RtBox5, RTBox5MainColor1, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1)
                CharAlreadyRead5 = True
                NewLib5 = False
                FontLib51ReadAgain = True
            End If
            If TheTextFormatParam(4).UseSystemFont1 = 1 AndAlso FontLib51ReadAgain Then
                messageToShow = "正在读取外部自定义字库：五区一类字..."
                ReadFontLib1(TextBoxLib1.Text)
                FontLib51ReadAgain = False
            End If
            If TheTextFormatParam(4).UseSystemFont1 = 2 Then
                messageToShow = "正在读取内部自定义字库：五区一类字..."
                ReadInsideFontLib(MyCharPart5_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CharAlreadyRead5 = True
                NewLib5 = False
            End If


            If TheTextFormatParam(4).UseSystemFont2 = 0 Then
                messageToShow = "正在创建动态字库：五区二类字..."
                RefreshSystemFont(1)
                ReDim MyCharPart5_2(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart5_2, RtBox5, RTBox5MainColor2, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2)
                FontLibRead2_5 = True
                FontLib52ReadAgain = True
            End If
            If TheTextFormatParam(4).UseSystemFont2 = 1 AndAlso FontLib52ReadAgain Then
                Font2Found_05 = FindFont2(RtBox5)
                If Font2Found_05 Then
                    messageToShow = "正在读取自定义字库：五区二类字..."
                    ReadFontLib2(TextBoxLib2.Text)
                    FontLib52ReadAgain = False
                    FontLibRead2_5 = False
                End If
            End If
            If TheTextFormatParam(4).UseSystemFont2 = 2 Then
                messageToShow = "正在读取内部自定义字库：五区二类字..."
                ReadInsideFontLib(MyCharPart5_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
                FontLibRead2_5 = True
            End If


            If (StartWidthWrap Or (DrawTextToLine And DrawTextToCylinder)) And Not TransformWarningHasBeenShow Then
                If Not Round(Val(TextBoxNormalAngle.Text), RoundRemain) = 0 Or CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第五区法向角不为零或者自动法向角已打开。" & vbCrLf & vbCrLf & "创建贴合文字或者圆柱面文字时，法向角自动失效，不起作用！")
                    TransformWarningHasBeenShow = True
                End If
            End If


            If DrawTextToIni And Not TransformWarningHasBeenShow Then
                If CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第五区自动法向角已打开。" & vbCrLf & vbCrLf & "创建水平文字时，自动法向角不起作用！手动法向角仍然有效。")
                    TransformWarningHasBeenShow = True
                End If
            End If

        End If

        '******************************************************************

        If NowRTBox_Text_06 <> "" And DrawPart6 And ModelBlock = FontModel.AllModel And CharFontLibReadIndex <= 0 Then
            NeedBoxCounts += 1
            ' Zone 6 repeats the zone 1 sequence with index 5. CurrentBox - 1 must be 5 below.
            RtBox6_GotFocus(sender, e)

            If TheTextFormatParam(5).UseSystemFont1 = 0 Then
                messageToShow = "正在创建动态字库：六区一类字..."
                RefreshSystemFont(0)
                ' This ReDim replaces MyCharPart6_1 even if an internal read filled it in an
                ' earlier run, so switching zone 6 from mode 2 to mode 0 starts from a newly
                ' allocated table.
                ReDim MyCharPart6_1(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart6_1, RtBox6, RTBox6MainColor1, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1)
                CharAlreadyRead6 = True
                NewLib6 = False
                FontLib61ReadAgain = True
            End If
            If TheTextFormatParam(5).UseSystemFont1 = 1 AndAlso FontLib61ReadAgain Then
                messageToShow = "正在读取外部自定义字库：六区一类字..."
                ReadFontLib1(TextBoxLib1.Text)
                FontLib61ReadAgain = False
            End If
            If TheTextFormatParam(5).UseSystemFont1 = 2 Then
                messageToShow = "正在读取内部自定义字库：六区一类字..."
                ReadInsideFontLib(MyCharPart6_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CharAlreadyRead6 = True
                NewLib6 = False
            End If


            If TheTextFormatParam(5).UseSystemFont2 = 0 Then
                messageToShow = "正在创建动态字库：六区二类字..."
                RefreshSystemFont(1)
                ReDim MyCharPart6_2(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart6_2, RtBox6, RTBox6MainColor2, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2)
                FontLibRead2_6 = True
                FontLib62ReadAgain = True
            End If
            If TheTextFormatParam(5).UseSystemFont2 = 1 AndAlso FontLib62ReadAgain Then
                Font2Found_06 = FindFont2(RtBox6)
                If Font2Found_06 Then
                    messageToShow = "正在读取外部自定义字库：六区二类字..."
                    ReadFontLib2(TextBoxLib2.Text)
                    FontLib62ReadAgain = False
                    FontLibRead2_6 = False
                End If
            End If
            If TheTextFormatParam(5).UseSystemFont2 = 2 Then
                messageToShow = "正在读取内部自定义字库：六区二类字..."
                ReadInsideFontLib(MyCharPart6_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
                FontLibRead2_6 = True
            End If

            If (StartWidthWrap Or (DrawTextToLine And DrawTextToCylinder)) And Not TransformWarningHasBeenShow Then
                If Not Round(Val(TextBoxNormalAngle.Text), RoundRemain) = 0 Or CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第六区法向角不为零或者自动法向角已打开。" & vbCrLf & vbCrLf & "创建贴合文字或者圆柱面文字时，法向角自动失效，不起作用！")
                    TransformWarningHasBeenShow = True
                End If
            End If

            If DrawTextToIni And Not TransformWarningHasBeenShow Then
                If CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第六区自动法向角已打开。" & vbCrLf & vbCrLf & "创建水平文字时，自动法向角不起作用！手动法向角仍然有效。")
                    TransformWarningHasBeenShow = True
                End If
            End If

        End If

        '******************************************************************

        If NowRTBox_Text_07 <> "" And DrawPart7 And ModelBlock = FontModel.AllModel And CharFontLibReadIndex <= 0 Then
            NeedBoxCounts += 1
            ' Zone 7 repeats the zone 1 sequence with index 6. CurrentBox - 1 must be 6 below.
            RtBox7_GotFocus(sender, e)

            If TheTextFormatParam(6).UseSystemFont1 = 0 Then
                messageToShow = "正在创建动态字库：七区一类字..."
                RefreshSystemFont(0)
                ReDim MyCharPart7_1(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart7_1, RtBox7, RTBox7MainColor1, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1)
                CharAlreadyRead7 = True
                NewLib7 = False
                FontLib71ReadAgain = True
            End If
            If TheTextFormatParam(6).UseSystemFont1 = 1 AndAlso FontLib71ReadAgain Then
                messageToShow = "正在读取外部自定义字库：七区一类字..."
                ReadFontLib1(TextBoxLib1.Text)
                FontLib71ReadAgain = False
            End If
            If TheTextFormatParam(6).UseSystemFont1 = 2 Then
                messageToShow = "正在读取内部自定义字库：七区一类字..."
                ' Switching zone 7 from mode 0 to mode 2 does not clear the table first.
                ' ReadInsideFontLib receives whatever table the earlier dynamic run left in
                ' MyCharPart7_1.
                ReadInsideFontLib(MyCharPart7_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CharAlreadyRead7 = True
                NewLib7 = False
            End If

            If TheTextFormatParam(6).UseSystemFont2 = 0 Then
                messageToShow = "正在创建动态字库：七区二类字..."
                RefreshSystemFont(1)
                ReDim MyCharPart7_2(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart7_2, RtBox7, RTBox7MainColor2, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2)
                FontLibRead2_7 = True
                FontLib72ReadAgain = True
            End If
            If TheTextFormatParam(6).UseSystemFont2 = 1 AndAlso FontLib72ReadAgain Then
                Font2Found_07 = FindFont2(RtBox7)
                If Font2Found_07 Then
                    messageToShow = "正在读取外部自定义字库：七区二类字..."
                    ReadFontLib2(TextBoxLib2.Text)
                    FontLib72ReadAgain = False
                    FontLibRead2_7 = False
                End If
            End If
            If TheTextFormatParam(6).UseSystemFont2 = 2 Then
                messageToShow = "正在读取内部自定义字库：七区二类字..."
                ReadInsideFontLib(MyCharPart7_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
                FontLibRead2_7 = True
            End If


            If (StartWidthWrap Or (DrawTextToLine And DrawTextToCylinder)) And Not TransformWarningHasBeenShow Then
                If Not Round(Val(TextBoxNormalAngle.Text), RoundRemain) = 0 Or CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第七区法向角不为零或者自动法向角已打开。" & vbCrLf & vbCrLf & "创建贴合文字或者圆柱面文字时，法向角自动失效，不起作用！")
                    TransformWarningHasBeenShow = True
                End If
            End If


            If DrawTextToIni And Not TransformWarningHasBeenShow Then
                If CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第七区自动法向角已打开。" & vbCrLf & vbCrLf & "创建水平文字时，自动法向角不起作用！手动法向角仍然有效。")
                    TransformWarningHasBeenShow = True
                End If
            End If


        End If

        '******************************************************************

        If NowRTBox_Text_08 <> "" And DrawPart8 And ModelBlock = FontModel.AllModel And CharFontLibReadIndex <= 0 Then
            NeedBoxCounts += 1
            ' Zone 8 repeats the zone 1 sequence with index 7. CurrentBox - 1 must be 7 below.
            RtBox8_GotFocus(sender, e)

            If TheTextFormatParam(7).UseSystemFont1 = 0 Then
                messageToShow = "正在创建动态字库：八区一类字..."
                ' RefreshSystemFont(0) runs in every dynamic class-1 branch before the ReDim and
                ' the build. Three zones in mode 0 therefore call it three times in one run.
                RefreshSystemFont(0)
                ReDim MyCharPart8_1(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart8_1, RtBox8, RTBox8MainColor1, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1)
                CharAlreadyRead8 = True
                NewLib8 = False
                FontLib81ReadAgain = True
            End If
            If TheTextFormatParam(7).UseSystemFont1 = 1 AndAlso FontLib81ReadAgain Then
                messageToShow = "正在读取外部自定义字库：八区一类字..."
                ReadFontLib1(TextBoxLib1.Text)
                FontLib81ReadAgain = False
            End If
            If TheTextFormatParam(7).UseSystemFont1 = 2 Then
                messageToShow = "正在读取内部自定义字库：八区一类字..."
                ReadInsideFontLib(MyCharPart8_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CharAlreadyRead8 = True
                NewLib8 = False
            End If


            If TheTextFormatParam(7).UseSystemFont2 = 0 Then
                messageToShow = "正在创建动态字库：八区二类字..."
                RefreshSystemFont(1)
                ReDim MyCharPart8_2(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart8_2, RtBox8, RTBox8MainColor2, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2)
                FontLibRead2_8 = True
                FontLib82ReadAgain = True
            End If
            If TheTextFormatParam(7).UseSystemFont2 = 1 AndAlso FontLib82ReadAgain Then
                Font2Found_08 = FindFont2(RtBox8)
                If Font2Found_08 Then
                    messageToShow = "正在读取外部自定义字库：八区二类字..."
                    ReadFontLib2(TextBoxLib2.Text)
                    FontLib82ReadAgain = False
                    FontLibRead2_8 = False
                End If
            End If
            If TheTextFormatParam(7).UseSystemFont2 = 2 Then
                messageToShow = "正在读取内部自定义字库：八区二类字..."
                ReadInsideFontLib(MyCharPart8_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
                FontLibRead2_8 = True
            End If


            If (StartWidthWrap Or (DrawTextToLine And DrawTextToCylinder)) And Not TransformWarningHasBeenShow Then
                If Not Round(Val(TextBoxNormalAngle.Text), RoundRemain) = 0 Or CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第八区法向角不为零或者自动法向角已打开。" & vbCrLf & vbCrLf & "创建贴合文字或者圆柱面文字时，法向角自动失效，不起作用！")
                    TransformWarningHasBeenShow = True
                End If
            End If


            If DrawTextToIni And Not TransformWarningHasBeenShow Then
                If CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第八区自动法向角已打开。" & vbCrLf & vbCrLf & "创建水平文字时，自动法向角不起作用！手动法向角仍然有效。")
                    TransformWarningHasBeenShow = True
                End If
            End If

        End If

        '******************************************************************

        If NowRTBox_Text_09 <> "" And DrawPart9 And ModelBlock = FontModel.AllModel And CharFontLibReadIndex <= 0 Then
            ' This handler is called only when zone 9 passes its gate. For a skipped zone, no
            ' GotFocus handler runs, so CurrentBox is not moved to that zone.
            NeedBoxCounts += 1
            ' Zone 9 repeats the zone 1 sequence with index 8. CurrentBox - 1 must be 8 below.
            RtBox9_GotFocus(sender, e)

            If TheTextFormatParam(8).UseSystemFont1 = 0 Then
                messageToShow = "正在创建动态字库：九区一类字..."
                RefreshSystemFont(0)
                ReDim MyCharPart9_1(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart9_1, RtBox9, RTBox9MainColor1, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1)
                CharAlreadyRead9 = True
                NewLib9 = False
                FontLib91ReadAgain = True
            End If
            If TheTextFormatParam(8).UseSystemFont1 = 1 AndAlso FontLib91ReadAgain Then
                messageToShow = "正在读取外部自定义字库：九区一类字..."
                ReadFontLib1(TextBoxLib1.Text)
                FontLib91ReadAgain = False
            End If
            If TheTextFormatParam(8).UseSystemFont1 = 2 Then
                messageToShow = "正在读取内部自定义字库：九区一类字..."
                ReadInsideFontLib(MyCharPart9_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CharAlreadyRead9 = True
                NewLib9 = False
            End If


            If TheTextFormatParam(8).UseSystemFont2 = 0 Then
                messageToShow = "正在创建动态字库：九区二类字..."
                RefreshSystemFont(1)
                ReDim MyCharPart9_2(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart9_2, RtBox9, RTBox9MainColor2, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2)
                FontLibRead2_9 = True
                FontLib92ReadAgain = True
            End If
            If TheTextFormatParam(8).UseSystemFont2 = 1 AndAlso FontLib92ReadAgain Then
                Font2Found_09 = FindFont2(RtBox9)
                If Font2Found_09 Then
                    messageToShow = "正在读取外部自定义字库：九区二类字..."
                    ReadFontLib2(TextBoxLib2.Text)
                    FontLib92ReadAgain = False
                    FontLibRead2_9 = False
                End If
            End If
            If TheTextFormatParam(8).UseSystemFont2 = 2 Then
                messageToShow = "正在读取内部自定义字库：九区二类字..."
                ReadInsideFontLib(MyCharPart9_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
                FontLibRead2_9 = True
            End If


            If (StartWidthWrap Or (DrawTextToLine And DrawTextToCylinder)) And Not TransformWarningHasBeenShow Then
                If Not Round(Val(TextBoxNormalAngle.Text), RoundRemain) = 0 Or CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第九区法向角不为零或者自动法向角已打开。" & vbCrLf & vbCrLf & "创建贴合文字或者圆柱面文字时，法向角自动失效，不起作用！")
                    TransformWarningHasBeenShow = True
                End If
            End If


            If DrawTextToIni And Not TransformWarningHasBeenShow Then
                If CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第九区自动法向角已打开。" & vbCrLf & vbCrLf & "创建水平文字时，自动法向角不起作用！手动法向角仍然有效。")
                    TransformWarningHasBeenShow = True
                End If
            End If

        End If

        '******************************************************************

        If NowRTBox_Text_10 <> "" And DrawPart10 And ModelBlock = FontModel.AllModel And CharFontLibReadIndex <= 0 Then
            ' As the last zone, any ReDim, read or warning here finishes before NeedBoxCounts is
            ' tested after this block.
            NeedBoxCounts += 1

            ' Zone 10 repeats the zone 1 sequence with index 9. CurrentBox - 1 must be 9 below.
            RtBox10_GotFocus(sender, e)

            If TheTextFormatParam(9).UseSystemFont1 = 0 Then
                messageToShow = "正在创建动态字库：十区一类字..."
                RefreshSystemFont(0)
                ReDim MyCharPart10_1(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart10_1, RtBox10, RTBox10MainColor1, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1)
                CharAlreadyRead10 = True
                NewLib10 = False
                FontLib101ReadAgain = True
            End If
            If TheTextFormatParam(9).UseSystemFont1 = 1 AndAlso FontLib101ReadAgain Then
                messageToShow = "正在读取外部自定义字库：十区一类字..."
                ' Within each zone, class 1 is handled before class 2. A zone in external mode for
                ' both classes reads TextBoxLib1 before TextBoxLib2.
                ReadFontLib1(TextBoxLib1.Text)
                FontLib101ReadAgain = False
            End If
            If TheTextFormatParam(9).UseSystemFont1 = 2 Then
                messageToShow = "正在读取内部自定义字库：十区一类字..."
                ReadInsideFontLib(MyCharPart10_1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
                CharAlreadyRead10 = True
                NewLib10 = False
            End If

            If TheTextFormatParam(9).UseSystemFont2 = 0 Then
                messageToShow = "正在创建动态字库：十区二类字..."
                RefreshSystemFont(1)
                ReDim MyCharPart10_2(TheWindowsCharUpBoundary)
                CreatFontOnline.StartCreatFontOnline(MyCharPart10_2, RtBox10, RTBox10MainColor2, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2)
                ' With FontLib102ReadAgain True again, the next external-mode run for class 2
                ' calls FindFont2 on RtBox10 before reading TextBoxLib2.
                FontLibRead2_10 = True
                FontLib102ReadAgain = True
            End If
            If TheTextFormatParam(9).UseSystemFont2 = 1 AndAlso FontLib102ReadAgain Then
                Font2Found_10 = FindFont2(RtBox10)
                If Font2Found_10 Then
                    messageToShow = "正在读取外部自定义字库：十区二类字..."
                    ReadFontLib2(TextBoxLib2.Text)
                    FontLib102ReadAgain = False
                    FontLibRead2_10 = False
                End If
            End If

            If TheTextFormatParam(9).UseSystemFont2 = 2 Then
                messageToShow = "正在读取内部自定义字库：十区二类字..."
                ReadInsideFontLib(MyCharPart10_2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
                FontLibRead2_10 = True
            End If


            If (StartWidthWrap Or (DrawTextToLine And DrawTextToCylinder)) And Not TransformWarningHasBeenShow Then
                If Not Round(Val(TextBoxNormalAngle.Text), RoundRemain) = 0 Or CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第十区法向角不为零或者自动法向角已打开。" & vbCrLf & vbCrLf & "创建贴合文字或者圆柱面文字时，法向角自动失效，不起作用！")
                    TransformWarningHasBeenShow = True
                End If
            End If


            ' When DrawTextToIni and the wrap condition both hold, each zone tests the wrap
            ' warning first. Once that warning is shown, it blocks this one.
            If DrawTextToIni And Not TransformWarningHasBeenShow Then
                If CheckBoxAutoNormalAngle.Checked Then
                    ShowSingleWarningNXMessage("警告", "请注意！第十区自动法向角已打开。" & vbCrLf & vbCrLf & "创建水平文字时，自动法向角不起作用！手动法向角仍然有效。")
                    TransformWarningHasBeenShow = True
                End If
            End If


        End If

        '特别警告：2020.09.15对于水平、圆柱面及直纹面等只画第一区时，如果偏调不在左对齐，要出现对中警告
        If NeedBoxCounts = 1 And DrawPart1 And Not AlignMth = 2 And Not AlignMth = 0 Then
            ' This warns only when exactly one zone passed the gate, zone 1 is enabled, AlignMth
            ' is neither 0 nor 2, and zone 1 holds only spaces while a block option is checked.
            ' Replace strips spaces only, so tabs or line breaks keep the text non-empty.
            If RtBox1.Text.Replace(" ", "") = "" And (Chk_HZK.Checked = True Or Chk_LocalHZK_1.Checked = True) Then
                ' Example: RtBox1 holding three spaces, Chk_HZK checked and AlignMth 1 show this
                ' warning. The test reads RtBox1.Text, not NowRTBox_Text_01, so it can also fire
                ' when zone 1 failed its gate and some other single zone gave the count of 1.
                ShowSingleWarningNXMessage("警告", "你可能是想绘制一个空白活字块" & vbCrLf & vbCrLf & "但是，活字块目前不对中！")
            End If
        End If

        ' Entries 0 to 3 follow the four arc radio buttons in this order.
        OptIdcate(0) = RdBNoARC.Checked
        ' The four entries are written after every zone block. Any code above that reads OptIdcate
        ' sees the values left by the previous call.
        OptIdcate(1) = RdB_ARC_VER.Checked
        OptIdcate(2) = RdBAllARC.Checked
        OptIdcate(3) = RdB_ARC_HOR.Checked

        ' This is reached only after every zone has been prepared and any warnings have been
        ' shown.
        ProgramRunContinue = True
        ' Under the Jalmenex default model the library setup is forced on and custom colour off,
        ' whatever the form shows.
        If DefaultModel = PublicModule.InitiaModel.Jalmenex Then
            ' This override comes after the zone blocks. The library loads above therefore ran
            ' before UseLibJalmenexSetup and UseCustomColor were forced.
            UseLibJalmenexSetup = True
            UseCustomColor = False
        End If

    End Sub



End Class
