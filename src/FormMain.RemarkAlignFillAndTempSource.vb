' Turns an encoded remark string into readable multi-line text, re-runs text layout until arc
' lengths settle when reference alignment by angle is active, regenerates a fill curve from its
' stored attributes, and saves the rich-text boxes to temp files attached to the first curve.
' These routines share FormMain state: the NowRTBox_Text_nn strings decide which of the ten text
' parts are drawn and saved, and the alignment pass recomputes the Hzk_nn_ToDraw flags at its end
' from the profile-only checkbox. The alignment pass calls UpdateCurrentText repeatedly and
' compares PL_ArcLenght and TheAllTextLen before and after each call. Option Compare Text makes
' the = and <> string comparisons case-insensitive.
Option Compare Text

Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpenUI
Imports System.DirectoryServices
Imports System
Imports System.Drawing
Imports System.Windows.Forms

Imports System.Security
Imports System.Security.Permissions
Imports System.Text
Imports System.IO



Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "记录输入文本信息"
#End Region

#Region "显示和解释标记的报注字符串"
    ''' <summary>
    ''' Returns the input unchanged when the splitter marker is absent. Otherwise the text before
    ''' the marker becomes the first line, and the text after it is read as underscore-separated
    ''' fields. At least 13 fields are required because index 12 is always read, or indexing throws.
    ''' Field 0 containing "true" in any case turns on the parameter description; otherwise only the
    ''' prefix line is returned.
    ''' </summary>
    Private Function ExplodeRemString(ByVal InputString As String) As String
        ExplodeRemString = ""
        Dim IndexStart As Integer
        Dim Rembak As String
        Dim ExpStr() As String
        Dim HasSingleLineProfile As Boolean = False
        If InputString.Contains("ExampleUser0000RemStrSpliter") = True Then
            IndexStart = InputString.IndexOf("ExampleUser0000RemStrSpliter")
            Rembak = InputString.Substring(0, IndexStart)
            ' Replace strips the marker and any later copies of it, leaving only the field list to
            ' split.
            Dim ExpString As String = InputString.Substring(IndexStart).Replace("ExampleUser0000RemStrSpliter", "")
            ' An empty prefix adds no leading line feed, so the description starts on the first
            ' line.
            If Rembak = "" Then
                ExplodeRemString = ""
            Else
                ExplodeRemString = Rembak & vbLf
            End If
            ExpStr = ExpString.Split("_"c)
            ' Field 12 flags an extra single-line section for the hollow and raised cases. It is
            ' read before field 0 is checked, so a short field list fails even when the
            ' description is off.
            HasSingleLineProfile = ExpStr(12).ToLower.Contains("true")
            If ExpStr(0).ToLower.Contains("true") Then
                ' Field 1 picks the surface: 0 is the original surface, and 1 is a step surface
                ' with its height taken from field 2. CInt throws on non-numeric text, and other
                ' numbers add nothing. Example: fields starting "true_1_0.5" yield a step-surface
                ' line with height 0.5.
                Select Case CInt(ExpStr(1))
                    Case 0
                        ExplodeRemString = ExplodeRemString & "曲面位置：原始曲面"
                    Case 1
                        ExplodeRemString = ExplodeRemString & "曲面位置：台阶曲面。台阶高度：" & ExpStr(2)
                End Select
                ' Field 3 picks the profile type and which fields hold its section. Open single
                ' line uses 9 (draft), 4 (width) and 11 (depth). Solid and hollow outlines use 5
                ' (draft) and 6 (depth), and hollow adds width from 10. Raised solid reads 6 as a
                ' height. Values are copied as text, without formatting.
                Select Case CInt(ExpStr(3))
                    Case 0
                        ExplodeRemString = ExplodeRemString & vbLf & "轮廓类型：开放单线"
                        ExplodeRemString = ExplodeRemString & vbLf & "剖面：单侧斜度" & ExpStr(9) & "<$s>，线宽" & ExpStr(4) & "，深度" & ExpStr(11)
                    Case 1
                        ExplodeRemString = ExplodeRemString & vbLf & "轮廓类型：实心轮廓"
                        ExplodeRemString = ExplodeRemString & vbLf & "剖面：单侧斜度" & ExpStr(5) & "<$s>，深度" & ExpStr(6)
                    Case 2
                        ExplodeRemString = ExplodeRemString & vbLf & "轮廓类型：空心轮廓"
                        ExplodeRemString = ExplodeRemString & vbLf & "轮廓剖面：单侧斜度" & ExpStr(5) & "<$s>，线宽" & ExpStr(10) & "，深度" & ExpStr(6)
                        ' The single-line section reuses fields 9, 4 and 11, the same ones the
                        ' open single-line type shows.
                        If HasSingleLineProfile Then
                            ExplodeRemString = ExplodeRemString & vbLf & "单线剖面：单侧斜度" & ExpStr(9) & "<$s>，线宽" & ExpStr(4) & "，深度" & ExpStr(11)
                        Else
                            'Do Nothing
                        End If
                    Case 3
                        ExplodeRemString = ExplodeRemString & vbLf & "轮廓类型：实心凸字"
                        ExplodeRemString = ExplodeRemString & vbLf & "轮廓剖面：单侧斜度" & ExpStr(5) & "<$s>，高度" & ExpStr(6)
                        If HasSingleLineProfile Then
                            ExplodeRemString = ExplodeRemString & vbLf & "单线剖面：单侧斜度" & ExpStr(9) & "<$s>，线宽" & ExpStr(4) & "，深度" & ExpStr(11)
                        Else
                            'Do Nothing
                        End If
                End Select
                ' Fields 7 and 8 are the top and bottom fillet radii. Val gives 0 for non-numeric
                ' text, so the fillet line appears only if either value parses above 0.01; for
                ' example "0_0.5" shows it and "0_0" does not.
                If Val(ExpStr(7)) > 0.01 Or Val(ExpStr(8)) > 0.01 Then
                    ExplodeRemString = ExplodeRemString & vbLf & "表面轮廓倒角R" & ExpStr(7) & "，底面轮廓倒角R" & ExpStr(8)
                Else
                    'Do nothing
                End If
            Else
                'Do Nothing
            End If
        Else
            ExplodeRemString = InputString
        End If
    End Function
#End Region

#Region "应用引导角度测试对齐移动"
    ''' <summary>
    ''' Runs text layout repeatedly while any drawn part uses reference alignment for angle with
    ''' alignment method 3 or lower. It stops once the total text length and the checked parts' arc
    ''' lengths stop changing, after at most 12 passes. Afterwards it always restores the
    ''' profile-only flag from its checkbox and recomputes the ten Hzk_nn_ToDraw flags, whether or
    ''' not any pass ran.
    ''' </summary>
    Private Sub AngleAlignMoveSub()
        ' Index n holds whether part n+1 is drawn; only drawn parts have their arc lengths
        ' compared below.
        Dim ThisPartIsUseThisLine(9) As Boolean
        Dim J As Integer
        ThisPartIsUseThisLine(0) = DrawPart1
        ThisPartIsUseThisLine(1) = DrawPart2
        ThisPartIsUseThisLine(2) = DrawPart3
        ThisPartIsUseThisLine(3) = DrawPart4
        ThisPartIsUseThisLine(4) = DrawPart5
        ThisPartIsUseThisLine(5) = DrawPart6
        ThisPartIsUseThisLine(6) = DrawPart7
        ThisPartIsUseThisLine(7) = DrawPart8
        ThisPartIsUseThisLine(8) = DrawPart9
        ThisPartIsUseThisLine(9) = DrawPart10
        Dim NeedToLoop As Boolean = False
        ' Later checks overwrite earlier ones, so LoopMaxPart ends as the highest qualifying part
        ' index. Example: if parts 2 and 5 qualify, LoopMaxPart is 4, and indices 0 to 4 are
        ' compared, skipping any part that is not drawn.
        Dim LoopMaxPart As Integer = 0
        ' Both operands of And are Boolean, so it acts as a logical AND that evaluates both sides;
        ' the <= comparison binds before And.
        If DrawPart1 AndAlso (TheTextFormatParam(0).UseRefAlignForAngle And AlignMth_1 <= 3) Then
            NeedToLoop = True
            LoopMaxPart = 0
        Else
            'Do Nothing
        End If
        If DrawPart2 AndAlso (TheTextFormatParam(1).UseRefAlignForAngle And AlignMth_2 <= 3) Then
            NeedToLoop = True
            LoopMaxPart = 1
        Else
            'Do Nothing
        End If

        If DrawPart3 AndAlso (TheTextFormatParam(2).UseRefAlignForAngle And AlignMth_3 <= 3) Then
            NeedToLoop = True
            LoopMaxPart = 2
        Else
            'Do Nothing
        End If

        If DrawPart4 AndAlso (TheTextFormatParam(3).UseRefAlignForAngle And AlignMth_4 <= 3) Then
            NeedToLoop = True
            LoopMaxPart = 3
        Else
            'Do Nothing
        End If
        If DrawPart5 AndAlso (TheTextFormatParam(4).UseRefAlignForAngle And AlignMth_5 <= 3) Then
            NeedToLoop = True
            LoopMaxPart = 4
        Else
            'Do Nothing
        End If
        If DrawPart6 AndAlso (TheTextFormatParam(5).UseRefAlignForAngle And AlignMth_6 <= 3) Then
            NeedToLoop = True
            LoopMaxPart = 5
        Else
            'Do Nothing
        End If
        If DrawPart7 AndAlso (TheTextFormatParam(6).UseRefAlignForAngle And AlignMth_7 <= 3) Then
            NeedToLoop = True
            LoopMaxPart = 6
        Else
            'Do Nothing
        End If
        If DrawPart8 AndAlso (TheTextFormatParam(7).UseRefAlignForAngle And AlignMth_8 <= 3) Then
            NeedToLoop = True
            LoopMaxPart = 7
        Else
            'Do Nothing
        End If

        If DrawPart9 AndAlso (TheTextFormatParam(8).UseRefAlignForAngle And AlignMth_9 <= 3) Then
            NeedToLoop = True
            LoopMaxPart = 8
        Else
            'Do Nothing
        End If

        If DrawPart10 AndAlso (TheTextFormatParam(9).UseRefAlignForAngle And AlignMth_10 <= 3) Then
            NeedToLoop = True
            LoopMaxPart = 9
        Else
            'Do Nothing
        End If

        If NeedToLoop = True Then
            ' During the passes, profile-only mode is forced on. Each Hzk flag then depends only
            ' on its text being non-empty and on arc or line drawing being active, without the
            ' local checkbox. If the mode was already on, the flags are left as they are.
            If DrawOnlyUsePartProfile = False Then
                DrawOnlyUsePartProfile = True
                If NowRTBox_Text_01 <> "" And (DrawTextToArc Or DrawTextToLine) Then
                    Hzk_01_ToDraw = True
                Else
                    Hzk_01_ToDraw = False
                End If
                If NowRTBox_Text_02 <> "" And (DrawTextToArc Or DrawTextToLine) Then
                    Hzk_02_ToDraw = True
                Else
                    Hzk_02_ToDraw = False
                End If
                If NowRTBox_Text_03 <> "" And (DrawTextToArc Or DrawTextToLine) Then
                    Hzk_03_ToDraw = True
                Else
                    Hzk_03_ToDraw = False
                End If
                If NowRTBox_Text_04 <> "" And (DrawTextToArc Or DrawTextToLine) Then
                    Hzk_04_ToDraw = True
                Else
                    Hzk_04_ToDraw = False
                End If
                If NowRTBox_Text_05 <> "" And (DrawTextToArc Or DrawTextToLine) Then
                    Hzk_05_ToDraw = True
                Else
                    Hzk_05_ToDraw = False
                End If
                If NowRTBox_Text_06 <> "" And (DrawTextToArc Or DrawTextToLine) Then
                    Hzk_06_ToDraw = True
                Else
                    Hzk_06_ToDraw = False
                End If
                If NowRTBox_Text_07 <> "" And (DrawTextToArc Or DrawTextToLine) Then
                    Hzk_07_ToDraw = True
                Else
                    Hzk_07_ToDraw = False
                End If
                If NowRTBox_Text_08 <> "" And (DrawTextToArc Or DrawTextToLine) Then
                    Hzk_08_ToDraw = True
                Else
                    Hzk_08_ToDraw = False
                End If
                If NowRTBox_Text_09 <> "" And (DrawTextToArc Or DrawTextToLine) Then
                    Hzk_09_ToDraw = True
                Else
                    Hzk_09_ToDraw = False
                End If
                If NowRTBox_Text_10 <> "" And (DrawTextToArc Or DrawTextToLine) Then
                    Hzk_10_ToDraw = True
                Else
                    Hzk_10_ToDraw = False
                End If
            End If
            Dim CurrentLen As Double = TheAllTextLen
            ' Sized to LoopMaxPart+1 so it holds a snapshot for every index the comparison loop
            ' visits.
            Dim PartalLen(LoopMaxPart) As Double
            Dim IsAlignMove As Boolean = False
            Dim J2 As Integer
            ' J2 bounds the work to 12 passes, so layout that never settles still ends.
            For J2 = 0 To 11
                ' The arc lengths and total length are captured before UpdateCurrentText, so each
                ' pass can be judged by how much it changed them.
                For J = 0 To LoopMaxPart
                    PartalLen(J) = PL_ArcLenght(J)
                Next
                CurrentLen = TheAllTextLen
                UpdateCurrentText()
                For J = 0 To LoopMaxPart
                    If ThisPartIsUseThisLine(J) = True Then
                        If J = 0 Then
                            ' Differences are rounded to 6 decimals, so changes smaller than 1e-6
                            ' count as none. IsAlignMove is set at index 0 and ANDed in for later
                            ' indices, and the scan stops at the first part that moved.
                            IsAlignMove = Math.Round(PartalLen(J) - PL_ArcLenght(J), 6) = 0
                        Else
                            IsAlignMove = IsAlignMove And Math.Round(PartalLen(J) - PL_ArcLenght(J), 6) = 0
                        End If
                        If IsAlignMove = False Then
                            Exit For
                        Else
                            'Do nothing
                        End If
                    Else
                        'Do Nothing
                    End If
                Next
                ' Another pass follows while the total length moved by 1e-6 or more or a checked
                ' part moved. Once both are stable, the loop exits early.
                If J2 <= 11 AndAlso (Math.Round(CurrentLen - TheAllTextLen, 6) <> 0 Or IsAlignMove = False) Then
                    'Continue Loop
                Else
                    Exit For
                End If
            Next
        End If

        ' Restores the user's profile-only choice after the forced mode used during the passes.
        DrawOnlyUsePartProfile = CheckBoxOnlyDrawProfile.Checked

        ' Final rule: a text part is drawn only if its local checkbox is ticked or profile-only
        ' mode is on, its text is non-empty, and arc or line drawing is active. And evaluates
        ' every operand here.
        If (Chk_LocalHZK_1.Checked Or DrawOnlyUsePartProfile) And NowRTBox_Text_01 <> "" And (DrawTextToArc Or DrawTextToLine) Then
            Hzk_01_ToDraw = True
        Else
            Hzk_01_ToDraw = False
        End If

        If (Chk_LocalHZK_2.Checked Or DrawOnlyUsePartProfile) And NowRTBox_Text_02 <> "" And (DrawTextToArc Or DrawTextToLine) Then
            Hzk_02_ToDraw = True
        Else
            Hzk_02_ToDraw = False
        End If

        If (Chk_LocalHZK_3.Checked Or DrawOnlyUsePartProfile) And NowRTBox_Text_03 <> "" And (DrawTextToArc Or DrawTextToLine) Then
            Hzk_03_ToDraw = True
        Else
            Hzk_03_ToDraw = False
        End If
        If (Chk_LocalHZK_4.Checked Or DrawOnlyUsePartProfile) And NowRTBox_Text_04 <> "" And (DrawTextToArc Or DrawTextToLine) Then
            Hzk_04_ToDraw = True
        Else
            Hzk_04_ToDraw = False
        End If
        If (Chk_LocalHZK_5.Checked Or DrawOnlyUsePartProfile) And NowRTBox_Text_05 <> "" And (DrawTextToArc Or DrawTextToLine) Then
            Hzk_05_ToDraw = True
        Else
            Hzk_05_ToDraw = False
        End If

        If (Chk_LocalHZK_6.Checked Or DrawOnlyUsePartProfile) And NowRTBox_Text_06 <> "" And (DrawTextToArc Or DrawTextToLine) Then
            Hzk_06_ToDraw = True
        Else
            Hzk_06_ToDraw = False
        End If

        If (Chk_LocalHZK_7.Checked Or DrawOnlyUsePartProfile) And NowRTBox_Text_07 <> "" And (DrawTextToArc Or DrawTextToLine) Then
            Hzk_07_ToDraw = True
        Else
            Hzk_07_ToDraw = False
        End If
        If (Chk_LocalHZK_8.Checked Or DrawOnlyUsePartProfile) And NowRTBox_Text_08 <> "" And (DrawTextToArc Or DrawTextToLine) Then
            Hzk_08_ToDraw = True
        Else
            Hzk_08_ToDraw = False
        End If
        If (Chk_LocalHZK_9.Checked Or DrawOnlyUsePartProfile) And NowRTBox_Text_09 <> "" And (DrawTextToArc Or DrawTextToLine) Then
            Hzk_09_ToDraw = True
        Else
            Hzk_09_ToDraw = False
        End If
        If (Chk_LocalHZK_10.Checked Or DrawOnlyUsePartProfile) And NowRTBox_Text_10 <> "" And (DrawTextToArc Or DrawTextToLine) Then
            Hzk_10_ToDraw = True
        Else
            Hzk_10_ToDraw = False
        End If
    End Sub
#End Region

#Region "Update填充生成填充曲线"
    ''' <summary>
    ''' Rebuilds a fill curve from a group of existing curves. The group's first member must carry
    ''' the fill-curve handle attribute, which points to the old fill curve. That curve's settings
    ''' are loaded into a hidden, disabled FormCharFillCurve before its OK handler is invoked
    ''' directly. A null tag, or a first member without the attribute, returns without doing
    ''' anything.
    ''' </summary>
    Private Sub UpdateFillCurve(ByVal ThisGroupTag As Tag, ByVal ThisIniName As String)
        If ThisGroupTag = NXOpen.Tag.Null Then Exit Sub
        Dim DeleteGroup As Group = NXObjectManager.Get(ThisGroupTag)
        Dim Member() As Tag = Nothing, Count As Integer = -1
        ' AskGroupData fills Member with the group's tags. Member(0) is read outside the Try, so
        ' the group must have at least one member.
        ufSess.Group.AskGroupData(ThisGroupTag, Member, Count)
        Dim OldCurve As NXObject = NXObjectManager.Get(Member(0))
        ' The main form's visibility and enabled state are captured here and put back in Finally,
        ' whatever the child form changes while it runs.
        Dim NowFormMainVisible As Boolean = Visible
        Dim NowFormMainEnable As Boolean = Enabled
        If OldCurve.HasUserAttribute(UG_Curve.TheFillCurveHandleAttribName, NXObject.AttributeType.String, -1) = False Then
            Exit Sub
        Else
            'Do nothing
        End If
        Split_UP.Panel1.Visible = True
        ' Member.Length-1 is the last index, not the count; the fill form receives every group
        ' member in ThisOutProjCurve.
        Dim CurCurveNum As Integer = Member.Length - 1
        Dim FormFillCurve As New FormCharFillCurve
        Dim I As Integer
        Try
            With FormFillCurve
                .ThisOutProjCurveNum = CurCurveNum
                ReDim .ThisOutProjCurve(CurCurveNum)
                For I = 0 To CurCurveNum
                    .ThisOutProjCurve(I) = NXObjectManager.Get(Member(I))
                Next
            End With
            Dim AlignStr As String = OldCurve.GetUserAttribute(UG_Curve.TheFillCurveHandleAttribName, NXObject.AttributeType.String, -1).StringValue
            ' The handle id is the text after the last space; with no space, LastIndexOf gives -1
            ' and the whole value is used. Example: a value ending in " 57" gives "57", which is
            ' then prefixed with "RM", the display part name and a space before AskTagOfHandle
            ' resolves it.
            Dim FindADash As Integer = AlignStr.LastIndexOf(" "c)
            Dim StrFillCurve As String = AlignStr.Substring(FindADash + 1)
            Dim OldFillCurveHandle As String = "RM" & TheDisplayPartName & " " & StrFillCurve
            Dim OldFillCurveTag As Tag = ufSess.Tag.AskTagOfHandle(OldFillCurveHandle)
            With FormFillCurve
                ' The form is shown, but every button is hidden and the form is disabled, so the
                ' user cannot interact while the update runs from code.
                .Show(Me)
                .BringToFront()
                .Focus()
                .Label7.Visible = True
                .BtnDelete.Visible = False
                .BtnUpdate.Visible = False
                .BtnOk.Visible = False
                .BtnPreview.Visible = False
                .Btn_ReSelect.Visible = False
                .BtnExit.Visible = False
                .Enabled = False
                ' The form is filled from the old fill curve's attributes and its final fill angle
                ' is computed before the OK handler runs. TheFillCurveBaseName is set from
                ' ThisIniName just before that call, which passes Nothing in place of a real
                ' click's sender and arguments.
                .GetCurveAttribute(OldFillCurveTag)
                .GetFinalFillAngle()
                FormUtilities.ReparentForm(FormFillCurve)
                TheFillCurveBaseName = ThisIniName
                .BtnOk_Click(Nothing, Nothing)
            End With
        Catch ex As Exception
            ' Any failure is reported in a message box, and the Finally block still closes the
            ' form and restores the main form.
            MsgBox(ex.ToString)
        Finally
            FormFillCurve.Close()
            Visible = NowFormMainVisible
            Enabled = NowFormMainEnable
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Writes each non-empty rich-text box to a temp file named from the given path plus a .rtf or
    ''' .rtf2 to .rtf10 suffix, and writes a summary to .rtftxt. It then restores the active box and
    ''' attaches the files to the first curve as attributes. Box 1 is saved even when empty.
    ''' </summary>
    Private Sub SaveTempSourceFile(ByVal TempSourceFilePath As String)
        ' CurrentBox is captured at entry so the matching GotFocus handler can be rerun at the
        ' end.
        Dim NowBoxNum As Integer = CurrentBox
        Dim TextString As String = ""
        ' GetFullPath makes the stored file names absolute and throws on an invalid path before
        ' any file is touched.
        TempSourceFilePath = Path.GetFullPath(TempSourceFilePath)
        ' Old files for all ten boxes are deleted first, so a box that is now empty leaves no
        ' stale file for the File.Exists checks below to attach.
        If File.Exists(TempSourceFilePath & ".rtf") Then
            File.Delete(TempSourceFilePath & ".rtf")
        Else
            'Do Nothing
        End If
        If File.Exists(TempSourceFilePath & ".rtf2") Then
            File.Delete(TempSourceFilePath & ".rtf2")
        Else
            'Do Nothing
        End If
        If File.Exists(TempSourceFilePath & ".rtf3") Then
            File.Delete(TempSourceFilePath & ".rtf3")
        Else
            'Do Nothing
        End If
        If File.Exists(TempSourceFilePath & ".rtf4") Then
            File.Delete(TempSourceFilePath & ".rtf4")
        Else
            'Do Nothing
        End If
        If File.Exists(TempSourceFilePath & ".rtf5") Then
            File.Delete(TempSourceFilePath & ".rtf5")
        Else
            'Do Nothing
        End If
        If File.Exists(TempSourceFilePath & ".rtf6") Then
            File.Delete(TempSourceFilePath & ".rtf6")
        Else
            'Do Nothing
        End If
        If File.Exists(TempSourceFilePath & ".rtf7") Then
            File.Delete(TempSourceFilePath & ".rtf7")
        Else
            'Do Nothing
        End If
        If File.Exists(TempSourceFilePath & ".rtf8") Then
            File.Delete(TempSourceFilePath & ".rtf8")
        Else
            'Do Nothing
        End If
        If File.Exists(TempSourceFilePath & ".rtf9") Then
            File.Delete(TempSourceFilePath & ".rtf9")
        Else
            'Do Nothing
        End If
        If File.Exists(TempSourceFilePath & ".rtf10") Then
            File.Delete(TempSourceFilePath & ".rtf10")
        Else
            'Do Nothing
        End If

        SaveRtf(RtBox1, TempSourceFilePath & ".rtf")
        If NowRTBox_Text_02 <> "" Then
            SaveRtf(RtBox2, TempSourceFilePath & ".rtf2")
        Else
            'Do Nothing
        End If
        If NowRTBox_Text_03 <> "" Then
            SaveRtf(RtBox3, TempSourceFilePath & ".rtf3")
        Else
            'Do Nothing
        End If
        If NowRTBox_Text_04 <> "" Then
            SaveRtf(RtBox4, TempSourceFilePath & ".rtf4")
        Else
            'Do Nothing
        End If
        If NowRTBox_Text_05 <> "" Then
            SaveRtf(RtBox5, TempSourceFilePath & ".rtf5")
        Else
            'Do Nothing
        End If
        If NowRTBox_Text_06 <> "" Then
            SaveRtf(RtBox6, TempSourceFilePath & ".rtf6")
        Else
            'Do Nothing
        End If
        If NowRTBox_Text_07 <> "" Then
            SaveRtf(RtBox7, TempSourceFilePath & ".rtf7")
        Else
            'Do Nothing
        End If
        If NowRTBox_Text_08 <> "" Then
            SaveRtf(RtBox8, TempSourceFilePath & ".rtf8")
        Else
            'Do Nothing
        End If
        If NowRTBox_Text_09 <> "" Then
            SaveRtf(RtBox9, TempSourceFilePath & ".rtf9")
        Else
            'Do Nothing
        End If
        If NowRTBox_Text_10 <> "" Then
            SaveRtf(RtBox10, TempSourceFilePath & ".rtf10")
        Else
            'Do Nothing
        End If

        ' The summary starts with the main file path and a separator line, followed by the
        ' PrepareToSave output. It is shown in TextBoxDetail as well as saved.
        TextString = "*主文件： " & TempSourceFilePath & ".rtf" & vbCrLf & "-------------------------" & vbCrLf & PrepareToSave()
        TextBoxDetail.Text = TextString
        RtBoxText.Text = ""

        ' The .rtftxt file is deleted before saving, like the box files above.
        If File.Exists(TempSourceFilePath & ".rtftxt") Then File.Delete(TempSourceFilePath & ".rtftxt")
        RtBoxText.Text = TextString
        SaveRtf(RtBoxText, TempSourceFilePath & ".rtftxt")

        ' At most one of these matches; a CurrentBox outside 1 to 10 reruns no handler. Nothing is
        ' passed as sender and event arguments.
        If NowBoxNum = 1 Then Call RtBox1_GotFocus(Nothing, Nothing)
        If NowBoxNum = 2 Then Call RtBox2_GotFocus(Nothing, Nothing)
        If NowBoxNum = 3 Then Call RtBox3_GotFocus(Nothing, Nothing)
        If NowBoxNum = 4 Then Call RtBox4_GotFocus(Nothing, Nothing)
        If NowBoxNum = 5 Then Call RtBox5_GotFocus(Nothing, Nothing)
        If NowBoxNum = 6 Then Call RtBox6_GotFocus(Nothing, Nothing)
        If NowBoxNum = 7 Then Call RtBox7_GotFocus(Nothing, Nothing)
        If NowBoxNum = 8 Then Call RtBox8_GotFocus(Nothing, Nothing)
        If NowBoxNum = 9 Then Call RtBox9_GotFocus(Nothing, Nothing)
        If NowBoxNum = 10 Then Call RtBox10_GotFocus(Nothing, Nothing)

        ' All attributes go on ugCurve(0), recorded in TheFirstCurveTag. A null tag skips the
        ' attaching step, while the files stay on disk.
        TheFirstCurveTag = ugCurve(0)
        Try
            If TheFirstCurveTag <> NXOpen.Tag.Null Then
                SendSourceFileToCurveAttribute(TheFirstCurveTag, TempSourceFilePath & ".rtf",
                 RtBox1BaseName, RtBox1BaseNum, Encoding.Default)
                ' After the deletions above, these checks find a file only if it was written
                ' during this call.
                If File.Exists(TempSourceFilePath & ".rtf2") Then
                    SendSourceFileToCurveAttribute(TheFirstCurveTag, TempSourceFilePath & ".rtf2",
                     RtBox2BaseName, RtBox2BaseNum, Encoding.Default)
                Else
                    'Do Nothing
                End If
                If File.Exists(TempSourceFilePath & ".rtf3") Then
                    SendSourceFileToCurveAttribute(TheFirstCurveTag, TempSourceFilePath & ".rtf3",
                     RtBox3BaseName, RtBox3BaseNum, Encoding.Default)
                Else
                    'Do Nothing
                End If
                If File.Exists(TempSourceFilePath & ".rtf4") Then
                    SendSourceFileToCurveAttribute(TheFirstCurveTag, TempSourceFilePath & ".rtf4",
                     RtBox4BaseName, RtBox4BaseNum, Encoding.Default)
                Else
                    'Do Nothing
                End If
                If File.Exists(TempSourceFilePath & ".rtf5") Then
                    SendSourceFileToCurveAttribute(TheFirstCurveTag, TempSourceFilePath & ".rtf5",
                     RtBox5BaseName, RtBox5BaseNum, Encoding.Default)
                Else
                    'Do Nothing
                End If
                If File.Exists(TempSourceFilePath & ".rtf6") Then
                    SendSourceFileToCurveAttribute(TheFirstCurveTag, TempSourceFilePath & ".rtf6",
                     RtBox6BaseName, RtBox6BaseNum, Encoding.Default)
                Else
                    'Do Nothing
                End If
                If File.Exists(TempSourceFilePath & ".rtf7") Then
                    SendSourceFileToCurveAttribute(TheFirstCurveTag, TempSourceFilePath & ".rtf7",
                     RtBox7BaseName, RtBox7BaseNum, Encoding.Default)
                Else
                    'Do Nothing
                End If
                If File.Exists(TempSourceFilePath & ".rtf8") Then
                    SendSourceFileToCurveAttribute(TheFirstCurveTag, TempSourceFilePath & ".rtf8",
                     RtBox8BaseName, RtBox8BaseNum, Encoding.Default)
                Else
                    'Do Nothing
                End If
                If File.Exists(TempSourceFilePath & ".rtf9") Then
                    SendSourceFileToCurveAttribute(TheFirstCurveTag, TempSourceFilePath & ".rtf9",
                     RtBox9BaseName, RtBox9BaseNum, Encoding.Default)
                Else
                    'Do Nothing
                End If
                If File.Exists(TempSourceFilePath & ".rtf10") Then
                    SendSourceFileToCurveAttribute(TheFirstCurveTag, TempSourceFilePath & ".rtf10",
                     RtBox10BaseName, RtBox10BaseNum, Encoding.Default)
                Else
                    'Do Nothing
                End If
                ' The summary file is attached last, under TextBaseName and TextBaseNum. Any
                ' exception while attaching is caught and ignored, so a failed attach leaves
                ' earlier attributes in place and reports nothing.
                SendSourceFileToCurveAttribute(TheFirstCurveTag, TempSourceFilePath & ".rtftxt",
                 TextBaseName, TextBaseNum, Encoding.Default)
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

End Class
