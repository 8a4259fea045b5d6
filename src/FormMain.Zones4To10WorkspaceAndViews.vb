Option Compare Text
Imports System.IO
Imports System.Text
Imports System.Reflection
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "输入区 4-10 的焦点切换"

    ' Zone names as the captions spell them: index 1 is "一" ... index 10 is "十".
    Private Shared ReadOnly ZoneCnNum() As String = {"", "一", "二", "三", "四", "五", "六", "七", "八", "九", "十"}

    Public Sub RtBox4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtBox4.GotFocus
        OtherZoneGotFocus(4, RtBox4, RtBox4BackColor, RTBox4MainColor1, RTBox4MainColor2, RTBBox4MainFont1, RTBBox4MainFont2, TheDistHideChar4, Radius_4)
    End Sub

    Public Sub RtBox5_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtBox5.GotFocus
        OtherZoneGotFocus(5, RtBox5, RtBox5BackColor, RTBox5MainColor1, RTBox5MainColor2, RTBBox5MainFont1, RTBBox5MainFont2, TheDistHideChar5, Radius_5)
    End Sub

    Public Sub RtBox6_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtBox6.GotFocus
        OtherZoneGotFocus(6, RtBox6, RtBox6BackColor, RTBox6MainColor1, RTBox6MainColor2, RTBBox6MainFont1, RTBBox6MainFont2, TheDistHideChar6, Radius_6)
    End Sub

    Public Sub RtBox7_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtBox7.GotFocus
        OtherZoneGotFocus(7, RtBox7, RtBox7BackColor, RTBox7MainColor1, RTBox7MainColor2, RTBBox7MainFont1, RTBBox7MainFont2, TheDistHideChar7, Radius_7)
    End Sub

    Public Sub RtBox8_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtBox8.GotFocus
        OtherZoneGotFocus(8, RtBox8, RtBox8BackColor, RTBox8MainColor1, RTBox8MainColor2, RTBBox8MainFont1, RTBBox8MainFont2, TheDistHideChar8, Radius_8)
    End Sub

    Public Sub RtBox9_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtBox9.GotFocus
        OtherZoneGotFocus(9, RtBox9, RtBox9BackColor, RTBox9MainColor1, RTBox9MainColor2, RTBBox9MainFont1, RTBBox9MainFont2, TheDistHideChar9, Radius_9)
    End Sub

    Public Sub RtBox10_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtBox10.GotFocus
        OtherZoneGotFocus(10, RtBox10, RtBox10BackColor, RTBox10MainColor1, RTBox10MainColor2, RTBBox10MainFont1, RTBBox10MainFont2, TheDistHideChar10, Radius_10)
    End Sub

    ''' <summary>
    ''' The body of RtBox3_GotFocus for zones 4 to 10: the previous zone's controls are stored in its
    ''' slot first, then this zone's parameters, colours, fonts and hidden-character table are put in
    ''' the shared controls.
    ''' </summary>
    Private Sub OtherZoneGotFocus(ByVal N As Integer, ByVal ThisBox As RichTextBox, ByVal ThisBackColor As Color,
                                  ByVal ThisColor1 As Color, ByVal ThisColor2 As Color, ByVal ThisFont1 As Font, ByVal ThisFont2 As Font,
                                  ByVal ThisHideTable() As DistHideCharType, ByRef ThisRadius As Double)
        TheCurrentRichBox = ThisBox
        ' CurrentBox still names the zone that had focus before, so its slot gets the controls.
        GetValueFromInterfaceControl(CurrentBox - 1)

        Dim Boxes() As RichTextBox = {RtBox1, RtBox2, RtBox3, RtBox4, RtBox5, RtBox6, RtBox7, RtBox8, RtBox9, RtBox10}
        For Each b As RichTextBox In Boxes
            b.BackColor = RTBoxGrayColor
        Next
        ThisBox.BackColor = ThisBackColor

        Dim Cn As String = ZoneCnNum(N)
        GroupBox_TextAngle.Text = "第" & Cn & "区字体高度预压缩设置"
        LabelFontDistType.Text = "排布圆与字间距测量点" & N.ToString
        Label_NormalAngle.Text = "法向角" & N.ToString
        Label7.Text = "一类字库" & N.ToString
        Label8.Text = "二类字库" & N.ToString
        AFontToolBarStripMenuItem.Text = "设置一类字体" & N.ToString
        BFontToolBarStripMenuItem.Text = "设置二类字体" & N.ToString
        RdBFont1.Text = "一类字" & N.ToString
        RdBFont2.Text = "二类字" & N.ToString
        AFontToolStripMenuItem.Text = "设置一类字体" & N.ToString
        BFontToolStripMenuItem.Text = "设置二类字体" & N.ToString
        A_NX_FontToolStripMenuItem.Text = AFontToolStripMenuItem.Text & " (NX)"
        B_NX_FontToolStripMenuItem.Text = BFontToolStripMenuItem.Text & " (NX)"
        A_NX_FontToolBarStripMenuItem.Text = AFontToolBarStripMenuItem.Text & " (NX)"
        B_NX_FontToolBarStripMenuItem.Text = BFontToolBarStripMenuItem.Text & " (NX)"
        Label_2_1.Text = "二类字对齐一类字位置" & N.ToString

        CurrentBox = N
        PartToolStripMenuItem.Text = "当前输入区：" & Format(CurrentBox, "00") & " (" & Format(TheCurrentRichBox.ZoomFactor * 100.0F, "0") & "%)"
        PartToolStripMenuItem.ForeColor = ThisBox.SelectionColor

        Label19.Text = Cn & "区"
        Label39.Text = Cn & "区"
        Label49.Text = Cn & "区"
        CheckBoxPreview.Text = "预览字体实际形状" & N.ToString

        RTBoxMainColor1 = ThisColor1
        RTBoxMainColor2 = ThisColor2
        SetInterFaceControlParm(TheTextFormatParam(N - 1))

        RTBBoxMainFont1 = ThisFont1
        RTBBoxMainFont2 = ThisFont2
        LabelColor1.BackColor = RTBoxMainColor1
        LabelColor2.BackColor = RTBoxMainColor2
        TextBox_B.Text = GetFontInformation(RTBBoxMainFont1, RTBoxMainColor1)
        TextBox_B2.Text = GetFontInformation(RTBBoxMainFont2, RTBoxMainColor2)

        For I As Integer = 0 To TheWindowsCharUpBoundary
            DistHideChar(I).CharName = ThisHideTable(I).CharName
            DistHideChar(I).CharWidth = ThisHideTable(I).CharWidth
            DistHideChar(I).HideCharID = ThisHideTable(I).HideCharID
        Next

        SetOptIdCate()
        SetGroupBoxTextName("第" & Cn & "区")

        ThisRadius = GetValueFromExpression(TextBoxRadius.Text, 235)

        SetControlEnable(True)

        Label2.Visible = False
        Label2.Text = "半径" & N.ToString
        LabelSelectArc.Visible = False
        LabelRadArc.Visible = False
        LabelDelatRad.Visible = True

        If TheTextFormatParam(N - 1).UseRelativeRadius = True Or TotalRadiusOn = True Then
            TextBox_DelatRad.Visible = True
            TextBoxRadius.Visible = False
            LabelDelatRad.ForeColor = Color.Blue
            LabelDelatRad.Text = "相对半径" & CurrentBox.ToString
            LabelRadLocationEnable(True)
        Else
            TextBox_DelatRad.Visible = False
            TextBoxRadius.Visible = True
            LabelDelatRad.ForeColor = Me.ForeColor
            LabelDelatRad.Text = "排布半径" & CurrentBox.ToString
            LabelRadLocationEnable(False)
            If TheLinkedArcIndex >= 0 Then
                LabelDelatRad.Text = "相对半径" & CurrentBox.ToString
                TheTextFormatParam(CurrentBox - 1).UseRelativeRadius = True
                LabelDelatRad.ForeColor = Color.Blue
                TextBox_DelatRad.Visible = True
                TextBoxRadius.Visible = False
                LabelRadLocationEnable(True)
            End If
        End If

        GroupBoxBlockOffset_ControlDisplay(N)

        If TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1 = True Then
            RdbWinFont1.BackColor = Color.Yellow
        Else
            RdbWinFont1.BackColor = SystemColors.Control
        End If
        If TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2 = True Then
            RdbWinFont2.BackColor = Color.Yellow
        Else
            RdbWinFont2.BackColor = SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' The reverse of SetInterFaceControlParm: the shared panel controls are written back into the
    ''' zone slot ThisIndex (0 to 9). Any other index, for example -1 before a zone had focus, does
    ''' nothing.
    ''' </summary>
    Private Sub GetValueFromInterfaceControl(ByVal ThisIndex As Integer)
        If ThisIndex < 0 Or ThisIndex > 9 Then Exit Sub
        IniTextFormatParam(ThisIndex, False)
        With TheTextFormatParam(ThisIndex)
            .FontLibName(0) = TextBoxLib1.Text
            .FontLibName(1) = TextBoxLib2.Text
            .FontFacHor(0) = TextBoxW1.Text
            .FontFacHor(1) = TextBoxW2.Text
            .NormalAngleValue = Val(TextBoxNormalAngle.Text)
            .UseAutoNormalAngle = CheckBoxAutoNormalAngle.Checked
            .UseAutoLineNormalAngle = CheckBoxAutoNormalAngle_Line.Checked
            .UseAutoAccurateNormalAngle = CheckBoxAutoAngleAccurate.Checked
            If RdB_ARC_VER.Checked Then
                .TextOri = "圆弧化（水平线除外）"
            ElseIf RdBAllARC.Checked Then
                .TextOri = "完全圆弧化"
            ElseIf RdB_ARC_HOR.Checked Then
                .TextOri = "水平圆弧化"
            Else
                .TextOri = "单字整体旋转"
            End If
            .SlantLine_LineOut = Chk_SlantLine.Checked
            .FillFromStartEndCharCen = CheckBoxFillLen_StartEnd.Checked
            .HorLine_LineOut = Chk_HorLine.Checked
            .CharDistLocate = LabelEditFontDist.ImageIndex
            .CharDistType = If(LabelDistType.Text = "弧长", 0, 1)
            .TextAngle1 = Val(TextBoxTitleAngle1.Text)
            .TextAngle2 = Val(TextBoxTitleAngle2.Text)
            .TextRadius = TextBoxRadius.Text
            .DelatRadiusStr = TextBox_DelatRad.Text
            .DelatRadius = GetValueFromExpression(TextBox_DelatRad.Text, 0.0)
            .DelatRadLocation = RadLocationCode(LabelRadLocation.Text)
            .DelatThisRadLocation = RadLocationCode(LabelThisRadLocation.Text)
            .RefRadiaPartIndex = CInt(Val(LabelRadialRefRtBoxIndex.Text)) - 1
            .RefAnglePartIndex = CInt(Val(LabelAngleRefRtBoxIndex.Text)) - 1
            .UseRefAlignForAngle = CheckBoxAlign.Checked
            .RadiusAlign = If(RdBRadLine.Checked, "扇形角", "字间距")
            .FillAllWidth = RdbFill.Checked
            .WidthToFillStr = TextBoxFill.Text
            If Not .WidthToParamID Then .WidthToFill = GetValueFromExpression(TextBoxFill.Text, .WidthToFill)
            .FacToFill = Val(TextBoxFillFac.Text)
            .WidthToParamFillCurveHandleStr = TextBoxParamFill.Text
            .PreviewFont_ID = CheckBoxPreview.Checked
            Dim AlignNames() As String = {"默认", "左对齐", "中间对齐", "右对齐", "块对齐", "块中", "块右"}
            If AlignMth >= 0 And AlignMth <= 6 Then .HorAlign = AlignNames(AlignMth)
            .BlockOffsetStructDstStr = TextBox_BlockDefault.Text
            .BlockOffsetStructDst = GetValueFromExpression(TextBox_BlockDefault.Text, 0.0)
            .ThisHorDefValue = TextBoxVerDistChar2ToChar1.Text
            If RdBTop.Checked Then
                .VerAlign = "顶部对齐/" & .ThisHorDefValue
            ElseIf RdBMid.Checked Then
                .VerAlign = "中间对齐/" & .ThisHorDefValue
            Else
                .VerAlign = "底部对齐/" & .ThisHorDefValue
            End If
            If RdbWinFont1.Checked Then .UseSystemFont1 = 0
            If RdbOutFont1.Checked Then .UseSystemFont1 = 1
            If RdbInFont1.Checked Then .UseSystemFont1 = 2
            If RdbWinFont2.Checked Then .UseSystemFont2 = 0
            If RdbOutFont2.Checked Then .UseSystemFont2 = 1
            If RdbInFont2.Checked Then .UseSystemFont2 = 2
            .FixedWidth1 = ChkEq1.Checked
            .FixedWidth2 = ChkEq2.Checked
            .TheCharHeight(0) = TextBoxH1.Text
            .TheCharHeight(1) = TextBoxH2.Text
            .TheCharDist(0) = TextBoxD1.Text
            .TheCharDist(1) = TextBoxD2.Text
            .LineWidth(0) = Val(TextBoxLineWidth1.Text)
            .LineWidth(1) = Val(TextBoxLineWidth2.Text)
            .CharHeightAdd1 = Val(TextBoxH1_Add.Text)
            .CharHeightAdd2 = Val(TextBoxH2_Add.Text)
            ' The label caption names the spacing mode: "-1" is mode 1, "-2" mode 2 and "-0" mode 3.
            If Label_012.Text.EndsWith("-2") Then .TheLineDist(0) = 2
            If Label_012.Text.EndsWith("-1") Then .TheLineDist(0) = 1
            If Label_012.Text.EndsWith("-0") Then .TheLineDist(0) = 3
            .TheLineDistStr = TextBoxLD.Text
            .SpaceWidth = If(LabelSpace.Text = "默认空格", "默认空格/", "定义空格/") & TextBoxSPACE.Text
            .BlockAlignType = BlockSideCode(LabelAlign.Text)
            .BlockAlignFromType = BlockSideCode(LabelFromLocation.Text)
            .BlockAlignToType = BlockSideCode(LabelToLocation.Text)
            .BlockAlignSelfType = BlockSideCode(LabelArcLocation.Text)
            .BlockAlignDir = If(LabelAlignDir.Text.Contains("逆时针"), -1, 1)
            .InsideFont1Name = ComboItemText(ComboBox_Lib1)
            .InsideFont2Name = ComboItemText(ComboBox_Lib2)
        End With
    End Sub

    ' The selected item's text; "" with nothing selected.
    Private Shared Function ComboItemText(ByVal ThisBox As ComboBox) As String
        If ThisBox.SelectedItem Is Nothing Then Return ""
        Return ThisBox.GetItemText(ThisBox.SelectedItem)
    End Function

    Private Shared Function RadLocationCode(ByVal ThisText As String) As Integer
        If ThisText = "底径" Then Return -1
        If ThisText = "顶径" Then Return 1
        Return 0
    End Function

    ' "左侧"/"居左" is 0, "中部"/"居中" is 1 and "右侧"/"居右" is 2, as SetInterFaceControlParm shows them.
    Private Shared Function BlockSideCode(ByVal ThisText As String) As Integer
        If ThisText.Contains("中") Then Return 1
        If ThisText.Contains("右") Then Return 2
        Return 0
    End Function

    ''' <summary>
    ''' The four arc-ization flags follow the radio buttons of the zone just loaded, as the
    ''' RdBNoARC/RdB_ARC_VER/RdBAllARC/RdB_ARC_HOR click handlers set them.
    ''' </summary>
    Private Sub SetOptIdCate()
        OptIdcate(0) = RdBNoARC.Checked
        OptIdcate(1) = RdB_ARC_VER.Checked
        OptIdcate(2) = RdBAllARC.Checked
        OptIdcate(3) = RdB_ARC_HOR.Checked
        Chk_SlantLine.Enabled = OptIdcate(2) Or OptIdcate(3)
        Chk_HorLine.Enabled = OptIdcate(2)
    End Sub

    ''' <summary>
    ''' Puts the zone name after the captions of the group boxes that show per-zone settings, e.g.
    ''' "字体排列方式 [第三区]".
    ''' </summary>
    Private Sub SetGroupBoxTextName(ByVal ThisZoneName As String)
        Dim Boxes() As GroupBox = {GroupBoxMth, GroupBoxArc, GroupBoxAlign, GroupBoxFillType, GroupBoxLineToLine}
        For Each g As GroupBox In Boxes
            Dim BaseText As String = g.Text
            If BaseText.IndexOf(" [") >= 0 Then BaseText = BaseText.Substring(0, BaseText.IndexOf(" ["))
            g.Text = BaseText & " [" & ThisZoneName & "]"
        Next
    End Sub

    ''' <summary>
    ''' The circumferential offset of zones 2 to 10 relative to zone 1: only the row of the given zone
    ''' is shown, as an angle (AngNToOne) or an arc length (ArcNToOne) following UseNAngleToOne.
    ''' Zone 1 shows only the "no offset" note.
    ''' </summary>
    Private Sub GroupBoxBlockOffset_ControlDisplay(ByVal ThisZone As Integer)
        Label_PartNum.Visible = (ThisZone = 1)
        For k As Integer = 2 To 10
            Dim Shown As Boolean = (k = ThisZone)
            Dim UseAngle As Boolean = UseAngleToOne(k)
            Dim LbAngle As Label = CType(NamedControl("Lb_Angle" & k.ToString), Label)
            Dim LbIdPt As Label = CType(NamedControl("Lb_IdPt" & k.ToString), Label)
            Dim AngBox As TextBox = CType(NamedControl("Ang" & k.ToString & "ToOneTextBox"), TextBox)
            Dim ArcBox As TextBox = CType(NamedControl("Arc" & k.ToString & "ToOneTextBox"), TextBox)
            If LbAngle Is Nothing Or LbIdPt Is Nothing Or AngBox Is Nothing Or ArcBox Is Nothing Then Continue For
            If Shown Then
                LbAngle.Location = Lb_Angle2.Location
                LbIdPt.Location = Lb_IdPt2.Location
                AngBox.Location = Ang2ToOneTextBox.Location
                ArcBox.Location = Ang2ToOneTextBox.Location
                LbAngle.Text = If(UseAngle, "角度", "弧长")
            End If
            LbAngle.Visible = Shown
            LbIdPt.Visible = Shown
            AngBox.Visible = Shown And UseAngle
            ArcBox.Visible = Shown And Not UseAngle
        Next
    End Sub

    ' A panel control by its name (the zone-numbered ones); Nothing while the designer has not put
    ' it on the form yet.
    Private Function NamedControl(ByVal ThisName As String) As Control
        Dim Found() As Control = Controls.Find(ThisName, True)
        Return If(Found.Length > 0, Found(0), Nothing)
    End Function

    Private Function UseAngleToOne(ByVal ThisZone As Integer) As Boolean
        Return CBool(GetType(Comput).GetField("Use" & ThisZone.ToString & "AngleToOne").GetValue(Nothing))
    End Function

#End Region

#Region "工作空间(源文件)的保存与读取"

    Private Const FormatDashLine As String = "-------------------------"

    ''' <summary>
    ''' Gives a zone slot (0 to 9, and 10 for the overall remark) the arrays and texts that the panel,
    ''' the saving code and the drawing read. With ResetLists the per-character lists are cleared to
    ''' their neutral values (offset 0, scale 1, width value "-1"), as before a workspace is read.
    ''' </summary>
    Private Sub IniTextFormatParam(ByVal ThisIndex As Integer, ByVal ResetLists As Boolean)
        With TheTextFormatParam(ThisIndex)
            ' gate.Main gives the pairs their slots; empty slots get the values GetValueFromTxt falls back to.
            If .FontLibName Is Nothing Then ReDim .FontLibName(1)
            If .FontFacHor Is Nothing Then ReDim .FontFacHor(1)
            If .TheCharHeight Is Nothing Then ReDim .TheCharHeight(1)
            If .TheCharDist Is Nothing Then ReDim .TheCharDist(1)
            If .TheLineDist Is Nothing Then ReDim .TheLineDist(1)
            If .LineWidth Is Nothing Then ReDim .LineWidth(1)
            For k As Integer = 0 To 1
                If .FontLibName(k) Is Nothing Then .FontLibName(k) = ""
                If String.IsNullOrEmpty(.FontFacHor(k)) Then .FontFacHor(k) = "1"
                If String.IsNullOrEmpty(.TheCharHeight(k)) Then .TheCharHeight(k) = "10"
                If String.IsNullOrEmpty(.TheCharDist(k)) Then .TheCharDist(k) = "1"
            Next
            If .TheLineDist(0) = 0 Then .TheLineDist(0) = 1
            If .TextOri Is Nothing Then .TextOri = "单字整体旋转"
            If .TextRadius Is Nothing Then .TextRadius = "235"
            If .DelatRadiusStr Is Nothing Then .DelatRadiusStr = "0"
            If .RadiusAlign Is Nothing Then .RadiusAlign = "字间距"
            If .HorAlign Is Nothing Then .HorAlign = "默认"
            If .VerAlign Is Nothing Then .VerAlign = "底部对齐/0"
            If .ThisHorDefValue Is Nothing Then .ThisHorDefValue = "0"
            If .TheLineDistStr Is Nothing Then .TheLineDistStr = "2"
            If .SpaceWidth Is Nothing Then .SpaceWidth = "默认空格/6"
            If .SystemFont1LastName Is Nothing Then .SystemFont1LastName = "selbelixnonelib1"
            If .SystemFont2LastName Is Nothing Then .SystemFont2LastName = "selbelixnonelib2"
            If .InsideFont1Name Is Nothing Then .InsideFont1Name = ""
            If .InsideFont2Name Is Nothing Then .InsideFont2Name = ""
            If .OtherModify Is Nothing Then .OtherModify = ""
            If .WidthToFillStr Is Nothing Then .WidthToFillStr = "0"
            If .WidthToParamFillCurveHandleStr Is Nothing Then .WidthToParamFillCurveHandleStr = "NoneCurveParam"
            If .BlockOffsetStructDstStr Is Nothing Then .BlockOffsetStructDstStr = "0"
            If .OutLineCharShow1 Is Nothing Then .OutLineCharShow1 = "A"
            If .OutLineCharShow2 Is Nothing Then .OutLineCharShow2 = "A"
            If .CharFillLineShow1 Is Nothing Then .CharFillLineShow1 = "A"
            If .CharFillLineShow2 Is Nothing Then .CharFillLineShow2 = "A"
            If .CharFontLibWidthName1 Is Nothing Then .CharFontLibWidthName1 = "A"
            If .CharFontLibWidthName2 Is Nothing Then .CharFontLibWidthName2 = "A"
            If ResetLists OrElse .OutLineExtensionSingleValue1 Is Nothing Then
                ReDim .OutLineExtensionSingleValue1(TheWindowsCharUpBoundary)
                ReDim .OutLineExtensionSingleValue2(TheWindowsCharUpBoundary)
                ReDim .CharFillLineStartDelat1(TheWindowsCharUpBoundary)
                ReDim .CharFillLineStartDelat2(TheWindowsCharUpBoundary)
                ReDim .CharFontLibWidthScale1(TheWindowsCharUpBoundary)
                ReDim .CharFontLibWidthScale2(TheWindowsCharUpBoundary)
                ReDim .CharFontLibWidthValue1(TheWindowsCharUpBoundary)
                ReDim .CharFontLibWidthValue2(TheWindowsCharUpBoundary)
                For m As Integer = 0 To TheWindowsCharUpBoundary
                    .CharFillLineStartDelat1(m).Scale = 1.0
                    .CharFillLineStartDelat2(m).Scale = 1.0
                    .CharFontLibWidthScale1(m) = 1.0
                    .CharFontLibWidthScale2(m) = 1.0
                    .CharFontLibWidthValue1(m) = "-1"
                    .CharFontLibWidthValue2(m) = "-1"
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads the format file that SubProgramPrepareToSave and PrepareToSave write ("Key/Value" lines
    ''' in "*" sections, zone 1 first, zones 2 to 10 after a "数据区N" header, each ending with a line
    ''' of "%", then the settings shared by all zones) back into TheTextFormatParam, the zone
    ''' colours and tables, the HZK data and the panel. A missing file leaves every zone at its
    ''' defaults.
    ''' </summary>
    Private Sub ReadAndSetFormatFile(ByVal ThisFilePath As String)
        For i As Integer = 0 To 10
            IniTextFormatParam(i, True)
        Next
        If File.Exists(ThisFilePath) Then
            Dim Lines() As String
            Using sr As New StreamReader(ThisFilePath, Encoding.Default, True)
                Lines = sr.ReadToEnd().Replace(vbCrLf, vbLf).Split(CChar(vbLf))
            End Using
            Dim Zone As Integer = 1
            Dim Section As String = ""
            Dim ListKey As String = ""
            Dim NoteSlot As Integer = -1
            Dim NoteText As New StringBuilder
            Dim AcadNameIndex As Integer = -1
            Dim CombLines As List(Of String) = Nothing
            For Each ThisLine As String In Lines
                ThisLine = ThisLine.TrimEnd(CChar(vbCr))
                ' Free text (the notes) runs up to the next dash line.
                If NoteSlot >= 0 Then
                    If ThisLine = FormatDashLine Then
                        TheTextFormatParam(NoteSlot).OtherModify = NoteText.ToString
                        NoteSlot = -1
                    Else
                        NoteText.Append(ThisLine & vbCrLf)
                    End If
                    Continue For
                End If
                ' The names of the HZK library for AutoCAD follow their count, one a line.
                If AcadNameIndex >= 0 AndAlso AcadNameIndex <= HzkIndexForAcad AndAlso ThisLine.StartsWith(" ") AndAlso ThisLine.IndexOf("/") < 0 Then
                    HzkNameForAcad(AcadNameIndex) = ThisLine.Substring(1)
                    AcadNameIndex += 1
                    Continue For
                End If
                If CombLines IsNot Nothing Then
                    If ThisLine.StartsWith("}}}}}") Then
                        ReDim TheCombinChar(CombLines.Count - 1)
                        For c As Integer = 0 To CombLines.Count - 1
                            Dim EqPos As Integer = CombLines(c).IndexOf("=")
                            If EqPos >= 0 Then
                                TheCombinChar(c).CombinChar = CombLines(c).Substring(0, EqPos)
                                TheCombinChar(c).AllInOne = CombLines(c).Substring(EqPos + 1)
                            End If
                        Next
                        CombLines = Nothing
                    Else
                        CombLines.Add(ThisLine)
                    End If
                    Continue For
                End If
                If ThisLine.StartsWith(">>>@@@---以下为数据区") Then
                    Zone = CInt(Val(ThisLine.Substring(">>>@@@---以下为数据区".Length)))
                    Section = ""
                    Continue For
                End If
                If ThisLine.StartsWith("%%%%%") Then
                    Zone = 0
                    Section = ""
                    Continue For
                End If
                If ThisLine.StartsWith("{{{{{") Then
                    CombLines = New List(Of String)
                    Continue For
                End If
                If ThisLine.StartsWith("*") Then
                    Section = ThisLine
                    If ThisLine.StartsWith("*附加说明") AndAlso Zone >= 1 Then
                        NoteSlot = Zone - 1 : NoteText.Clear()
                    ElseIf ThisLine.StartsWith("*TotalRemarkStr") Then
                        NoteSlot = 10 : NoteText.Clear()
                    ElseIf ThisLine.StartsWith("*字体倾角2/") AndAlso Zone >= 1 Then
                        TheTextFormatParam(Zone - 1).TextAngle2 = Val(ThisLine.Substring(ThisLine.IndexOf("/") + 1))
                    ElseIf ThisLine.StartsWith("*设计者/") Then
                        TextBox8.Text = ThisLine.Substring(ThisLine.IndexOf("/") + 1)
                    End If
                    Continue For
                End If
                If ThisLine = FormatDashLine OrElse ThisLine.Trim = "" Then Continue For

                Dim SlashPos As Integer = ThisLine.IndexOf("/")
                Dim Key As String = If(SlashPos >= 0, ThisLine.Substring(0, SlashPos), ThisLine).Trim
                Dim Value As String = If(SlashPos >= 0, ThisLine.Substring(SlashPos + 1), "")

                ' The per-character lists between their Start and End lines.
                If ListKey <> "" Then
                    If Key.StartsWith(ListKey) Then
                        ListKey = ""
                    ElseIf Zone >= 1 Then
                        ReadFormatListLine(Zone - 1, ListKey, ThisLine.Trim)
                    End If
                    Continue For
                End If
                If Zone >= 1 AndAlso (Key Like "OutLineExtensionSingleStart#" OrElse Key Like "CharFillDelatStart#" OrElse
                                      Key Like "CharFontLibWidthScaleStart#" OrElse Key Like "CharFontLibWidthValueStart#") Then
                    ListKey = Key.Replace("Start", "End")
                    Continue For
                End If

                Try
                    If Zone >= 1 Then
                        ReadZoneFormatLine(Zone - 1, Section, Key, Value, ThisLine)
                    Else
                        If Key = "HzkIndexForAcad" Then
                            HzkIndexForAcad = CInt(Val(Value))
                            If HzkIndexForAcad >= 0 Then ReDim HzkNameForAcad(HzkIndexForAcad)
                            AcadNameIndex = 0
                        Else
                            ReadTotalFormatLine(Key, Value)
                        End If
                    End If
                Catch ex As Exception
                    ' A value that cannot be read leaves that setting as it was; the rest is read.
                End Try
            Next
        End If
        ' The controls show the zone that has focus, so the next focus change stores these values
        ' and not the ones the panel held before the file was read.
        If CurrentBox >= 1 And CurrentBox <= 10 Then SetInterFaceControlParm(TheTextFormatParam(CurrentBox - 1))
    End Sub

    Private Sub ReadFormatListLine(ByVal Z As Integer, ByVal ThisListEnd As String, ByVal ThisEntry As String)
        Dim Parts() As String = ThisEntry.Split("/"c)
        Dim m As Integer = CInt(Val(Parts(0)))
        If m < 0 Or m > TheWindowsCharUpBoundary Or Parts.Length < 2 Then Exit Sub
        Dim Cls As Integer = CInt(Val(ThisListEnd.Substring(ThisListEnd.Length - 1)))
        With TheTextFormatParam(Z)
            If ThisListEnd.StartsWith("OutLineExtensionSingleEnd") Then
                If Cls = 1 Then
                    .OutLineExtensionSingleValue1(m).Value = CDbl(Parts(1)) : .OutLineExtensionSingleValue1(m).ValueChangedID = True
                Else
                    .OutLineExtensionSingleValue2(m).Value = CDbl(Parts(1)) : .OutLineExtensionSingleValue2(m).ValueChangedID = True
                End If
            ElseIf ThisListEnd.StartsWith("CharFillDelatEnd") AndAlso Parts.Length >= 3 Then
                If Cls = 1 Then
                    .CharFillLineStartDelat1(m).Delat = CDbl(Parts(1)) : .CharFillLineStartDelat1(m).Scale = CDbl(Parts(2))
                Else
                    .CharFillLineStartDelat2(m).Delat = CDbl(Parts(1)) : .CharFillLineStartDelat2(m).Scale = CDbl(Parts(2))
                End If
            ElseIf ThisListEnd.StartsWith("CharFontLibWidthScaleEnd") Then
                If Cls = 1 Then .CharFontLibWidthScale1(m) = CDbl(Parts(1)) Else .CharFontLibWidthScale2(m) = CDbl(Parts(1))
            ElseIf ThisListEnd.StartsWith("CharFontLibWidthValueEnd") Then
                Dim Text As String = ThisEntry.Substring(ThisEntry.IndexOf("/") + 1)
                If Cls = 1 Then .CharFontLibWidthValue1(m) = Text Else .CharFontLibWidthValue2(m) = Text
            End If
        End With
    End Sub

    ''' <summary>
    ''' One "Key/Value" line of zone slot Z, read under the "*" section it stands in.
    ''' </summary>
    Private Sub ReadZoneFormatLine(ByVal Z As Integer, ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal RawLine As String)
        Dim N As Integer = Z + 1
        If Section.StartsWith("*字库文件及路径") Then
            If Key = "完整名称" Then TheTextFormatParam(Z).FontLibName(0) = Value
            If Key = "二类字库" Then TheTextFormatParam(Z).FontLibName(1) = Value
        ElseIf Section.StartsWith("*一类字二类字颜色") Then
            GetType(Comput).GetField("RTBox" & N.ToString & "MainColor" & If(Key.Contains("二类字"), "2", "1")).SetValue(Nothing, ParseColorText(Value))
        ElseIf Section.StartsWith("*输出目标") Then
            If Key = "圆弧排列" Then RdB_Arc.Checked = True
            If Key = "还原字库" Then Rdb_Ini.Checked = True
            If Key = "水平排列" Then RdB_Line.Checked = True
        ElseIf Section.StartsWith("*充填类型") Then
            Select Case Key
                Case "充满排布区" : TheTextFormatParam(Z).FillAllWidth = True
                Case "正常充填" : TheTextFormatParam(Z).FillAllWidth = False
                Case "排布区宽度"
                    TheTextFormatParam(Z).WidthToFillStr = Value
                    TheTextFormatParam(Z).WidthToFill = GetValueFromExpression(Value, 0.0)
                Case "字间距与空格比值" : TheTextFormatParam(Z).FacToFill = Val(Value)
                Case "WidthParamFillJournal" : TheTextFormatParam(Z).WidthToParamFillCurveHandleStr = Value
                Case "TheFillDistType1" : TheFillDistType(Z, 0) = CInt(Val(Value))
                Case "TheFillDistType2" : TheFillDistType(Z, 1) = CInt(Val(Value))
                Case Else : SetZoneFieldFromText(Z, Key, Value)
            End Select
        ElseIf Section.StartsWith("*字体排列方式") Then
            Select Case Key
                Case "单字整体旋转", "圆弧化（水平线除外）", "完全圆弧化", "水平圆弧化" : TheTextFormatParam(Z).TextOri = Key
                Case "字体倾角1" : TheTextFormatParam(Z).TextAngle1 = Val(Value)
                Case "排布半径" : TheTextFormatParam(Z).TextRadius = Value
                Case "法向偏角" : TheTextFormatParam(Z).NormalAngleValue = Val(Value)
                Case Else : SetZoneFieldFromText(Z, Key, Value)
            End Select
        ElseIf Section.StartsWith("*字间距与扇形角") Then
            If Key = "扇形角" Or Key = "字间距" Then
                TheTextFormatParam(Z).RadiusAlign = Key
            Else
                TheTextFormatParam(Z).HorAlign = Key
            End If
        ElseIf Section.StartsWith("*一类字、二类字水平对齐位置") Then
            TheTextFormatParam(Z).VerAlign = Key & "/" & Value
            TheTextFormatParam(Z).ThisHorDefValue = Value
        ElseIf Section.StartsWith("*一类字：") Or Section.StartsWith("*二类字：") Then
            ' An empty value keeps the zone's fallback value (IniTextFormatParam).
            Dim Cls As Integer = If(Section.StartsWith("*一类字"), 0, 1)
            If Key = "字高" And Value.Trim <> "" Then TheTextFormatParam(Z).TheCharHeight(Cls) = Value
            If Key = "字间距" And Value.Trim <> "" Then TheTextFormatParam(Z).TheCharDist(Cls) = Value
        ElseIf Section.StartsWith("*字体宽度系数") Then
            If Key = "宽度系数1" And Value.Trim <> "" Then TheTextFormatParam(Z).FontFacHor(0) = Value
            If Key = "宽度系数2" And Value.Trim <> "" Then TheTextFormatParam(Z).FontFacHor(1) = Value
        ElseIf Section.StartsWith("*线条宽度") Then
            If Key = "线宽1" Then TheTextFormatParam(Z).LineWidth(0) = Val(Value)
            If Key = "线宽2" Then TheTextFormatParam(Z).LineWidth(1) = Val(Value)
        ElseIf Section.StartsWith("*空格与行间距") Then
            If Key.StartsWith("行间距") Then
                ' The key is Label_012's caption: "行间距-1" (or the designer's "行间距1"), "行间距-2"
                ' or "行间距-0" for modes 1, 2 and 3.
                Select Case Key.Substring(Key.Length - 1)
                    Case "1" : TheTextFormatParam(Z).TheLineDist(0) = 1
                    Case "2" : TheTextFormatParam(Z).TheLineDist(0) = 2
                    Case Else : TheTextFormatParam(Z).TheLineDist(0) = 3
                End Select
                If Value.Trim <> "" Then TheTextFormatParam(Z).TheLineDistStr = Value
            ElseIf Key = "默认空格" Or Key = "定义空格" Then
                TheTextFormatParam(Z).SpaceWidth = Key & "/" & Value
            End If
        ElseIf Section.StartsWith("*系统字库使用情况") Then
            If Key.Contains("一类字使用系统字库") Then TheTextFormatParam(Z).UseSystemFont1 = CInt(Val(Value))
            If Key.Contains("二类字使用系统字库") Then TheTextFormatParam(Z).UseSystemFont2 = CInt(Val(Value))
        ElseIf Section.StartsWith("*系统字库名称") Then
            If Key.StartsWith("SystemFont1LastName") Then TheTextFormatParam(Z).SystemFont1LastName = Value
            If Key.StartsWith("SystemFont2LastName") Then TheTextFormatParam(Z).SystemFont2LastName = Value
        ElseIf Section.StartsWith("*InterFontLib") Then
            If Key.StartsWith("InsideFontLib1Name") Then TheTextFormatParam(Z).InsideFont1Name = Value
            If Key.StartsWith("InsideFontLib2Name") Then TheTextFormatParam(Z).InsideFont2Name = Value
        ElseIf Section.StartsWith("*字体等宽情况") Then
            If Key.Contains("一类字等宽") Then TheTextFormatParam(Z).FixedWidth1 = (Value.ToLower.Contains("true"))
            If Key.Contains("二类字等宽") Then TheTextFormatParam(Z).FixedWidth2 = (Value.ToLower.Contains("true"))
        ElseIf Section.StartsWith("*相对半径") Then
            Select Case Key
                Case "半径"
                    TheTextFormatParam(Z).DelatRadiusStr = Value
                    TheTextFormatParam(Z).DelatRadius = GetValueFromExpression(Value, 0.0)
                Case "DelatLocat" : TheTextFormatParam(Z).DelatRadLocation = CInt(Val(Value))
                Case "BlockOffsetDst"
                    TheTextFormatParam(Z).BlockOffsetStructDstStr = Value
                    TheTextFormatParam(Z).BlockOffsetStructDst = GetValueFromExpression(Value, 0.0)
                Case "CHK_HZK_L"
                    CType(NamedControl("Chk_LocalHZK_" & N.ToString), CheckBox).Checked = Value.ToLower.Contains("true")
                Case "HZK_LRAD_L" : GetType(Comput).GetField("Radius_" & N.ToString).SetValue(Nothing, CDbl(Value))
                Case "HZK_ANGLE_L" : GetType(Comput).GetField("Angle_" & N.ToString).SetValue(Nothing, CDbl(Value))
                Case Else
                    If Key.EndsWith("区使用") Then
                        TheTextFormatParam(Z).UseRelativeRadius = Value.ToLower.Contains("true")
                    ElseIf Key.EndsWith("_L") Then
                        SetHzkFieldFromText(HZK_Data_Local(Z), Key.Substring(0, Key.Length - 2), Value)
                    Else
                        SetZoneFieldFromText(Z, Key, Value)
                    End If
            End Select
        ElseIf Section.StartsWith("*特殊字符组合调整量") Or Section.StartsWith("*ComboSpaceCharWidth") Then
            ' " Delat" or " SpChr", then the two characters of the pair, "/" and the value. The
            ' characters may be spaces or "/", so they are taken by position.
            If RawLine.Length >= 10 AndAlso RawLine.Substring(8, 1) = "/" Then
                Dim i As Integer = AscW(RawLine.Chars(6))
                Dim j As Integer = AscW(RawLine.Chars(7))
                If i <= ThePairOfCharBoundary And j <= ThePairOfCharBoundary Then
                    Dim Table(,) As Double = CType(GetType(Comput).GetField(If(Section.StartsWith("*特殊"), "TheCombStrValue", "TheCombSpaceValue") & N.ToString).GetValue(Nothing), Double(,))
                    Table(i, j) = CDbl(RawLine.Substring(9))
                End If
            End If
        ElseIf Section.StartsWith("*隐形字符调整量") Then
            If RawLine.Length >= 9 AndAlso RawLine.StartsWith(" Hide_") AndAlso RawLine.Substring(7, 1) = "/" Then
                Dim Code As Integer = AscW(RawLine.Chars(6))
                Dim HideTable() As DistHideCharType = CType(GetType(Comput).GetField("TheDistHideChar" & N.ToString).GetValue(Nothing), DistHideCharType())
                HideTable(Code).CharName = RawLine.Substring(6, 1)
                HideTable(Code).CharWidth = CDbl(RawLine.Substring(8))
                HideTable(Code).HideCharID = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' One "Key/Value" line of the settings shared by all zones. Keys that name a field of the
    ''' modules (Comput, gate, ...) or of HZK_Data_All are set by that name; the others are listed.
    ''' </summary>
    Private Sub ReadTotalFormatLine(ByVal Key As String, ByVal Value As String)
        Dim ZoneOfKey As Integer = Array.IndexOf(ZoneCnNum, Key.Replace("区", ""))
        If Key.EndsWith("区") AndAlso ZoneOfKey >= 1 Then
            SetModuleFieldFromText("ZoomBox" & ZoneOfKey.ToString, Value)
            Exit Sub
        End If
        Select Case Key
            Case "对话框宽度" : SetModuleFieldFromText("InsertHideCharFormWidth", Value)
            Case "对话框高度" : SetModuleFieldFromText("insertHideCharFormHeigth", Value)
            Case "字符缩放比例" : SetModuleFieldFromText("InsertHideCharFormZoom", Value)
            Case "排布角度" : TextBox_RotAngle.Text = Value
            Case "相位" : TextBoxPhase.Text = Value
            Case "中心点坐标X" : TextBox_X.Text = Value
            Case "中心点坐标Y" : TextBox_Y.Text = Value
            Case "中心点坐标Z" : TextBox_Z.Text = Value
            Case "TotalAngLocat" : TextBox_TotalAngle.Text = Value
            Case "TotalRotAngleValue" : TotalRotAngle = CDbl(Value)
            Case "TotalRadius", "HZK_RAD_0" : Radius_0 = CDbl(Value)
            Case "MinLengthOfLine" : SetModuleFieldFromText("MaxSplineDivLengthOfCurve", Value)
            Case "SECTION" : SetModuleFieldFromText("ArcMaxExplodeAngle", Value)
            Case "MaxDivChordOfCurve" : SetModuleFieldFromText("MaxSplineDivChordOfCurve", Value)
            Case "LineTolearnce" : SetModuleFieldFromText("TheLineTolearnce", Value)
            Case "AngleTolearnce" : SetModuleFieldFromText("TheAngleTolearnce", Value)
            Case "RadialBeltWidth" : SetModuleFieldFromText("RadialBeltWidthStr", Value)
            Case "DrawToDefaultLayer" : SetModuleFieldFromText("DrawToLayerType", Value)
            Case "CenterLineExten" : TextBox_CenExten.Text = Value
            Case "ChkPartOneBoundary" : ChkPartOneBoundary.Checked = Value.ToLower.Contains("true")
            Case "CheckBoxCylinder" : CheckBoxCylinder.Checked = Value.ToLower.Contains("true")
            Case "CHK_HZK" : Chk_HZK.Checked = Value.ToLower.Contains("true")
            Case "CheckBoxMirrorText" : CheckBoxMirrorText.Checked = Value.ToLower.Contains("true")
            Case "OriAcsX" : TheArcTextWcsOri(0) = CDbl(Value)
            Case "OriAcsY" : TheArcTextWcsOri(1) = CDbl(Value)
            Case "OriAcsZ" : TheArcTextWcsOri(2) = CDbl(Value)
            Case "MatrixWcs"
                Dim v() As String = Value.Split(","c)
                For i As Integer = 0 To 2
                    WcsMatrixVect_x(i) = CDbl(v(i).Trim)
                    WcsMatrixVect_y(i) = CDbl(v(i + 3).Trim)
                Next
            Case "FindPartCenter"
                ' "_1True_2False..." holds entries 1 to 9.
                Dim v() As String = Value.Split("_"c)
                For Each Item As String In v
                    If Item.Length >= 2 Then FindPartCenter(CInt(Val(Item.Substring(0, 1)))) = Item.Substring(1).ToLower.Contains("true")
                Next
            Case "TheLinkExpressToNX"
                TheLinkExpressToNX = If(Value = "", New String() {}, Value.Split("|"c))
            Case Else
                If Key Like "Angle#ToOne" Or Key Like "Angle##ToOne" Then
                    NamedControl("Ang" & Key.Substring(5, Key.Length - 10) & "ToOneTextBox").Text = Value
                ElseIf Key Like "Arc#ToOne" Or Key Like "Arc##ToOne" Then
                    NamedControl("Arc" & Key.Substring(3, Key.Length - 8) & "ToOneTextBox").Text = Value
                ElseIf Key Like "HzkBottom*_#" Then
                    Dim Arr() As Double = CType(GetType(Comput).GetField(Key.Substring(0, Key.Length - 2)).GetValue(Nothing), Double())
                    Arr(CInt(Key.Substring(Key.Length - 1))) = CDbl(Value)
                ElseIf Not SetHzkFieldFromText(HZK_Data_All, Key, Value) Then
                    SetModuleFieldFromText(Key, Value)
                End If
        End Select
    End Sub

    ' The keys under which the HZK blocks are saved, where they differ from the field names.
    Private Shared ReadOnly HzkKeyToField As New Dictionary(Of String, String) From {
        {"NAME", "Hzk_Name"}, {"TYPE", "Type"}, {"ARCLEN", "ArcLengthOfCenLine_Bak"}, {"WIDTH", "Width_Bak"},
        {"RAD", "CornerRadius"}, {"RAD2", "CornerRadius2"}, {"BD_CNT", "BoundaryCount"}, {"BD_OFT", "BoundaryOffset"},
        {"RADIUS_DELAT", "RadiusDelat"}, {"ANG_DELAT", "AngleDelat"}, {"ARCLEN_DELAT", "ArcLenDelat"},
        {"USELEN_DELAT", "UseArcLenDelat"}, {"DRAW_CEN", "DrawCenterLine"}, {"CEN_EXT", "CenterLineExten"},
        {"ARC_ARR_NUM", "ArcArrayNum"}, {"ARC_ARR_LEN", "ArcArrayLen"}, {"CenLenAdd", "AutoHZK_CenLenAdd"},
        {"RadiusAdd", "AutoHZK_RadiusAdd"}, {"MiddleThick", "HzkThickValue"}, {"HoleCinkDia", "HoleSinkDia"},
        {"HoleToDraw", "HoleBoltToDraw"}, {"HoleEndDist1", "HoleEndDist"}}

    Private Function SetHzkFieldFromText(ByRef ThisHzk As HZK_Struct, ByVal Key As String, ByVal Value As String) As Boolean
        Dim Name As String = Key
        If Name.StartsWith("HZK_Hzk_") Then
            Name = Name.Substring(8)
        ElseIf Name.StartsWith("HZK_") Then
            Name = Name.Substring(4)
        End If
        If HzkKeyToField.ContainsKey(Name) Then Name = HzkKeyToField(Name)
        Dim Boxed As ValueType = ThisHzk
        If Not SetFieldFromText(Boxed, GetType(HZK_Struct), Name, Value) Then Return False
        ThisHzk = CType(Boxed, HZK_Struct)
        Return True
    End Function

    Private Sub SetZoneFieldFromText(ByVal Z As Integer, ByVal Key As String, ByVal Value As String)
        Dim Boxed As ValueType = TheTextFormatParam(Z)
        If SetFieldFromText(Boxed, GetType(TextParamFormat), Key, Value) Then TheTextFormatParam(Z) = CType(Boxed, TextParamFormat)
    End Sub

    Private Shared Function SetModuleFieldFromText(ByVal Name As String, ByVal Value As String) As Boolean
        For Each m As Type In {GetType(Comput), GetType(gate), GetType(Module_CreatCurve), GetType(UG_Curve)}
            If SetFieldFromText(Nothing, m, Name, Value) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Sets the field Name of Target (Nothing for a module field) from its saved text. Numbers are
    ''' read in the current culture, as ToString wrote them; False when there is no such field or the
    ''' text does not fit its type.
    ''' </summary>
    Private Shared Function SetFieldFromText(ByVal Target As ValueType, ByVal ThisType As Type, ByVal Name As String, ByVal Value As String) As Boolean
        Dim f As FieldInfo = ThisType.GetField(Name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
        If f Is Nothing OrElse f.IsLiteral OrElse f.IsInitOnly OrElse f.FieldType.IsArray Then Return False
        If f.IsStatic <> (Target Is Nothing) Then Return False
        Try
            Dim t As Type = f.FieldType
            Dim v As Object
            If t Is GetType(String) Then
                v = Value
            ElseIf t Is GetType(Boolean) Then
                v = Value.Trim.ToLower.Contains("true")
            ElseIf t Is GetType(Char) Then
                v = If(Value.Length > 0, Value.Chars(0), " "c)
            ElseIf t Is GetType(Color) Then
                v = ParseColorText(Value)
            ElseIf t.IsEnum Then
                v = [Enum].Parse(t, Value.Trim, True)
            ElseIf t.IsPrimitive OrElse t Is GetType(Decimal) Then
                v = Convert.ChangeType(CDbl(Value.Trim), t)
            Else
                Return False
            End If
            f.SetValue(Target, v)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The text Color.ToString gives: "Color [Red]" or "Color [A=255, R=12, G=34, B=56]".
    ''' </summary>
    Private Shared Function ParseColorText(ByVal ThisText As String) As Color
        Dim Inner As String = ThisText.Trim
        If Inner.IndexOf("[") >= 0 Then Inner = Inner.Substring(Inner.IndexOf("[") + 1).TrimEnd("]"c)
        If Inner.Contains("=") Then
            Dim A As Integer = 255, R As Integer = 0, G As Integer = 0, B As Integer = 0
            For Each Part As String In Inner.Split(","c)
                Dim kv() As String = Part.Split("="c)
                Select Case kv(0).Trim.ToUpper
                    Case "A" : A = CInt(kv(1))
                    Case "R" : R = CInt(kv(1))
                    Case "G" : G = CInt(kv(1))
                    Case "B" : B = CInt(kv(1))
                End Select
            Next
            Return Color.FromArgb(A, R, G, B)
        End If
        If Inner = "" Or Inner = "Empty" Then Return Color.Empty
        Return Color.FromName(Inner)
    End Function

    ''' <summary>
    ''' 文件›保存工作空间: asks where to save (the current source file is proposed) and writes the ten
    ''' zones and the format file there.
    ''' </summary>
    Private Sub SaveSourceFile()
        Try
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.DefaultExt = ".rtf"
            SaveFileDialog1.Filter = "源文件(*.rtf)|*.rtf|所有文件(*.*)|*.*"
            SaveFileDialog1.Title = "保存源文件对话框"
            SaveFileDialog1.OverwritePrompt = True
            If SourceFileOnlyPath <> "" AndAlso Directory.Exists(SourceFileOnlyPath) Then SaveFileDialog1.InitialDirectory = SourceFileOnlyPath
            SaveFileDialog1.FileName = Path.GetFileName(SourceFilePathName)
            If SaveFileDialog1.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            SourceFilePathName = SaveFileDialog1.FileName
            SourceFileName = Path.GetFileName(SourceFilePathName)
            SourceFileOnlyPath = Path.GetDirectoryName(SourceFilePathName)
            TheMainSourcePath = SourceFilePathName
            SubSaveSourceFile(SourceFilePathName)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the workspace to ThisSourceFilePath in the layout ReadSourceFile reads: zone 1 in
    ''' "name.rtf", zones 2 to 10 in "name.rtf2" ... "name.rtf10" and the format in "name.txt", as the
    ''' start template is saved.
    ''' </summary>
    Private Sub SubSaveSourceFile(ByVal ThisSourceFilePath As String)
        Dim NowBox As Integer = CurrentBox
        Dim BaseName As String = Path.GetDirectoryName(ThisSourceFilePath) & "\" & Path.GetFileNameWithoutExtension(ThisSourceFilePath)
        TxtOriPath = BaseName & ".rtf"
        SaveTemplateFile(BaseName)
        ShowExitTip = False
        ' PrepareToSave leaves zone 10 current; the zone that had focus gets it back.
        FocusZone(NowBox)
    End Sub

    ''' <summary>
    ''' Runs the focus handler of zone N (1 to 10), as the save and update code does after it has
    ''' walked through all zones.
    ''' </summary>
    Private Sub FocusZone(ByVal N As Integer)
        Select Case N
            Case 2 : RtBox2_GotFocus(Nothing, Nothing)
            Case 3 : RtBox3_GotFocus(Nothing, Nothing)
            Case 4 : RtBox4_GotFocus(Nothing, Nothing)
            Case 5 : RtBox5_GotFocus(Nothing, Nothing)
            Case 6 : RtBox6_GotFocus(Nothing, Nothing)
            Case 7 : RtBox7_GotFocus(Nothing, Nothing)
            Case 8 : RtBox8_GotFocus(Nothing, Nothing)
            Case 9 : RtBox9_GotFocus(Nothing, Nothing)
            Case 10 : RtBox10_GotFocus(Nothing, Nothing)
            Case Else : RtBox1_GotFocus(Nothing, Nothing)
        End Select
    End Sub

#End Region

#Region "一类字、二类字和隐形字的字体"

    Private Function ZoneBox(ByVal N As Integer) As RichTextBox
        Dim Boxes() As RichTextBox = {RtBox1, RtBox2, RtBox3, RtBox4, RtBox5, RtBox6, RtBox7, RtBox8, RtBox9, RtBox10}
        Return Boxes(N - 1)
    End Function

    ''' <summary>
    ''' A zone loaded from rich text ends where its final \par stands, as Windows' reader leaves it. Mono's reader makes
    ''' that \par a line break followed by an empty last line, at which SelectionColor throws, and gives the colours as
    ''' plain ARGB values where Windows' SelectionColor gives the named colour (Color.Red) that the zone's class colours
    ''' are compared with: the colours are named again and the break taken out. Where the reader adds no break
    ''' (Windows), nothing is done.
    ''' </summary>
    Private Sub MendMonoRtfLoad(ByVal ThisBox As RichTextBox)
        Static ReaderAddsBreak As Boolean = ReadsFinalParAsBreak()
        If Not ReaderAddsBreak OrElse Not ThisBox.Text.EndsWith(vbLf) Then Exit Sub
        ' An empty zone is emptied as a new box is; with its break deleted, its caret could not be read either.
        If ThisBox.TextLength = 1 Then ThisBox.Text = "" : Exit Sub
        Static Named() As Color = [Enum].GetValues(GetType(KnownColor)).Cast(Of KnownColor)().Select(AddressOf Color.FromKnownColor).Where(Function(c) Not c.IsSystemColor).ToArray()
        For i As Integer = 0 To ThisBox.TextLength - 2
            ThisBox.Select(i, 1)
            Dim Argb As Integer = ThisBox.SelectionColor.ToArgb
            Dim Index As Integer = Array.FindIndex(Named, Function(c) c.ToArgb = Argb)
            If Index >= 0 Then ThisBox.SelectionColor = Named(Index)
        Next
        ThisBox.Select(ThisBox.TextLength - 1, 1)
        ThisBox.SelectedText = ""
        ThisBox.Select(0, 0)
    End Sub

    Private Shared Function ReadsFinalParAsBreak() As Boolean
        Using Probe As New RichTextBox With {.Rtf = "{\rtf1 A\par}"}
            Return Probe.Text <> "A"
        End Using
    End Function

    ''' <summary>
    ''' Saves a zone or the format as rich text, through BoxRtf where the platform's writer breaks characters above U+007F.
    ''' </summary>
    Private Sub SaveRtf(ByVal ThisBox As RichTextBox, ByVal FileName As String)
        If RtfWriterBreaks() Then File.WriteAllText(FileName, BoxRtf(ThisBox), Encoding.ASCII) Else ThisBox.SaveFile(FileName, RichTextBoxStreamType.RichText)
    End Sub

    ''' <summary>
    ''' The box's rich text. Mono's writer gives a character above U+007F as \' and its 2 to 4 hex digits, which a reader
    ''' takes as one byte followed by literal text (\'E93B is both "é3B" and U+E93B), and then escapes backslashes and
    ''' braces in the first part of a run only. Where it does so and the box holds such a character, the text after the
    ''' writer's font and colour tables is written again from the box's own characters, each with its font and colour,
    ''' the characters above U+007F as \uN? (which Mono's reader reads). Where the writer is correct (Windows), its RTF is kept.
    ''' </summary>
    Friend Function BoxRtf(ByVal ThisBox As RichTextBox) As String
        Dim Rtf As String = ThisBox.Rtf, Text As String = ThisBox.Text
        If Not RtfWriterBreaks() OrElse Text.All(Function(c) AscW(c) < 128) Then Return Rtf
        Dim Head As String = Rtf.Substring(0, Rtf.IndexOf("\pard"))
        Dim Fonts As List(Of String) = RegularExpressions.Regex.Matches(Head, "\{\\f\d+\\fnil\\fcharset0 ([^;]*);").Cast(Of RegularExpressions.Match).Select(Function(m) m.Groups(1).Value).ToList
        Dim Colors As List(Of Integer) = RegularExpressions.Regex.Matches(Head, "\\red(\d+)\\green(\d+)\\blue(\d+);").Cast(Of RegularExpressions.Match).Select(Function(m) Color.FromArgb(CInt(m.Groups(1).Value), CInt(m.Groups(2).Value), CInt(m.Groups(3).Value)).ToArgb).ToList
        Dim Body As New StringBuilder(Head & "\pard"), Last As String = "", At As Integer = 0
        Dim SelStart As Integer = ThisBox.SelectionStart, SelLen As Integer = ThisBox.SelectionLength
        For Each Line As String In Text.Split(ChrW(10))
            ' A line of one font and colour (Mono's SelectionFont and SelectionColor tell it within a line) is looked up once.
            ThisBox.Select(At, Line.Length)
            Dim Whole As Boolean = ThisBox.SelectionFont IsNot Nothing AndAlso Not ThisBox.SelectionColor.IsEmpty
            For i As Integer = 0 To Line.Length - 1
                If Not Whole Then ThisBox.Select(At + i, 1)
                Dim f As Font = ThisBox.SelectionFont
                Dim Format As String = "\f" & Fonts.IndexOf(f.Name) & "\fs" & Int(f.Size * 2) & If(f.Bold, "\b", "\b0") & If(f.Italic, "\i", "\i0") & If(f.Strikeout, "\strike", "\strike0") & If(f.Underline, "\ul", "\ul0") & If(Colors.Count = 0, "", "\cf" & Colors.IndexOf(ThisBox.SelectionColor.ToArgb))
                If Format <> Last Then Body.Append(Format & " ") : Last = Format
                Dim c As Integer = AscW(Line(i))
                Body.Append(If(c > 127, "\u" & If(c > 32767, c - 65536, c) & "?", If("\{}".Contains(Line(i)), "\", "") & Line(i)))
            Next
            Body.Append("\par" & Environment.NewLine)
            At += Line.Length + 1
        Next
        ThisBox.Select(SelStart, SelLen)
        Return Body.Append("}" & Environment.NewLine).ToString
    End Function

    ' The one-time probe: Mono's writer gives 主 as \'4E3B, read back as "N3B"; Windows' reads back as 主.
    Private Shared Function RtfWriterBreaks() As Boolean
        Static Breaks As Boolean = WritesCharAsBytes()
        Return Breaks
    End Function

    Private Shared Function WritesCharAsBytes() As Boolean
        Using Probe As New RichTextBox With {.Text = "主"}, Back As New RichTextBox With {.Rtf = Probe.Rtf}
            Return Not Back.Text.StartsWith("主")
        End Using
    End Function

    Private Function ZoneOfBox(ByVal ThisBox As RichTextBox) As Integer
        For N As Integer = 1 To 10
            If ZoneBox(N) Is ThisBox Then Return N
        Next
        Return CurrentBox
    End Function

    ' The per-zone colour and font of class 1 or 2: RTBoxNMainColorK and RTBBoxNMainFontK in Comput.
    Private Shared Function ZoneColor(ByVal N As Integer, ByVal Cls As Integer) As Color
        Return CType(GetType(Comput).GetField("RTBox" & N.ToString & "MainColor" & Cls.ToString).GetValue(Nothing), Color)
    End Function

    Private Shared Sub SetZoneColor(ByVal N As Integer, ByVal Cls As Integer, ByVal ThisColor As Color)
        GetType(Comput).GetField("RTBox" & N.ToString & "MainColor" & Cls.ToString).SetValue(Nothing, ThisColor)
    End Sub

    Private Shared Function ZoneFont(ByVal N As Integer, ByVal Cls As Integer) As Font
        Return CType(GetType(Comput).GetField("RTBBox" & N.ToString & "MainFont" & Cls.ToString).GetValue(Nothing), Font)
    End Function

    Private Shared Sub SetZoneFont(ByVal N As Integer, ByVal Cls As Integer, ByVal ThisFont As Font)
        GetType(Comput).GetField("RTBBox" & N.ToString & "MainFont" & Cls.ToString).SetValue(Nothing, ThisFont)
    End Sub

    ''' <summary>
    ''' After a source file is loaded, the fonts that zone N's characters of class 1 and 2 carry
    ''' (found by their class colour) become the zone's class fonts. A class with no character keeps
    ''' its font, or takes the box's font when it has none yet.
    ''' </summary>
    Private Sub SearchFont(ByVal ThisBox As RichTextBox, ByVal N As Integer)
        Dim Found1 As Font = Nothing, Found2 As Font = Nothing
        Dim Argb1 As Integer = ZoneColor(N, 1).ToArgb, Argb2 As Integer = ZoneColor(N, 2).ToArgb
        Dim SelStart As Integer = ThisBox.SelectionStart, SelLen As Integer = ThisBox.SelectionLength
        For i As Integer = 0 To ThisBox.TextLength - 1
            If Found1 IsNot Nothing And Found2 IsNot Nothing Then Exit For
            ThisBox.Select(i, 1)
            Dim c As Integer = ThisBox.SelectionColor.ToArgb
            If Found1 Is Nothing AndAlso c = Argb1 Then Found1 = ThisBox.SelectionFont
            If Found2 Is Nothing AndAlso c = Argb2 Then Found2 = ThisBox.SelectionFont
        Next
        ThisBox.Select(SelStart, SelLen)
        If Found1 Is Nothing Then Found1 = If(ZoneFont(N, 1), ThisBox.Font)
        If Found2 Is Nothing Then Found2 = If(ZoneFont(N, 2), Found1)
        SetZoneFont(N, 1, Found1)
        SetZoneFont(N, 2, Found2)
        If N = CurrentBox Then
            RTBBoxMainFont1 = Found1
            RTBBoxMainFont2 = Found2
            TextBox_B.Text = GetFontInformation(RTBBoxMainFont1, RTBoxMainColor1)
            TextBox_B2.Text = GetFontInformation(RTBBoxMainFont2, RTBoxMainColor2)
        End If
    End Sub

    ''' <summary>
    ''' Before the dynamic library of class 1 (0) or 2 (1) of the current zone is built from the
    ''' Windows font, every character of that class gets the zone's class font, so that characters
    ''' typed or pasted in another font are built in the font the zone names.
    ''' </summary>
    Private Sub RefreshSystemFont(ByVal FontClass As Integer)
        Dim N As Integer = CurrentBox
        Dim ThisBox As RichTextBox = ZoneBox(N)
        Dim ClassFont As Font = ZoneFont(N, FontClass + 1)
        If ClassFont Is Nothing Then Exit Sub
        Dim Argb As Integer = ZoneColor(N, FontClass + 1).ToArgb
        Dim SelStart As Integer = ThisBox.SelectionStart, SelLen As Integer = ThisBox.SelectionLength
        For i As Integer = 0 To ThisBox.TextLength - 1
            ThisBox.Select(i, 1)
            If ThisBox.SelectionColor.ToArgb = Argb AndAlso Not ClassFont.Equals(ThisBox.SelectionFont) Then ThisBox.SelectionFont = ClassFont
        Next
        ThisBox.Select(SelStart, SelLen)
    End Sub

    ''' <summary>
    ''' True when the box holds at least one character of class 2 (the zone's second colour).
    ''' </summary>
    Private Function FindFont2(ByVal ThisBox As RichTextBox) As Boolean
        Dim Argb2 As Integer = ZoneColor(ZoneOfBox(ThisBox), 2).ToArgb
        Dim SelStart As Integer = ThisBox.SelectionStart, SelLen As Integer = ThisBox.SelectionLength
        FindFont2 = False
        For i As Integer = 0 To ThisBox.TextLength - 1
            ThisBox.Select(i, 1)
            If ThisBox.SelectionColor.ToArgb = Argb2 AndAlso Not Char.IsWhiteSpace(ThisBox.Text.Chars(i)) Then
                FindFont2 = True
                Exit For
            End If
        Next
        ThisBox.Select(SelStart, SelLen)
    End Function

    ''' <summary>
    ''' The class-2 twin of ReadFontLib1: finds the library (in the search folders, then in the local
    ''' copy beside the part) and reads it into the current zone's class-2 glyph array.
    ''' </summary>
    Sub ReadFontLib2(ByVal ThisFontFile As String)
        Dim N As Integer = CurrentBox
        If N < 1 Or N > 10 Then Exit Sub
        messageToShow = "正在读取自定义字库：" & ZoneCnNum(N) & "区二类字..."
        TheNoFoundFontLibFile = TheNoFoundFontLibFile & vbNewLine & " 还没有正确读取" & ZoneCnNum(N) & "区二类字库！接下来将自动读取上次的自定义字库，出现错误时，请手动读取..."

        Try
            If Not File.Exists(ThisFontFile) Then
                Dim FileName As String = Path.GetFileName(ThisFontFile)
                FontPathForSearch(5) = Path.GetDirectoryName(gate.TheSess.Parts.Display.FullPath)
                For JJ As Integer = 0 To 5
                    Dim Candidates As New List(Of String) From {FontPathForSearch(JJ) & "\" & FileName}
                    If ThisFontFile.IndexOf(BridgeFoldOfFontLib, StringComparison.CurrentCultureIgnoreCase) >= 0 Then Candidates.Add(FontPathForSearch(JJ) & "\" & ThisFontFile.Substring(ThisFontFile.IndexOf(BridgeFoldOfFontLib, StringComparison.CurrentCultureIgnoreCase)))
                    If ThisFontFile.IndexOf(LocalFoldOfFontLib, StringComparison.CurrentCultureIgnoreCase) >= 0 Then Candidates.Add(FontPathForSearch(JJ) & "\" & ThisFontFile.Substring(ThisFontFile.IndexOf(LocalFoldOfFontLib, StringComparison.CurrentCultureIgnoreCase)))
                    Dim Hit As String = Candidates.Find(Function(p) File.Exists(p))
                    If Hit IsNot Nothing Then
                        ThisFontFile = Hit
                        TextBoxLib2.Text = ThisFontFile
                        TheNoFoundFontLibFile = ""
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

        If Not File.Exists(ThisFontFile) Then
            Try
                Dim LocalFile As String = Path.GetDirectoryName(gate.TheSess.Parts.Display.FullPath) & "\" & LocalFoldOfFontLib & "\" & Path.GetFileName(ThisFontFile)
                If File.Exists(LocalFile) Then
                    ThisFontFile = LocalFile
                    TextBoxLib2.Text = ThisFontFile
                    TheNoFoundFontLibFile = ""
                End If
            Catch ex As Exception
            End Try
        End If

        If Not File.Exists(ThisFontFile) Then
            MsgBox("请打开字库", MsgBoxStyle.OkOnly)
            Call Label_FB_Click(Nothing, Nothing)
            Exit Sub
        End If

        ' Zone 1 reads only when its class 2 uses the external library, as ReadFontLib1 does.
        If N = 1 And TheTextFormatParam(0).UseSystemFont2 <> 1 Then Exit Sub
        Dim CharField As FieldInfo = GetType(Comput).GetField("MyCharPart" & N.ToString & "_2")
        Dim ReadyField As FieldInfo = GetType(Comput).GetField("FontLibRead2_" & N.ToString)
        Dim ThisChar() As UnitFontFormat = CType(CharField.GetValue(Nothing), UnitFontFormat())
        For JJ As Integer = 0 To TheWindowsCharUpBoundary
            ThisChar(JJ).BeInput = False
            ThisChar(JJ).NumPoint = 0
            ThisChar(JJ).NumArc = 0
            ThisChar(JJ).NumLine = 0
            ThisChar(JJ).NumSpline = 0
        Next
        MaxSplineNumber = 120
        MaxPointNumber = 1
        Dim Ready As Boolean = False
        PrepareToReadLibFile(ThisChar, ThisFontFile, Ready)
        CharField.SetValue(Nothing, ThisChar)
        ReadyField.SetValue(Nothing, Ready)
        GetType(Comput).GetField("FontLib" & N.ToString & "2ReadAgain").SetValue(Nothing, False)
        TheNoFoundFontLibFile = ""
    End Sub

    ''' <summary>
    ''' Sets the font of class 1 (0) or 2 (1) of the current zone: the Windows font dialog, or the NX
    ''' font dialog when UseNXFont. The chosen font and colour become the zone's class font and
    ''' colour, and every character of that class in the zone takes them.
    ''' </summary>
    Private Sub SetUpFontIndex(ByVal FontClass As Integer, ByVal UseNXFont As Boolean)
        Dim N As Integer = CurrentBox
        If N < 1 Or N > 10 Then Exit Sub
        Dim Cls As Integer = FontClass + 1
        Dim OldColor As Color = ZoneColor(N, Cls)
        Dim NewFont As Font = If(ZoneFont(N, Cls), ZoneBox(N).Font)
        Dim NewColor As Color = OldColor
        If UseNXFont Then
            TheUGNXUsedFont = NewFont
            TheUGNXFontColor = NewColor
            TheUGNXFontHasBeenSet = False
            Dim NxFontForm As New FormCustomFontLib
            NxFontForm.Text = "字库设置 (NX)"
            NxFontForm.ShowDialog(Me)
            If Not TheUGNXFontHasBeenSet Then Exit Sub
            NewFont = TheUGNXUsedFont
            NewColor = TheUGNXFontColor
        Else
            FontDialog1.ShowColor = True
            FontDialog1.Font = NewFont
            FontDialog1.Color = NewColor
            If FontDialog1.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            NewFont = FontDialog1.Font
            NewColor = FontDialog1.Color
        End If
        ' The two classes are told apart by colour only, so a class cannot take the other's colour.
        If NewColor.ToArgb = ZoneColor(N, 3 - Cls).ToArgb Then NewColor = OldColor
        SetZoneFont(N, Cls, NewFont)
        SetZoneColor(N, Cls, NewColor)
        If FontClass = 0 Then
            TheTextFormatParam(N - 1).UseUGNX_SystemFont1 = UseNXFont
            RTBoxMainColor1 = NewColor : RTBBoxMainFont1 = NewFont
            LabelColor1.BackColor = NewColor
            TextBox_B.Text = GetFontInformation(NewFont, NewColor)
        Else
            TheTextFormatParam(N - 1).UseUGNX_SystemFont2 = UseNXFont
            RTBoxMainColor2 = NewColor : RTBBoxMainFont2 = NewFont
            LabelColor2.BackColor = NewColor
            TextBox_B2.Text = GetFontInformation(NewFont, NewColor)
        End If
        Dim ThisBox As RichTextBox = ZoneBox(N)
        Dim SelStart As Integer = ThisBox.SelectionStart, SelLen As Integer = ThisBox.SelectionLength
        For i As Integer = 0 To ThisBox.TextLength - 1
            ThisBox.Select(i, 1)
            If ThisBox.SelectionColor.ToArgb = OldColor.ToArgb Then
                ThisBox.SelectionColor = NewColor
                ThisBox.SelectionFont = NewFont
            End If
        Next
        ThisBox.Select(SelStart, SelLen)
        ChangeHideCharColor(ThisBox)
        ShowExitTip = True
    End Sub

    ''' <summary>
    ''' 设置隐形字体(所有分区): the font and colour that mark hidden characters, for all zones.
    ''' </summary>
    Private Sub SetHideFontChar()
        FontDialog1.ShowColor = True
        FontDialog1.Font = RTBHideCharFont
        FontDialog1.Color = If(RTBHideCharColor.IsEmpty, LabelColorHide.BackColor, RTBHideCharColor)
        If FontDialog1.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        If FontDialog1.Color.ToArgb = RTBoxMainColor1.ToArgb Or FontDialog1.Color.ToArgb = RTBoxMainColor2.ToArgb Then
            MsgBox("隐形字的颜色不能与一类字、二类字的颜色相同！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        RTBHideCharColor = FontDialog1.Color
        RTBHideCharFont = FontDialog1.Font
        LabelColorHide.BackColor = RTBHideCharColor
        For N As Integer = 1 To 10
            ChangeHideCharColor(ZoneBox(N))
        Next
    End Sub

    ''' <summary>
    ''' Gives the hidden characters of the box (those its zone's hidden-character table marks) the
    ''' hidden-character colour.
    ''' </summary>
    Private Sub ChangeHideCharColor(ByVal ThisBox As RichTextBox)
        If RTBHideCharColor.IsEmpty Then Exit Sub
        Dim HideTable() As DistHideCharType = CType(GetType(Comput).GetField("TheDistHideChar" & ZoneOfBox(ThisBox).ToString).GetValue(Nothing), DistHideCharType())
        Dim SelStart As Integer = ThisBox.SelectionStart, SelLen As Integer = ThisBox.SelectionLength
        Dim AllText As String = ThisBox.Text
        For i As Integer = 0 To AllText.Length - 1
            If HideTable(AscW(AllText.Chars(i))).HideCharID Then
                ThisBox.Select(i, 1)
                ThisBox.SelectionColor = RTBHideCharColor
            End If
        Next
        ThisBox.Select(SelStart, SelLen)
    End Sub

    ''' <summary>
    ''' The advanced character-distance and hidden-character editor for the current zone: the zone's
    ''' pair and hidden-character tables are copied to the working tables the editors use, then the
    ''' editor opens. While a source file is being loaded (PtchUseOnlyOneTime) only the tables are
    ''' prepared.
    ''' </summary>
    Private Sub SetupCharDistAndHideChar()
        Dim N As Integer = If(CurrentBox >= 1 And CurrentBox <= 10, CurrentBox, 1)
        TheLocalTempBox = N
        Dim StrTable(,) As Double = CType(GetType(Comput).GetField("TheCombStrValue" & N.ToString).GetValue(Nothing), Double(,))
        Dim SpaceTable(,) As Double = CType(GetType(Comput).GetField("TheCombSpaceValue" & N.ToString).GetValue(Nothing), Double(,))
        Dim HideTable() As DistHideCharType = CType(GetType(Comput).GetField("TheDistHideChar" & N.ToString).GetValue(Nothing), DistHideCharType())
        For i As Integer = 0 To ThePairOfCharBoundary
            For j As Integer = 0 To ThePairOfCharBoundary
                TheTransCombStrValue(i, j) = StrTable(i, j)
                TheTransCombSpaceValue(i, j) = SpaceTable(i, j)
            Next
        Next
        For i As Integer = 0 To TheWindowsCharUpBoundary
            TheTransDistHideChar(i).CharName = HideTable(i).CharName
            TheTransDistHideChar(i).CharWidth = HideTable(i).CharWidth
            TheTransDistHideChar(i).HideCharID = HideTable(i).HideCharID
        Next
        If PtchUseOnlyOneTime Then Exit Sub
        If gate.AdvancedCharDistanceFormEdit Is Nothing OrElse gate.AdvancedCharDistanceFormEdit.IsDisposed Then
            gate.AdvancedCharDistanceFormEdit = New FormCharComb
        End If
        gate.AdvancedCharDistanceFormEdit.Show(Me)
        NXOpenUI.FormUtilities.ReparentForm(gate.AdvancedCharDistanceFormEdit)
        gate.AdvancedCharDistanceFormEdit.BringToFront()
    End Sub

#End Region

#Region "绘制、更新与文字块"

    ''' <summary>
    ''' The public way other dialogs redraw the text after they changed a parameter: the same path as
    ''' the 绘制 button, licence check included.
    ''' </summary>
    Public Sub StartTypeUpdateArcText()
        BtnNX_Click(BtnNX, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Enter in a value box of the panel applies the value by redrawing.
    ''' </summary>
    Private Sub UpdateBegin()
        StartTypeUpdateArcText()
    End Sub

    ''' <summary>
    ''' Lays out every zone that is switched on and holds text, zone 1 first (the other zones read
    ''' its width, height and radius): the zone's panel values, its text split into colour runs, the
    ''' character positions (twice when the zone fills its width) and the curve records for NX.
    ''' False when the run was stopped.
    ''' </summary>
    Private Function DrawingStart() As Boolean
        Dim ZoneText() As String = {NowRTBox_Text_01, NowRTBox_Text_02, NowRTBox_Text_03, NowRTBox_Text_04, NowRTBox_Text_05,
                                    NowRTBox_Text_06, NowRTBox_Text_07, NowRTBox_Text_08, NowRTBox_Text_09, NowRTBox_Text_10}
        Dim ZoneOn() As Boolean = {DrawPart1, DrawPart2, DrawPart3, DrawPart4, DrawPart5, DrawPart6, DrawPart7, DrawPart8, DrawPart9, DrawPart10}
        For N As Integer = 1 To 10
            If ZoneText(N - 1) = "" OrElse Not ZoneOn(N - 1) Then Continue For
            If Not ProgressIsRun Then Return False
            FocusZone(N)
            ' Zones 2 to 10 stand at their offset to zone 1: an angle in degrees, or an arc taken on zone 1's radius.
            If N >= 2 Then GetType(Comput).GetField("Angle" & N.ToString & "ToOne").SetValue(Nothing, If(UseAngleToOne(N),
                PiDivBy180 * GetValueFromExpression(NamedControl("Ang" & N.ToString & "ToOneTextBox").Text, 0.0),
                GetValueFromExpression(NamedControl("Arc" & N.ToString & "ToOneTextBox").Text, 0.0) / Radius_1))
            GetType(Comput).GetField("AlignMth_" & N.ToString).SetValue(Nothing, AlignMth)
            GetValueFromTxt()
            GetClassTxt(ZoneBox(N), ZoneColor(N, 2))
            Dim Char0() As UnitFontFormat = CType(GetType(Comput).GetField("MyCharPart" & N.ToString & "_1").GetValue(Nothing), UnitFontFormat())
            Dim Char1() As UnitFontFormat = CType(GetType(Comput).GetField("MyCharPart" & N.ToString & "_2").GetValue(Nothing), UnitFontFormat())
            ' Filling the width takes a measuring pass before the placing pass.
            Dim Passes() As Integer = If(TheTextFormatParam(N - 1).FillAllWidth, New Integer() {1, 2}, New Integer() {0})
            For Each ThisPass As Integer In Passes
                ComputFillTimes = ThisPass
                ' Pass 1 stores line k's spacing at TheFillStruct(k - 1); pass 2 reads line 1's at index 0.
                TheFillStructNum = If(ThisPass = 2, 0, -1)
                ' Line spacing mode 2 takes each line's own height; modes 1 and 3 the class heights.
                If TypeLineDist = 2 Then
                    GetFinalPositionB(Char0, Char1)
                Else
                    GetFinalPositionA(Char0, Char1)
                End If
            Next
            DrawToGrip(N - 1)
        Next
        Return ProgressIsRun
    End Function

    ''' <summary>
    ''' Deletes the curves drawn last time for the current text (ugCurve up to ugCurveNum).
    ''' </summary>
    Private Sub DeleteUgCurve()
        If ugCurve Is Nothing Then Exit Sub
        For i As Integer = 0 To Math.Min(ugCurveNum, ugCurve.Length - 1)
            Try
                If ugCurve(i) <> NXOpen.Tag.Null AndAlso ufSess.Obj.AskStatus(ugCurve(i)) = UFConstants.UF_OBJ_ALIVE Then ufSess.Obj.DeleteObject(ugCurve(i))
            Catch ex As Exception
            End Try
            ugCurve(i) = NXOpen.Tag.Null
        Next
        ugCurveNum = -1
    End Sub

    ''' <summary>
    ''' 文件›批量导入源文件: the chosen source files are opened and drawn one after the other, each
    ''' as a new text block.
    ''' </summary>
    Private Sub DrawInBatch(ByVal ThisMode As Integer)
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.DefaultExt = ".rtf"
        OpenFileDialog1.Filter = "源文件(*.rtf)|*.rtf|所有文件(*.*)|*.*"
        OpenFileDialog1.Title = "批量导入源文件"
        If SourceFileOnlyPath <> "" AndAlso Directory.Exists(SourceFileOnlyPath) Then OpenFileDialog1.InitialDirectory = SourceFileOnlyPath
        Dim Files() As String = Nothing
        Try
            If OpenFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then Files = OpenFileDialog1.FileNames
        Finally
            OpenFileDialog1.Multiselect = False
        End Try
        If Files Is Nothing Then Exit Sub
        For Each ThisFile As String In Files
            ReadSourceFile(ThisFile)
            SourceFilePathName = ThisFile
            TxtOriPath = ThisFile
            TheMainSourcePath = ThisFile
            SetShowPartMothed()
            If ThisMode = 1 Then gate.CreateNewLinkText = True
            StartTypeUpdateArcText()
            ' A refused licence stops the batch instead of refusing every file again.
            If Not SerialNumberBeenPassed Then Exit For
        Next
    End Sub

    ''' <summary>
    ''' The arc-text groups of the work part (those the drawing marks with its group attribute).
    ''' </summary>
    Private Function ArcTextGroupsInPart() As List(Of Group)
        Dim Groups As New List(Of Group)
        Dim ThisTag As Tag = NXOpen.Tag.Null
        Dim ObjType, ObjSubType As Integer
        Do
            ufSess.Obj.CycleObjsInPart(gate.TheWorkPart.Tag, UFConstants.UF_group_type, ThisTag)
            If ThisTag = NXOpen.Tag.Null Then Exit Do
            ufSess.Obj.AskTypeAndSubtype(ThisTag, ObjType, ObjSubType)
            If ObjType <> UFConstants.UF_group_type Then Continue Do
            Dim ThisGroup As Group = CType(NXObjectManager.Get(ThisTag), Group)
            If ThisGroup IsNot Nothing AndAlso ThisGroup.HasUserAttribute(ArcTextGroupMarkerTitle, NXObject.AttributeType.String, -1) Then Groups.Add(ThisGroup)
        Loop
        Return Groups
    End Function

    ' The attribute the drawing puts on every text group it creates (FormMain.6).
    Private Const ArcTextGroupMarkerTitle As String = "ArcTextGroupByTelvizo1990EvlaniaBelrefen"

    ''' <summary>
    ''' 文件›刷新所有文字块›全部: every text group of the part is reopened from the source stored on
    ''' it and drawn again in place.
    ''' </summary>
    Private Sub AutoUpdateAllText(ByVal ThisMode As Integer)
        Dim Tags As New List(Of Tag)
        For Each g As Group In ArcTextGroupsInPart()
            Tags.Add(g.Tag)
        Next
        If Tags.Count > 0 Then AutoUpdateGroupText_Sub(Tags.ToArray, Tags.Count - 1, ThisMode)
    End Sub

    ''' <summary>
    ''' Redraws the text groups ThisGroupTags(0 to ThisLastIndex) one by one from their stored source.
    ''' A tag picked twice is redrawn once.
    ''' </summary>
    Private Sub AutoUpdateGroupText_Sub(ByVal ThisGroupTags() As Tag, ByVal ThisLastIndex As Integer, ByVal ThisMode As Integer)
        Dim Done As New List(Of Tag)
        For i As Integer = 0 To ThisLastIndex
            If Done.Contains(ThisGroupTags(i)) Then Continue For
            Done.Add(ThisGroupTags(i))
            Dim ThisGroup As Group = TryCast(NXObjectManager.Get(ThisGroupTags(i)), Group)
            If ThisGroup Is Nothing Then Continue For
            Dim FileCount As Integer = 0
            Dim Failed As Boolean = False
            GetArcTextInformationAndOpenIt(True, True, True, ThisGroup, FileCount, Failed)
            If Failed Then Continue For
            StartTypeUpdateArcText()
            If Not SerialNumberBeenPassed Then Exit For
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds, in ThisTempBase(.rtf, .rtf2 ... .rtf10, .txt), the source that SaveTempSourceFile
    ''' stored on the first curve of a text block. Returns how many zone files came back.
    ''' </summary>
    Private Function ReadSourceFromTextCurve(ByVal ThisFirstCurveTag As Tag, ByVal ThisTempBase As String) As Integer
        SetSourceAttributeNames()
        Dim Count As Integer = 0
        For N As Integer = 1 To 10
            Dim FileName As String = ThisTempBase & ".rtf" & If(N = 1, "", N.ToString)
            If File.Exists(FileName) Then File.Delete(FileName)
            Dim BaseName As String = CStr(Me.GetType.GetField("RtBox" & N.ToString & "BaseName", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Me))
            Dim BaseNum As String = CStr(Me.GetType.GetField("RtBox" & N.ToString & "BaseNum", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Me))
            If ReadCurveAttributeSaveToSourceFile(ThisFirstCurveTag, FileName, BaseName, BaseNum, Encoding.Default) Then
                Count += 1
            ElseIf File.Exists(FileName) Then
                File.Delete(FileName)
            End If
        Next
        If File.Exists(ThisTempBase & ".txt") Then File.Delete(ThisTempBase & ".txt")
        If ReadCurveAttributeSaveToSourceFile(ThisFirstCurveTag, ThisTempBase & ".rtftxt", TextBaseName, TextBaseNum, Encoding.Default) Then
            ' The format was stored as rich text (RtBoxText); its plain text is the format file.
            RtBoxText.LoadFile(ThisTempBase & ".rtftxt", RichTextBoxStreamType.RichText)
            Using sw As New StreamWriter(ThisTempBase & ".txt", False, Encoding.Default)
                sw.Write(RtBoxText.Text)
            End Using
        End If
        Return Count
    End Function

    ''' <summary>
    ''' The attribute names under which SaveTempSourceFile stores each zone's file on the first curve.
    ''' </summary>
    Private Sub SetSourceAttributeNames()
        If RtBox1BaseName IsNot Nothing Then Exit Sub
        For N As Integer = 1 To 10
            Me.GetType.GetField("RtBox" & N.ToString & "BaseName", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Me, "ArcTextSourceRtf" & N.ToString)
            Me.GetType.GetField("RtBox" & N.ToString & "BaseNum", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Me, "ArcTextSourceRtfNum" & N.ToString)
        Next
        TextBaseName = "ArcTextSourceTxt"
        TextBaseNum = "ArcTextSourceTxtNum"
    End Sub

    ''' <summary>
    ''' Reads a text group's stored source back into the form: its zone texts and fonts
    ''' (ThisLoadText), its format (ThisLoadFormat), and with ThisLinkGroup the group becomes the
    ''' current text block, so that the next draw replaces its curves. ThisFileCount gets the number
    ''' of zone files found; ThisFailed is True when the group holds no readable source.
    ''' </summary>
    Private Sub GetArcTextInformationAndOpenIt(ByVal ThisLoadText As Boolean, ByVal ThisLoadFormat As Boolean, ByVal ThisLinkGroup As Boolean,
                                               ByVal ThisGroup As Group, ByRef ThisFileCount As Integer, ByRef ThisFailed As Boolean)
        ThisFailed = True
        ThisFileCount = 0
        Try
            SetSourceAttributeNames()
            Dim FirstCurve As Tag = NXOpen.Tag.Null
            If ThisGroup.HasUserAttribute("ArcTextMelbetoFirstCurveHandleStr", NXObject.AttributeType.String, -1) Then
                ReadOneHandleStringInfo_From_NXObject(ThisGroup, FirstCurve, "ArcTextMelbetoFirstCurveHandleStr")
            End If
            Dim Members() As Tag = Nothing
            Dim MemberCount As Integer = 0
            ufSess.Group.AskGroupData(ThisGroup.Tag, Members, MemberCount)
            If FirstCurve = NXOpen.Tag.Null AndAlso Members IsNot Nothing Then
                For Each m As Tag In Members
                    Dim Obj As NXObject = TryCast(NXObjectManager.Get(m), NXObject)
                    If Obj IsNot Nothing AndAlso Obj.HasUserAttribute(RtBox1BaseNum, NXObject.AttributeType.Integer, -1) Then
                        FirstCurve = m
                        Exit For
                    End If
                Next
            End If
            If FirstCurve = NXOpen.Tag.Null Then Exit Sub

            Dim TempBase As String = TheSystemTempPath & "\ArcTextGroupSource"
            ThisFileCount = ReadSourceFromTextCurve(FirstCurve, TempBase)
            If ThisFileCount = 0 Then Exit Sub
            If Not ThisLoadFormat AndAlso File.Exists(TempBase & ".txt") Then File.Delete(TempBase & ".txt")
            If ThisLoadText Or ThisLoadFormat Then ReadSourceFile(TempBase & ".rtf")

            ' The group's name (a time stamp for new blocks) names its source file.
            Dim GroupName As String = ThisGroup.Name
            If GroupName = "" Then GroupName = "ArcText" & ThisGroup.Tag.ToString
            For Each c As Char In Path.GetInvalidFileNameChars()
                GroupName = GroupName.Replace(c, "_"c)
            Next
            SourceFileName = GroupName & ".rtf"

            If ThisLinkGroup Then
                gate.ModelLink = True
                gate.CreateNewLinkText = False
                TheTextGroupTag = ThisGroup.Tag
                TheTextGroupObj = ThisGroup
                ' The block keeps its own time stamp (its group is named <stamp>Group), which names
                ' the redrawn curves, the group and its link source file.
                If ThisGroup.Name.EndsWith("Group", StringComparison.OrdinalIgnoreCase) Then
                    gate.TheStartTimeIniStr = ThisGroup.Name.Substring(0, ThisGroup.Name.Length - 5)
                    gate.TheStartTimeStr = gate.TheStartTimeIniStr
                End If
                ' The curves of the block are the ones the next draw deletes and replaces.
                ugCurveNum = -1
                If Members IsNot Nothing Then
                    For Each m As Tag In Members
                        Dim ObjType, ObjSubType As Integer
                        ufSess.Obj.AskTypeAndSubtype(m, ObjType, ObjSubType)
                        If ObjType = UFConstants.UF_line_type Or ObjType = UFConstants.UF_circle_type Or ObjType = UFConstants.UF_spline_type Or ObjType = UFConstants.UF_point_type Then
                            ugCurveNum += 1
                            ugCurve(ugCurveNum) = m
                        End If
                    Next
                End If
            End If
            ThisFailed = False
        Catch ex As Exception
            ThisFailed = True
        End Try
    End Sub

    ''' <summary>
    ''' 文件›选择曲线文字: picks a text block in NX and reloads its source and parameters into the form;
    ''' with ThisUpdateNow it is drawn again at once.
    ''' </summary>
    Public Sub PickTextCurveBlock(ByVal ThisUpdateNow As Boolean)
        SetSourceAttributeNames()
        Dim ThisName As String = ""
        Dim FirstCurve As Tag = NXOpen.Tag.Null, CenterArc As Tag = NXOpen.Tag.Null, CenterLine As Tag = NXOpen.Tag.Null
        Try
            Me.Visible = False
            If Not gate.SelectObjectTagAndAskName(ThisName, FirstCurve, CenterArc, CenterLine, RtBox1BaseNum) Then Exit Sub
            Dim Members() As Tag = Nothing
            Dim MemberCount As Integer = 0
            Dim GroupTag As Tag = NXOpen.Tag.Null
            If FirstCurve <> NXOpen.Tag.Null Then ufSess.Group.AskGroupOfTag(FirstCurve, GroupTag)
            Dim ThisGroup As Group = If(GroupTag <> NXOpen.Tag.Null, TryCast(NXObjectManager.Get(GroupTag), Group), Nothing)
            Dim Failed As Boolean = True
            Dim FileCount As Integer = 0
            If ThisGroup IsNot Nothing Then
                GetArcTextInformationAndOpenIt(True, True, True, ThisGroup, FileCount, Failed)
            ElseIf FirstCurve <> NXOpen.Tag.Null Then
                Dim TempBase As String = TheSystemTempPath & "\ArcTextGroupSource"
                If ReadSourceFromTextCurve(FirstCurve, TempBase) > 0 Then
                    ReadSourceFile(TempBase & ".rtf")
                    Failed = False
                End If
            End If
            If Failed Then
                MsgBox("所选对象中没有找到文字块的源文件信息！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
                Exit Sub
            End If
            SetShowPartMothed()
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
        If ThisUpdateNow Then StartTypeUpdateArcText()
    End Sub

    ''' <summary>
    ''' With a linked arc, the text centre, zone 1's radius and the placing angle come from the arc:
    ''' the radius at its middle, inside or outside (ArcAlignRadLinkType) and the angle at its middle,
    ''' start or end point (ArcAlignLinkType), each plus its offset.
    ''' </summary>
    Private Sub GetLinkedArcDataToUse()
        If TheLinkedArcIndex < 0 Then Exit Sub
        Dim ArcTag As Tag = TheLinkedArcTagForPart1(0)
        If ArcTag = NXOpen.Tag.Null OrElse ufSess.Obj.AskStatus(ArcTag) <> UFConstants.UF_OBJ_ALIVE Then Exit Sub
        Dim Center(2) As Double
        Dim StartAngle, EndAngle, ArcRadius As Double
        GetArcDateToWCS(ArcTag, Center, StartAngle, EndAngle, ArcRadius)
        TextBox_X.Text = Center(0).ToString
        TextBox_Y.Text = Center(1).ToString
        TextBox_Z.Text = (Center(2) + RotCenterByArc_Z_Offset).ToString

        Dim TheRadius As Double = ArcRadius + GetValueFromExpression(ArcAlignRadLinkOffsetValueStr, 0.0)
        Dim Half As Double = 0.5 * GetValueFromExpression(TheTextFormatParam(0).TheCharHeight(0), 10.0)
        If ArcAlignRadLinkType = 1 Then TheRadius += Half
        If ArcAlignRadLinkType = 2 Then TheRadius -= Half
        TheTextFormatParam(0).TextRadius = TheRadius.ToString
        Radius_1 = TheRadius
        If CurrentBox = 1 Then TextBoxRadius.Text = TheTextFormatParam(0).TextRadius

        ' GetArcDateToWCS gives the arc's start and end angles in radians.
        Dim TheAngle As Double = 0.5 * (StartAngle + EndAngle)
        If ArcAlignLinkType = 1 Then TheAngle = StartAngle
        If ArcAlignLinkType = 2 Then TheAngle = EndAngle
        TextBox_RotAngle.Text = (TheAngle * 180.0 / Math.PI + GetValueFromExpression(ArcAlignLinkOffsetValueStr, 0.0)).ToString
    End Sub

    ''' <summary>
    ''' Shows on the label whether a linked arc is set and which of its points the text follows.
    ''' </summary>
    Private Sub SetUpRadLinkArc(ByVal ThisLabel As Label, ByVal ThisLinkType As Integer)
        Dim PointName() As String = {"中点", "起点", "终点"}
        ThisLabel.ImageIndex = If(TheLinkedArcIndex >= 0, 1, 0)
        If TheLinkedArcIndex >= 0 AndAlso ThisLinkType >= 0 AndAlso ThisLinkType <= 2 Then
            ToolTip1.SetToolTip(ThisLabel, "文字已关联圆弧，定位于圆弧" & PointName(ThisLinkType))
        Else
            ToolTip1.SetToolTip(ThisLabel, "选择关联圆弧")
        End If
    End Sub

#End Region

#Region "窗口、视图和面板"

    ''' <summary>
    ''' After a source file is opened or the form is reset, every zone that holds text is shown; zone
    ''' 1 is always shown.
    ''' </summary>
    Private Sub SetShowPartMothed()
        Dim Checks() As CheckBox = {ChkPart1, ChkPart2, ChkPart3, ChkPart4, ChkPart5, ChkPart6, ChkPart7, ChkPart8, ChkPart9, ChkPart10}
        ChkPart1.Checked = True
        For N As Integer = 2 To 10
            If ZoneBox(N).Text <> "" AndAlso Not Checks(N - 1).Checked Then Checks(N - 1).Checked = True
        Next
        DrawPart1 = ChkPart1.Checked : DrawPart2 = ChkPart2.Checked : DrawPart3 = ChkPart3.Checked
        DrawPart4 = ChkPart4.Checked : DrawPart5 = ChkPart5.Checked : DrawPart6 = ChkPart6.Checked
        DrawPart7 = ChkPart7.Checked : DrawPart8 = ChkPart8.Checked : DrawPart9 = ChkPart9.Checked
        DrawPart10 = ChkPart10.Checked
        ShowTextPart()
    End Sub

    ''' <summary>
    ''' The splitters between the input zones get the width set in the public settings.
    ''' </summary>
    Public Sub SetTextPartSplitterWidth(ByVal ThisWidth As Integer)
        If ThisWidth < 1 Then ThisWidth = 1
        gate.TextPartSplitterWidth = ThisWidth
        For Each s As SplitContainer In {SplitRT1234567890, SplitRT34567890, SplitRT12, SplitRT3456, SplitRT34, SplitRT56, SplitRT7890, SplitRT78, SplitRT90}
            s.SplitterWidth = ThisWidth
        Next
    End Sub

    ''' <summary>
    ''' The CAM-link button of the menu bar shows whether text and CAM operations stay linked.
    ''' </summary>
    Public Sub SetUpdateToolBarImage(ByVal ThisReplaceFirst As Boolean)
        UpdFirstToolStripMenuItem.Checked = ThisReplaceFirst
        Try
            UpdFirstToolStripMenuItem.Image = If(ThisReplaceFirst, My.Resources.Resources.LIGHTON, My.Resources.Resources.LIGHTOFF)
        Catch ex As Exception
            ' Without the images the checked state alone shows the setting.
        End Try
    End Sub

    ''' <summary>
    ''' Clears the highlights left by earlier commands before another tool opens.
    ''' </summary>
    Public Sub ClearWorkShopSpace()
        Try
            UnHighLightLastCurve()
            UnHighLightLastCamPart()
            UnHighLightLastHzkPart()
            ufSess.Disp.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FitHilightObjToAllView()
        Try
            gate.TheWorkPart.ModelingViews.WorkView.Fit()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 折叠主窗口: only the menu and tool bars stay. Called by the drawing code, it folds only when
    ''' the main window is set to fold by itself (MainFormAutoClose).
    ''' </summary>
    Private Sub CloseToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseToolStripButton.Click
        If sender IsNot CloseToolStripButton AndAlso Not MainFormAutoClose Then Exit Sub
        If FormDefMinSizeState Then Exit Sub
        If WindowState <> FormWindowState.Normal Then WindowState = FormWindowState.Normal
        If Height >= LocalMainFormMinHeight + 2 Then MainFormHeight = Height
        FormDefMinSizeState = True
        Height = LocalMainFormMinHeight
    End Sub

    ''' <summary>
    ''' 展开主窗口: back to the height it had before it was folded.
    ''' </summary>
    Private Sub ExpandToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExpandToolStripButton.Click
        If sender IsNot ExpandToolStripButton AndAlso Not MainFormAutoClose Then Exit Sub
        If Not FormDefMinSizeState Then Exit Sub
        FormDefMinSizeState = False
        Height = Math.Max(MainFormHeight, LocalMainFormMinHeight + 2)
    End Sub

    ''' <summary>
    ''' 当前位置视图: the work view looks down the Z axis of the current WCS (where the text lies).
    ''' </summary>
    Public Sub RotateViewToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RotateViewToolStripButton.Click
        Try
            Dim WcsTag As Tag = NXOpen.Tag.Null, MatrixTag As Tag = NXOpen.Tag.Null
            Dim Origin(2) As Double, Values(8) As Double
            ufSess.Csys.AskWcs(WcsTag)
            ufSess.Csys.AskCsysInfo(WcsTag, MatrixTag, Origin)
            ufSess.Csys.AskMatrixValues(MatrixTag, Values)
            OrientWorkView(Values)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 零点位置视图: the work view looks down the absolute Z axis.
    ''' </summary>
    Public Sub RestoreViewToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RestoreViewToolStripButton.Click
        Try
            OrientWorkView(New Double() {1, 0, 0, 0, 1, 0, 0, 0, 1})
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OrientWorkView(ByVal Values() As Double)
        Dim m As Matrix3x3
        m.Xx = Values(0) : m.Xy = Values(1) : m.Xz = Values(2)
        m.Yx = Values(3) : m.Yy = Values(4) : m.Yz = Values(5)
        m.Zx = Values(6) : m.Zy = Values(7) : m.Zz = Values(8)
        gate.TheWorkPart.ModelingViews.WorkView.Orient(m)
        gate.TheWorkPart.ModelingViews.WorkView.Fit()
    End Sub

    ''' <summary>
    ''' 查找与替换 in the current input zone.
    ''' </summary>
    Private Sub FindToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FindToolStripMenuItem.Click
        Dim ThisFindForm As New FindForm
        ThisFindForm.Show(Me)
        ThisFindForm.BringToFront()
    End Sub

    ''' <summary>
    ''' 生成最终组合(二区): with the combination table of zone 3 ("组合=单字" lines), zone 2 gets zone
    ''' 1's text with every combination replaced by its single character, longest combinations first.
    ''' </summary>
    Private Sub TransToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TransToolStripMenuItem.Click
        CreateCombinChar(RtBox3.Text)
        If TheCombinChar Is Nothing Then Exit Sub
        Dim Pairs As New List(Of AllInOneCharStruct)
        For Each p As AllInOneCharStruct In TheCombinChar
            If p.CombinChar <> "" And p.AllInOne <> "" Then Pairs.Add(p)
        Next
        Pairs.Sort(Function(a, b) b.CombinChar.Length.CompareTo(a.CombinChar.Length))
        Dim Result As String = RtBox1.Text
        For Each p As AllInOneCharStruct In Pairs
            Result = Result.Replace(p.CombinChar, p.AllInOne)
        Next
        RtBox2.Text = Result
        RtBox2.SelectAll()
        RtBox2.SelectionColor = RTBox2MainColor1
        If RTBBox2MainFont1 IsNot Nothing Then RtBox2.SelectionFont = RTBBox2MainFont1
        RtBox2.Select(0, 0)
    End Sub

    ''' <summary>
    ''' 显示旧的周向定位界面: the dialog of the circumferential position of the text. Called by the
    ''' panel for a zone in block alignment, it brings the block-offset group into view instead.
    ''' </summary>
    Private Sub OpenOldViewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenOldViewToolStripMenuItem.Click
        If sender Is Nothing Then
            If Not LocalAngleAlignInterfaceHasBeenResized Then
                GroupBoxLineToLine.Visible = True
                Panel1.ScrollControlIntoView(GroupBoxLineToLine)
                LocalAngleAlignInterfaceHasBeenResized = True
            End If
            Exit Sub
        End If
        Dim ThisForm As New FormArcAlignPosition
        ThisForm.LocalArcAlignID = If(TheLinkedArcIndex >= 0, 1, 0)
        ThisForm.LocalArcAlignTotal = TotalRotAngleOn
        ThisForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' 设置 beside 绘制活字块: the movable-type block settings of the whole text.
    ''' </summary>
    Public Sub Label41_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label41.Click
        OpenHzkSetup(0)
    End Sub

    ''' <summary>
    ''' Opens FormHZK on the block data of the whole text (0) or of zone 1 to 10.
    ''' </summary>
    Private Sub OpenHzkSetup(ByVal ThisIndex As Integer)
        If HzkFormBeenOpen Then Exit Sub
        HZK_Data_Index = ThisIndex
        Radius_HZK_Now = CDbl(GetType(Comput).GetField("Radius_" & ThisIndex.ToString).GetValue(Nothing))
        Transform_Local_To_Now()
        HZK_Data_Now.ChangeTheMainFormVisible = True
        HzkFormBeenOpen = True
        Dim ThisForm As New FormHZK
        ThisForm.Show(Me)
        NXOpenUI.FormUtilities.ReparentForm(ThisForm)
    End Sub

    ''' <summary>
    ''' 整体半径: clicked, it switches the overall radius on or off; called by the code after it set
    ''' TotalRadiusOn, it only shows that state.
    ''' </summary>
    Private Sub Label56_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label56.Click
        If sender Is Label56 Then TotalRadiusOn = Not TotalRadiusOn
        TextBox_AllRadius.ReadOnly = Not TotalRadiusOn
        TextBox_AllRadius.BackColor = If(TotalRadiusOn, Color.White, SystemColors.Control)
        Label56.ForeColor = If(TotalRadiusOn, Color.Blue, Color.Maroon)
    End Sub

    ''' <summary>
    ''' 读取 (class 1): choose the external font library of the current zone and read it.
    ''' </summary>
    Private Sub Label_FA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label_FA.Click
        Dim LibFile As String = ChooseFontLibFile(TextBoxLib1.Text)
        If LibFile = "" Then Exit Sub
        TextBoxLib1.Text = LibFile
        If CurrentBox >= 1 And CurrentBox <= 10 Then TheTextFormatParam(CurrentBox - 1).FontLibName(0) = LibFile
        LetOriPath = LibFile
        ReadFontLib1(LibFile)
    End Sub

    ''' <summary>
    ''' 读取 (class 2): choose the external font library of class 2 of the current zone and read it.
    ''' </summary>
    Private Sub Label_FB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label_FB.Click
        Dim LibFile As String = ChooseFontLibFile(TextBoxLib2.Text)
        If LibFile = "" Then Exit Sub
        TextBoxLib2.Text = LibFile
        If CurrentBox >= 1 And CurrentBox <= 10 Then TheTextFormatParam(CurrentBox - 1).FontLibName(1) = LibFile
        LetOriPath2 = LibFile
        ReadFontLib2(LibFile)
    End Sub

    Private Function ChooseFontLibFile(ByVal ThisOldFile As String) As String
        Return ChooseFileToOpen(".flb", "自定义字库(*.flb)|*.flb|所有文件(*.*)|*.*", "打开字库文件", ThisOldFile)
    End Function

    ''' <summary>
    ''' The file chosen in OpenFileDialog1 ("" when cancelled); the dialog starts at ThisOldFile.
    ''' </summary>
    Private Function ChooseFileToOpen(ByVal ThisDefaultExt As String, ByVal ThisFilter As String, ByVal ThisTitle As String, Optional ByVal ThisOldFile As String = "") As String
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.DefaultExt = ThisDefaultExt
        OpenFileDialog1.Filter = ThisFilter
        OpenFileDialog1.Title = ThisTitle
        OpenFileDialog1.FileName = ""
        Try
            If ThisOldFile <> "" AndAlso Directory.Exists(Path.GetDirectoryName(ThisOldFile)) Then OpenFileDialog1.InitialDirectory = Path.GetDirectoryName(ThisOldFile)
            OpenFileDialog1.FileName = Path.GetFileName(ThisOldFile)
        Catch ex As Exception
        End Try
        If OpenFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then Return OpenFileDialog1.FileName
        Return ""
    End Function

    ''' <summary>
    ''' 绘制活字块: its settings label is usable only while blocks are drawn.
    ''' </summary>
    Private Sub Chk_HZK_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Chk_HZK.CheckedChanged
        Label41.Enabled = Chk_HZK.Checked
    End Sub

    Private Sub RdbFill_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RdbFill.CheckedChanged
        SetFillTypeControls()
    End Sub

    Private Sub RdbNormal_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RdbNormal.CheckedChanged
        SetFillTypeControls()
    End Sub

    ''' <summary>
    ''' 充满排布区 / 正常充填: the width to fill and its options are usable only when the zone fills
    ''' its width. Both buttons call this, whichever of them is checked. 正常充填 decides: a zone's
    ''' panel sets it first, while 充满排布区 still shows the zone before.
    ''' </summary>
    Private Sub SetFillTypeControls()
        Dim Fill As Boolean = Not RdbNormal.Checked
        If CurrentBox >= 1 And CurrentBox <= 10 Then TheTextFormatParam(CurrentBox - 1).FillAllWidth = Fill
        For Each c As Control In {TextBoxFill, TextBoxParamFill, TextBoxFillFac, LabelGetArcJournal, LabelGetPartLength, Label27, Label29, CheckBoxFillLen_StartEnd}
            c.Enabled = Fill
        Next
    End Sub

    ''' <summary>
    ''' Class 1 uses the Windows font: the RdbWinFont2 handler for class 1.
    ''' </summary>
    Private Sub RdbWinFont1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RdbWinFont1.CheckedChanged
        If Not RdbWinFont1.Checked Then Exit Sub
        If CurrentBox >= 1 And CurrentBox <= 10 Then TheTextFormatParam(CurrentBox - 1).UseSystemFont1 = 0
        TextBoxLib1.Visible = False
        Label_FA.Visible = False
        Label_New1.Visible = False
        TextBox_B.Visible = True
        TextBox_B.BringToFront()
        ComboBox_Lib1.Visible = False
        LabelPickInsideLib1.Visible = False
        LabelShowInsideLib1.Visible = False
    End Sub

#End Region

End Class
