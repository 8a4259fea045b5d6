' Switches the shared editing panel to the third text area when its rich-text box gets focus, and
' loads that area's stored format record into the panel's controls. The focus handler first passes
' the still-current area index to GetValueFromInterfaceControl. It then highlights RtBox3 and
' relabels the panel for area 3. Next it copies area 3's colours, fonts and hidden-character table
' into the shared globals that the rest of the form reads. SetInterFaceControlParm maps each field
' of a TextParamFormat record onto radio buttons, checkboxes, labels and text boxes, calling their
' event handlers directly so dependent controls update. Because its parameter is ByRef, it also
' writes derived values back into the stored record. Three small handlers let the second-class
' alignment text box be evaluated, edited with the expression dialog or applied with Enter.
Option Compare Text
Imports System.Drawing.Drawing2D
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Drawings
Imports NXOpen.Utilities

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GetValueFromInterfaceControl receives the index of the area that had focus before, because
    ''' CurrentBox is only changed to 3 further down; if area 1 was active it gets 0.
    ''' </summary>
    Public Sub RtBox3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtBox3.GotFocus

        ' TheCurrentRichBox must be assigned before its ZoomFactor is read for the status menu
        ' text.
        TheCurrentRichBox = RtBox3
        GetValueFromInterfaceControl(CurrentBox - 1)

        ' Only the focused box keeps its own background; all nine others are greyed so the active
        ' area stands out.
        RtBox1.BackColor = RTBoxGrayColor
        RtBox2.BackColor = RTBoxGrayColor
        RtBox3.BackColor = RTBox3BackColor
        RtBox4.BackColor = RTBoxGrayColor
        RtBox5.BackColor = RTBoxGrayColor
        RtBox6.BackColor = RTBoxGrayColor
        RtBox7.BackColor = RTBoxGrayColor
        RtBox8.BackColor = RTBoxGrayColor
        RtBox9.BackColor = RTBoxGrayColor
        RtBox10.BackColor = RTBoxGrayColor


        ' The shared panel labels and menu items are retitled with the area number 3, so one set
        ' of controls serves all ten areas.
        GroupBox_TextAngle.Text = "第三区字体高度预压缩设置"
        LabelFontDistType.Text = "排布圆与字间距测量点3"
        Label_NormalAngle.Text = "法向角3"
        Label7.Text = "一类字库3"
        Label8.Text = "二类字库3"
        AFontToolBarStripMenuItem.Text = "设置一类字体3"
        BFontToolBarStripMenuItem.Text = "设置二类字体3"

        RdBFont1.Text = "一类字3"
        RdBFont2.Text = "二类字3"

        AFontToolStripMenuItem.Text = "设置一类字体3"
        BFontToolStripMenuItem.Text = "设置二类字体3"

        ' The NX menu texts are built from the Windows-font menu texts, so those must be set
        ' first; each gets " (NX)" appended.
        A_NX_FontToolStripMenuItem.Text = AFontToolStripMenuItem.Text + " (NX)"
        B_NX_FontToolStripMenuItem.Text = BFontToolStripMenuItem.Text + " (NX)"

        A_NX_FontToolBarStripMenuItem.Text = AFontToolBarStripMenuItem.Text + " (NX)"
        B_NX_FontToolBarStripMenuItem.Text = BFontToolBarStripMenuItem.Text + " (NX)"

        Label_2_1.Text = "二类字对齐一类字位置3"

        ' CurrentBox has to be 3 before the panel is loaded, because SetInterFaceControlParm uses
        ' it to set the matching FontLibRead2 flag and the label suffixes.
        CurrentBox = 3
        ' With a zoom factor of 1.25 this gives "当前输入区：03 (125%)", since the box number is padded
        ' to two digits and the zoom is shown as a whole percentage.
        PartToolStripMenuItem.Text = "当前输入区：" + Format(CurrentBox, "00") + " (" + Format(TheCurrentRichBox.ZoomFactor * 100.0F, "0") + "%)"
        PartToolStripMenuItem.ForeColor = RtBox3.SelectionColor


        Label19.Text = "三区"
        Label39.Text = "三区"
        Label49.Text = "三区"

        CheckBoxPreview.Text = "预览字体实际形状3"

        ' Slot 2 holds area 3, since slots are zero-based. The parameter is ByRef, so changes made
        ' inside are written back into TheTextFormatParam(2). These include CharDistLocate,
        ' WidthToFill, WidthToParamID, ThisHorDefValue and the curve handle string.
        ' The line-spacing label colour is set during loading, so area 3's main colours are needed first.
        RTBoxMainColor1 = RTBox3MainColor1
        RTBoxMainColor2 = RTBox3MainColor2
        SetInterFaceControlParm(TheTextFormatParam(2))

        ' The shared font globals are switched to area 3's fonts after the panel load, and the
        ' colour swatches and font description boxes are refreshed from them.
        RTBBoxMainFont1 = RTBBox3MainFont1
        RTBBoxMainFont2 = RTBBox3MainFont2

        LabelColor1.BackColor = RTBoxMainColor1
        LabelColor2.BackColor = RTBoxMainColor2

        TextBox_B.Text = GetFontInformation(RTBBoxMainFont1, RTBoxMainColor1)
        TextBox_B2.Text = GetFontInformation(RTBBoxMainFont2, RTBoxMainColor2)

        ' Three fields of each entry from index 0 up to TheWindowsCharUpBoundary inclusive are
        ' copied from area 3's table into the shared DistHideChar table.
        Dim I As Integer = 0
        I = 0
        While I <= TheWindowsCharUpBoundary
            DistHideChar(I).CharName = TheDistHideChar3(I).CharName
            DistHideChar(I).CharWidth = TheDistHideChar3(I).CharWidth
            DistHideChar(I).HideCharID = TheDistHideChar3(I).HideCharID
            I = I + 1
        End While

        SetOptIdCate()

        SetGroupBoxTextName("第三区")

        ' Radius_3 is evaluated from TextBoxRadius only after the panel load has filled it with
        ' area 3's stored radius text.
        Radius_3 = GetValueFromExpression(TextBoxRadius.Text, 235)

        SetControlEnable(True)

        Label2.Visible = False
        Label2.Text = "半径3"

        LabelSelectArc.Visible = False
        LabelRadArc.Visible = False

        LabelDelatRad.Visible = True

        ' Relative-radius mode shows the delta text box instead of the absolute radius box; it
        ' applies when the area's own flag or the global TotalRadiusOn is set.
        If TheTextFormatParam(2).UseRelativeRadius = True Or TotalRadiusOn = True Then
            TextBox_DelatRad.Visible = True
            TextBoxRadius.Visible = False
            LabelDelatRad.ForeColor = Color.Blue
            LabelDelatRad.Text = "相对半径" + CurrentBox.ToString
            LabelRadLocationEnable(True)
        Else
            TextBox_DelatRad.Visible = False
            TextBoxRadius.Visible = True

            LabelDelatRad.ForeColor = Me.ForeColor
            LabelDelatRad.Text = "排布半径" + CurrentBox.ToString
            LabelRadLocationEnable(False)

            ' A linked arc forces relative mode and also sets UseRelativeRadius in the stored
            ' record for this area, so the change persists beyond this focus event.
            If TheLinkedArcIndex >= 0 Then
                LabelDelatRad.Text = "相对半径" + CurrentBox.ToString
                TheTextFormatParam(CurrentBox - 1).UseRelativeRadius = True
                LabelDelatRad.ForeColor = Color.Blue
                TextBox_DelatRad.Visible = True
                TextBoxRadius.Visible = False
                LabelRadLocationEnable(True)
            End If
        End If

        GroupBoxBlockOffset_ControlDisplay(3)

        ' Yellow marks the Windows-font radio button when the area's NX system-font flag for that
        ' font class is set; otherwise it uses the normal control colour.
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

    Private Sub TextBoxCustom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxVerDistChar2ToChar1.KeyDown
        ' Enter in the alignment box starts UpdateBegin; other keys only change the text.
        If e.KeyCode = Keys.Enter Then
            UpdateBegin()
        End If
    End Sub

    Private Sub TextBoxCustom_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TextBoxVerDistChar2ToChar1.MouseDown
        ' The middle button opens the expression dialog, titled with the two-digit area number;
        ' the text is replaced only when the dialog leaves a non-empty InputExpressString, so an
        ' empty result keeps the old value.
        If e.Button = MouseButtons.Middle Then

            SetTextBoxExpress("第" + Format(CurrentBox, "00") + "区二类字对齐数据", TextBoxVerDistChar2ToChar1, Me)

            If InputExpressString <> "" Then
                TextBoxVerDistChar2ToChar1.Text = InputExpressString
            End If

        End If
    End Sub


    Private Sub TextBoxCustom_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxVerDistChar2ToChar1.TextChanged

        ' This also runs when SetInterFaceControlParm fills the box, so FontAlignHorDefValue
        ' follows each area switch; the 0 is passed as the fallback argument.
        FontAlignHorDefValue = GetValueFromExpression(TextBoxVerDistChar2ToChar1.Text, 0)

    End Sub

    ''' <summary>
    ''' The outer Try covers the whole load, so any exception shows the full exception text and
    ''' skips every later control, leaving those with the previous area's values.
    ''' </summary>
    Private Sub SetInterFaceControlParm(ByRef ThisParmType As TextParamFormat)
        Try
            ' An empty first library name shows myFont.flb in the temporary directory, but
            ' LetOriPath below still receives the stored name unchanged.
            If ThisParmType.FontLibName(0) = "" Then
                TextBoxLib1.Text = ArcText_Temp_Dir + "\myFont.flb"
            Else
                TextBoxLib1.Text = ThisParmType.FontLibName(0)
            End If

            ' An existing second library file sets the read flag for the current area only; a
            ' non-empty path that does not exist is still shown as stored.
            If System.IO.File.Exists(ThisParmType.FontLibName(1)) = True Then
                TextBoxLib2.Text = ThisParmType.FontLibName(1)
                If CurrentBox = 1 Then FontLibRead2_1 = True
                If CurrentBox = 2 Then FontLibRead2_2 = True
                If CurrentBox = 3 Then FontLibRead2_3 = True
                If CurrentBox = 4 Then FontLibRead2_4 = True
                If CurrentBox = 5 Then FontLibRead2_5 = True
                If CurrentBox = 6 Then FontLibRead2_6 = True
                If CurrentBox = 7 Then FontLibRead2_7 = True
                If CurrentBox = 8 Then FontLibRead2_8 = True
                If CurrentBox = 9 Then FontLibRead2_9 = True
                If CurrentBox = 10 Then FontLibRead2_10 = True
            ElseIf ThisParmType.FontLibName(1) = "" Then
                TextBoxLib2.Text = ArcText_Temp_Dir + "\myFont.flb"
            Else
                TextBoxLib2.Text = ThisParmType.FontLibName(1)
            End If

            LetOriPath = ThisParmType.FontLibName(0)

            TextBoxW1.Text = ThisParmType.FontFacHor(0)
            TextBoxW2.Text = ThisParmType.FontFacHor(1)

            TextBoxNormalAngle.Text = ThisParmType.NormalAngleValue

            ' Automatic normal angle enables its two sub-options and makes the manual angle box
            ' read-only; turning it off does the reverse.
            If ThisParmType.UseAutoNormalAngle = True Then
                CheckBoxAutoNormalAngle.Checked = True
                CheckBoxAutoNormalAngle_Line.Enabled = True
                CheckBoxAutoAngleAccurate.Enabled = True
                TextBoxNormalAngle.ReadOnly = True
            Else
                CheckBoxAutoNormalAngle.Checked = False
                CheckBoxAutoNormalAngle_Line.Enabled = False
                CheckBoxAutoAngleAccurate.Enabled = False
                TextBoxNormalAngle.ReadOnly = False
            End If

            CheckBoxAutoNormalAngle_Line.Checked = ThisParmType.UseAutoLineNormalAngle
            CheckBoxAutoAngleAccurate.Checked = ThisParmType.UseAutoAccurateNormalAngle

            ' Setting Checked in code does not raise Click, so each arc-mode handler is called
            ' explicitly; any text matching none of the three phrases falls back to no-arc mode.
            If InStr(ThisParmType.TextOri, "圆弧化（水平线除外）") >= 1 Then

                RdB_ARC_VER.Checked = True
                RdB_ARC_VER_Click(Nothing, Nothing)
            ElseIf InStr(ThisParmType.TextOri, "完全圆弧化") >= 1 Then

                RdBAllARC.Checked = True
                RdBAllARC_Click(Nothing, Nothing)
            ElseIf InStr(ThisParmType.TextOri, "水平圆弧化") >= 1 Then

                RdB_ARC_HOR.Checked = True
                RdB_ARC_HOR_Click(Nothing, Nothing)
            Else

                RdBNoARC.Checked = True
                RdBNoARC_Click(Nothing, Nothing)
            End If

            Chk_SlantLine.Checked = ThisParmType.SlantLine_LineOut
            CheckBoxFillLen_StartEnd.Checked = ThisParmType.FillFromStartEndCharCen
            Chk_HorLine.Checked = ThisParmType.HorLine_LineOut

            '消除修改面板上 绕圆弧的比较测量点的设置
            If DrawTextToArc = False Then
                ThisParmType.CharDistLocate = 3
            End If

            ' CharDistLocate doubles as the image index of the spacing label; CharDistType 0 shows
            ' arc length and any other value shows chord length.
            LabelEditFontDist.ImageIndex = ThisParmType.CharDistLocate
            If ThisParmType.CharDistType = 0 Then
                LabelDistType.Text = "弧长"
            Else
                LabelDistType.Text = "弦长"
            End If

            ' Formatting with an empty format string gives the number's general text form.
            TextBoxTitleAngle1.Text = Format(ThisParmType.TextAngle1, "")
            TextBoxTitleAngle2.Text = Format(ThisParmType.TextAngle2, "")
            TextBoxRadius.Text = ThisParmType.TextRadius

            If ThisParmType.UseRelativeRadius Then
                LabelDelatRad.Text = "相对半径" + CurrentBox.ToString
            Else
                LabelDelatRad.Text = "排布半径" + CurrentBox.ToString
            End If

            TextBox_DelatRad.Text = ThisParmType.DelatRadiusStr
            ' Only the sign matters: negative shows the bottom radius, zero the middle radius and
            ' positive the top radius; the same rule holds for DelatThisRadLocation.
            If ThisParmType.DelatRadLocation < 0 Then LabelRadLocation.Text = "底径"
            If ThisParmType.DelatRadLocation = 0 Then LabelRadLocation.Text = "中径"
            If ThisParmType.DelatRadLocation > 0 Then LabelRadLocation.Text = "顶径"

            If ThisParmType.DelatThisRadLocation < 0 Then LabelThisRadLocation.Text = "底径"
            If ThisParmType.DelatThisRadLocation = 0 Then LabelThisRadLocation.Text = "中径"
            If ThisParmType.DelatThisRadLocation > 0 Then LabelThisRadLocation.Text = "顶径"

            ' The reference indexes are stored zero-based and shown one-based, so a stored 2 is
            ' displayed as "3区".
            LabelRadialRefRtBoxIndex.Text = (ThisParmType.RefRadiaPartIndex + 1).ToString + "区"
            LabelAngleRefRtBoxIndex.Text = (ThisParmType.RefAnglePartIndex + 1).ToString + "区"

            CheckBoxAlign.Checked = ThisParmType.UseRefAlignForAngle

            ' CheckedChanged fires only when the value actually changes, so the handler is called
            ' directly to apply the mode even when the button was already checked.
            If ThisParmType.RadiusAlign.Contains("扇形角") = True Then
                RdBRadLine.Checked = True
                RdBRadLine_CheckedChanged(Nothing, Nothing)
            Else
                RdBDist.Checked = True
                RdBDist_CheckedChanged(Nothing, Nothing)
            End If


            ' Normal and fill are set as complements and both handlers run, normal first, so the
            ' fill handler's settings are applied last.
            RdbNormal.Checked = Not ThisParmType.FillAllWidth
            RdbNormal_CheckedChanged(Nothing, Nothing)

            RdbFill.Checked = ThisParmType.FillAllWidth
            RdbFill_CheckedChanged(Nothing, Nothing)


            TextBoxFill.Text = ThisParmType.WidthToFillStr
            TextBoxFillFac.Text = ThisParmType.FacToFill.ToString

            TextBoxParamFill.Text = ThisParmType.WidthToParamFillCurveHandleStr

            Dim ThisHorDefValue As String

            ' Defaults are the numeric fill box and WidthToParamID False; the inner Catch restores
            ' these and clears the curve handle if resolving the handle or measuring the curve
            ' throws.
            Try
                TextBoxFill.Visible = True
                TextBoxParamFill.Visible = False
                LabelGetArcJournal.ImageIndex = 8

                ThisParmType.WidthToParamID = False

                If ThisParmType.FillAllWidth Then
                    ' The curve path is tried only in fill mode, and only when the handle string
                    ' is not "NoneCurveParam" (compared case-insensitively) and resolves to a
                    ' nonzero tag.
                    If StrComp(ThisParmType.WidthToParamFillCurveHandleStr, "NoneCurveParam", vbTextCompare) <> 0 Then
                        Dim ModifyCurveTag As NXOpen.Tag = ChangeHandleStringToTag(ThisParmType.WidthToParamFillCurveHandleStr)

                        If ModifyCurveTag <> 0 Then
                            ' Parameters 0 to 1 span the whole curve, so WidthToFill receives its
                            ' full length in millimetres; TextBoxFill still shows the stored
                            ' string set above, not this measured value.
                            ufSess.Curve.AskArcLength(ModifyCurveTag, 0, 1, NXOpen.UF.ModlUnits.ModlMmeter, ThisParmType.WidthToFill)
                            ThisParmType.WidthToParamID = True

                            LabelGetArcJournal.ImageIndex = 9
                            TextBoxFill.Visible = False
                            TextBoxParamFill.Visible = True
                        End If
                    End If
                End If
            Catch ex As Exception
                TextBoxParamFill.Text = "NoneCurveParam"
                ThisParmType.WidthToParamFillCurveHandleStr = "NoneCurveParam"
                ThisParmType.WidthToParamID = False

                TextBoxFill.Visible = True
                TextBoxParamFill.Visible = False
                LabelGetArcJournal.ImageIndex = 8
            End Try

            CheckBoxPreview.Checked = ThisParmType.PreviewFont_ID

            ' The alignment text is tested in a fixed order for left, middle, right and the three
            ' block variants; anything else selects the default alignment.
            If InStr(ThisParmType.HorAlign, "左对齐") >= 1 Then

                RdBLinLeft.Checked = True
                RdBLinLeft_Click(Nothing, Nothing)
            ElseIf InStr(ThisParmType.HorAlign, "中间对齐") >= 1 Then

                RdBLinMid.Checked = True
                RdBLinMid_Click(Nothing, Nothing)
            ElseIf InStr(ThisParmType.HorAlign, "右对齐") >= 1 Then

                RdBLinRight.Checked = True
                RdBLinRight_Click(Nothing, Nothing)
            ElseIf InStr(ThisParmType.HorAlign, "块对齐") >= 1 Then

                RdBLinBlock_Left.Checked = True
                RdBLinBlock_Left_Click(Nothing, Nothing)
            ElseIf InStr(ThisParmType.HorAlign, "块中") >= 1 Then

                RdBLinBlock_Mid.Checked = True
                RdBLinBlock_Mid_Click(Nothing, Nothing)
            ElseIf InStr(ThisParmType.HorAlign, "块右") >= 1 Then

                RdBLinBlock_Right.Checked = True
                RdBLinBlock_Right_Click(Nothing, Nothing)
            Else

                RdBLinDefault.Checked = True
                RdBLinDefault_Click(Nothing, Nothing)
            End If

            TextBox_BlockDefault.Text = ThisParmType.BlockOffsetStructDstStr

            ' When AlignMth is 4 or more after the alignment handlers run, the old view is
            ' reopened with its resize flag cleared first.
            If AlignMth >= 4 Then

                LocalAngleAlignInterfaceHasBeenResized = False
                OpenOldViewToolStripMenuItem_Click(Nothing, Nothing)
            End If

            ' "顶部" selects top and "中间" selects middle; any other text, including empty, selects
            ' bottom.
            If InStr(ThisParmType.VerAlign, "顶部") >= 1 Then
                RdBTop.Checked = True
                RdBTop_CheckedChanged(Nothing, Nothing)
            ElseIf InStr(ThisParmType.VerAlign, "中间") >= 1 Then
                RdBMid.Checked = True
                RdBMid_CheckedChanged(Nothing, Nothing)
            Else
                RdBBottom.Checked = True
                RdBBottom_CheckedChanged(Nothing, Nothing)
            End If

            ' For "中间/1.5", InStr returns 3 and Mid from position 4 gives "1.5"; without "/" InStr
            ' returns 0 and Mid returns the whole string, which is why the Contains test uses "0"
            ' instead.
            ThisHorDefValue = Mid(ThisParmType.VerAlign, InStr(ThisParmType.VerAlign, "/") + 1)

            If ThisParmType.VerAlign.Contains("/") = True Then
                ThisParmType.ThisHorDefValue = ThisHorDefValue
                TextBoxVerDistChar2ToChar1.Text = ThisHorDefValue
            Else
                ThisParmType.ThisHorDefValue = "0"
                TextBoxVerDistChar2ToChar1.Text = "0"
            End If

            ' UseSystemFont values 0, 1 and 2 pick the Windows, external and internal font
            ' buttons; any other value leaves the previous selection.
            If ThisParmType.UseSystemFont1 = 0 Then
                RdbWinFont1.Checked = True
                RdbWinFont1_CheckedChanged(Nothing, Nothing)
            End If
            If ThisParmType.UseSystemFont1 = 1 Then
                RdbOutFont1.Checked = True
                RdbOutFont1_CheckedChanged(Nothing, Nothing)
            End If
            If ThisParmType.UseSystemFont1 = 2 Then
                RdbInFont1.Checked = True
                RdbInFont1_CheckedChanged(Nothing, Nothing)
            End If

            If ThisParmType.UseSystemFont2 = 0 Then
                RdbWinFont2.Checked = True
                RdbWinFont2_CheckedChanged(Nothing, Nothing)
            End If
            If ThisParmType.UseSystemFont2 = 1 Then
                RdbOutFont2.Checked = True
                RdbOutFont2_CheckedChanged(Nothing, Nothing)
            End If
            If ThisParmType.UseSystemFont2 = 2 Then
                RdbInFont2.Checked = True
                RdbInFont2_CheckedChanged(Nothing, Nothing)
            End If

            ' Both checkbox handlers are called after assignment because CheckedChanged would not
            ' fire if the value did not change.
            ChkEq1.Checked = ThisParmType.FixedWidth1
            ChkEq2.Checked = ThisParmType.FixedWidth2

            ChkEq1_CheckedChanged(Nothing, Nothing)
            ChkEq2_CheckedChanged(Nothing, Nothing)

            TextBoxH1.Text = ThisParmType.TheCharHeight(0)
            TextBoxH2.Text = ThisParmType.TheCharHeight(1)

            TextBoxD1.Text = ThisParmType.TheCharDist(0)
            TextBoxD2.Text = ThisParmType.TheCharDist(1)

            TextBoxW1.Text = ThisParmType.FontFacHor(0)
            TextBoxW2.Text = ThisParmType.FontFacHor(1)

            TextBoxLineWidth1.Text = ThisParmType.LineWidth(0).ToString
            TextBoxLineWidth2.Text = ThisParmType.LineWidth(1).ToString

            TextBoxH1_Add.Text = ThisParmType.CharHeightAdd1.ToString
            TextBoxH2_Add.Text = ThisParmType.CharHeightAdd2.ToString

            ' The first line-distance entry is converted with CInt: 2 gives label "-2" in the
            ' area's second main colour, 1 gives "-1" in maroon, and 3 gives "-0" in the first
            ' main colour; other values leave TypeLineDist unchanged.
            If CInt(ThisParmType.TheLineDist(0)) = 2 Then
                TypeLineDist = 2
                Label_012.Text = "行间距-2"

                Label_012.ForeColor = RTBoxMainColor2
            End If
            If CInt(ThisParmType.TheLineDist(0)) = 1 Then
                TypeLineDist = 1
                Label_012.Text = "行间距-1"

                Label_012.ForeColor = Color.Maroon
            End If

            If CInt(ThisParmType.TheLineDist(0)) = 3 Then
                TypeLineDist = 3
                Label_012.Text = "行间距-0"

                Label_012.ForeColor = RTBoxMainColor1
            End If

            TextBoxLD.Text = ThisParmType.TheLineDistStr

            ' Default-space mode hides the numeric space box and shows the width-by box; the text
            ' after "/" is still loaded into the hidden box, using the same Mid rule as the
            ' vertical alignment.
            If InStr(ThisParmType.SpaceWidth, "默认空格") >= 1 Then
                ThisHorDefValue = Mid(ThisParmType.SpaceWidth, InStr(ThisParmType.SpaceWidth, "/") + 1)
                TextBoxSPACE.Text = ThisHorDefValue
                LabelSpace.ForeColor = SystemColors.WindowText

                TextBoxSPACE.BackColor = SystemColors.Window
                TextBoxSPACE.ForeColor = System.Drawing.SystemColors.WindowText
                TextBoxSPACE.Visible = False

                TextBoxSpaceCharWidthBy.Visible = True

                TextBoxSpaceCharWidthBy.Text = SpaceCharDefaultWidthBy

                LabelSpace.Text = "默认空格"
                CharSpace = False
                IfSpace = True
            End If

            ' Custom-space mode shows the numeric box in white on slate blue and sets CharSpace
            ' True; if neither phrase is present, the space controls keep their previous state.
            If InStr(ThisParmType.SpaceWidth, "定义空格") >= 1 Then
                ThisHorDefValue = Mid(ThisParmType.SpaceWidth, InStr(ThisParmType.SpaceWidth, "/") + 1)
                TextBoxSPACE.Text = ThisHorDefValue
                LabelSpace.ForeColor = Color.Blue

                TextBoxSPACE.BackColor = Color.SlateBlue
                TextBoxSPACE.ForeColor = System.Drawing.Color.White
                TextBoxSPACE.Visible = True

                TextBoxSpaceCharWidthBy.Visible = False

                TextBoxSpaceCharWidthBy.Text = SpaceCharDefaultWidthBy

                LabelSpace.Text = "定义空格"
                CharSpace = True
                IfSpace = False
            End If

            'JournalRem
            attachRemString = ThisParmType.OtherModify

            'Block Offset Method
            If ThisParmType.BlockAlignType = 0 Then
                LabelAlign.Text = "左侧"
            End If
            If ThisParmType.BlockAlignType = 1 Then
                LabelAlign.Text = "中部"
            End If
            If ThisParmType.BlockAlignType = 2 Then
                LabelAlign.Text = "右侧"
            End If
            If ThisParmType.BlockAlignFromType = 0 Then
                LabelFromLocation.Text = "左侧"
            End If
            If ThisParmType.BlockAlignFromType = 1 Then
                LabelFromLocation.Text = "中部"
            End If
            If ThisParmType.BlockAlignFromType = 2 Then
                LabelFromLocation.Text = "右侧"
            End If
            If ThisParmType.BlockAlignToType = 0 Then
                LabelToLocation.Text = "左侧"
            End If
            If ThisParmType.BlockAlignToType = 1 Then
                LabelToLocation.Text = "中部"
            End If
            If ThisParmType.BlockAlignToType = 2 Then
                LabelToLocation.Text = "右侧"
            End If
            If ThisParmType.BlockAlignSelfType = 0 Then
                LabelArcLocation.Text = "居左"
            End If
            If ThisParmType.BlockAlignSelfType = 1 Then
                LabelArcLocation.Text = "居中"
            End If
            If ThisParmType.BlockAlignSelfType = 2 Then
                LabelArcLocation.Text = "居右"
            End If
            If ThisParmType.BlockAlignDir = 1 Then
                LabelAlignDir.Text = "再顺时针偏移"
            End If
            If ThisParmType.BlockAlignDir = -1 Then
                LabelAlignDir.Text = "再逆时针偏移"
            End If

            ' The lists are empty until the internal libraries are listed; then there is nothing to select.
            If ComboBox_Lib1.Items.Count > 0 Then ComboBox_Lib1.SelectedIndex = GetComBoxSelectIndexByItemName(ComboBox_Lib1, ThisParmType.InsideFont1Name)
            If ComboBox_Lib2.Items.Count > 0 Then ComboBox_Lib2.SelectedIndex = GetComBoxSelectIndexByItemName(ComboBox_Lib2, ThisParmType.InsideFont2Name)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

End Class
