Imports NXOpen
Imports System.Windows.Forms

Partial Public Class FormSetUp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This closes the tool when the drawing it was started from is no longer shown: no display
    ''' part, no parts open, or a different display part. Any exception is swallowed, so the form
    ''' stays open.
    ''' </summary>
    Private Sub FormSetUp_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' This runs on every activation, so a part switch made in NX while the form is open is
        ' caught the next time the form gains focus. The checks run in a fixed order: display
        ' part, then part count, then part tag.
        Try
            ' With no display part, the flag form is closed rather than disposed. The Else branch
            ' is then skipped, so nothing else runs on the disposed form.
            If gate.TheSess.Parts.Display Is Nothing Then
                gate.TheFlagForm.Close()
                Me.Dispose()
            Else
                ' The flag form is disposed here rather than closed. Exit Sub is needed because Me
                ' is already disposed.
                If gate.ufSess.Part.AskNumParts <= 0 Then
                    gate.TheFlagForm.Dispose()
                    Me.Dispose()
                    Exit Sub
                End If

                ' Part tags are compared, not names, so a different file with the same name still
                ' counts as a switch. The message names the file the tool was started from.
                If gate.ufSess.Part.AskDisplayPart <> gate.TheStartPartTag Then
                    gate.TheNXOpen_UI.NXMessageBox.Show("报警信息", NXOpen.NXMessageBox.DialogType.Error,
                                        "圆弧文字程序是从名称为" & gate.TheDisplayPartName & "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                    gate.TheFlagForm.Close()
                    Me.Dispose()
                    Exit Sub
                End If
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Owner must be set before showing this form, or this throws. It re-enables and shows the
    ''' owner, which the settings window is expected to have hidden or disabled.
    ''' </summary>
    Private Sub FormSetUp_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Cancel and OK both reach this handler through Close, so the owner comes back whether or
        ' not the settings were applied.
        Me.Owner.Enabled = True
        Me.Owner.Visible = True
        Me.Owner.BringToFront()
    End Sub

    ''' <summary>
    ''' 颜色行的顺序: 0 文字, 1 中心线, 2 充填线, 3 边框, 4 3D文字, 5 外边界, 6 内边界, 7 开放边界,
    ''' 8 沉孔, 9 底孔, 10 螺纹孔, 11 排气孔, 12 排气线。ThisContextMenuStrip1OpenType 记录当前行。
    ''' </summary>
    Private Function RowRgb(ByVal Row As Integer) As Double()
        ' The global array itself is returned, not a copy, because arrays are reference types.
        ' ApplySetup relies on this: it writes into the returned array to change the global
        ' colour. Any Row outside 0..11 falls through to the vent-line colour.
        Select Case Row
            Case 0 : Return TextColorRgb
            Case 1 : Return CenLineColorRgb
            Case 2 : Return FillColorRgb
            Case 3 : Return BoundaryColorRgb
            Case 4 : Return Text3DColorRgb
            Case 5 : Return TextOutSideColorRgb
            Case 6 : Return TextInsideColorRgb
            Case 7 : Return TextOpenColorRgb
            Case 8 : Return SinkHoleColorRgb
            Case 9 : Return HoleColorRgb
            Case 10 : Return MHoleColorRgb
            Case 11 : Return VentHoleColorRgb
            Case Else : Return VentLineColorRgb
        End Select
    End Function

    ''' <summary>
    ''' Same row order as RowRgb, returning each row's stored NX colour index. Any row outside 0..11
    ''' maps to the vent-line index.
    ''' </summary>
    Private Function GetRowColorLabel(ByVal Row As Integer) As Integer
        Select Case Row
            Case 0 : Return TextColorLabel
            Case 1 : Return CenLineColorLabel
            Case 2 : Return FillColorLabel
            Case 3 : Return BoundaryColorLabel
            Case 4 : Return Text3DColorLabel
            Case 5 : Return OutSideColorLabel
            Case 6 : Return InsideColorLabel
            Case 7 : Return OpenColorLabel
            Case 8 : Return SinkHoleColorLabel
            Case 9 : Return HoleColorLabel
            Case 10 : Return MHoleColorLabel
            Case 11 : Return VentHoleColorLabel
            Case Else : Return VentLineColorLabel
        End Select
    End Function

    ''' <summary>
    ''' Integer fields are copied when returned, so unlike RowRgb a separate setter is needed to
    ''' store a row's index back into its global.
    ''' </summary>
    Private Sub SetRowColorLabel(ByVal Row As Integer, ByVal ThisValue As Integer)
        Select Case Row
            Case 0 : TextColorLabel = ThisValue
            Case 1 : CenLineColorLabel = ThisValue
            Case 2 : FillColorLabel = ThisValue
            Case 3 : BoundaryColorLabel = ThisValue
            Case 4 : Text3DColorLabel = ThisValue
            Case 5 : OutSideColorLabel = ThisValue
            Case 6 : InsideColorLabel = ThisValue
            Case 7 : OpenColorLabel = ThisValue
            Case 8 : SinkHoleColorLabel = ThisValue
            Case 9 : HoleColorLabel = ThisValue
            Case 10 : MHoleColorLabel = ThisValue
            Case 11 : VentHoleColorLabel = ThisValue
            Case Else : VentLineColorLabel = ThisValue
        End Select
    End Sub

    ''' <summary>
    ''' These are the swatch labels in row order 0..12. A new array is built on each call, but it
    ''' holds the same control references, so Array.IndexOf on it still finds the sender's row.
    ''' </summary>
    Private Function RowSwatches() As Label()
        Return New Label() {LabelTextColor, LabelCenterColor, LabelFillColor, LabelBoundaryColor, Label3DColor,
                            LabelOutSideColor, LabelInSideColor, LabelOpenColor, LabelSinkHoleColor, LabelHoleColor,
                            LabelMHoleColor, LabelVentHoleColor, LabelVentLineColor}
    End Function

    ''' <summary>
    ''' These labels show each row's NX colour index. Their Text is the working value that
    ''' ApplySetup copies back into the globals.
    ''' </summary>
    Private Function RowIndexLabels() As Label()
        Return New Label() {Label7, Label8, Label18, Label22, Label10, Label27, Label28, Label34, Label44, Label49, Label55, Label48, Label57}
    End Function

    ''' <summary>
    ''' R、G、B 三个文本框，按颜色行排列，每行三个。
    ''' </summary>
    Private Function RowTextBoxes() As TextBox()
        ' Row r's R, G and B boxes sit at 3*r, 3*r+1 and 3*r+2. For example, row 5 (outer
        ' boundary) uses indexes 15, 16 and 17. Integer division of a box's index by 3 gives back
        ' its row.
        Return New TextBox() {TextBoxColor_R, TextBoxColor_G, TextBoxColor_B,
                              TextBoxCenterlineColor_R, TextBoxCenterlineColor_G, TextBoxCenterlineColor_B,
                              TextBoxFillColor_R, TextBoxFillColor_G, TextBoxFillColor_B,
                              TextBoxBoundaryColor_R, TextBoxBoundaryColor_G, TextBoxBoundaryColor_B,
                              TextBox3DColor_R, TextBox3DColor_G, TextBox3DColor_B,
                              TextBoxOutColor_R, TextBoxOutColor_G, TextBoxOutColor_B,
                              TextBoxInsideColor_R, TextBoxInsideColor_G, TextBoxInsideColor_B,
                              TextBoxOpenColor_R, TextBoxOpenColor_G, TextBoxOpenColor_B,
                              TextBoxSinkHoleColor_R, TextBoxSinkHoleColor_G, TextBoxSinkHoleColor_B,
                              TextBoxHoleColor_R, TextBoxHoleColor_G, TextBoxHoleColor_B,
                              TextBoxMHoleColor_R, TextBoxMHoleColor_G, TextBoxMHoleColor_B,
                              TextBoxVentHoleColor_R, TextBoxVentHoleColor_G, TextBoxVentHoleColor_B,
                              TextBoxVentLineColor_R, TextBoxVentLineColor_G, TextBoxVentLineColor_B}
    End Function

    ''' <summary>
    ''' Rows 1 to 4 have no select label, so Nothing holds their places. This keeps the other labels
    ''' at the row numbers RowRgb uses; for example, LabelSelectWcolor sits at 5, the outer-boundary
    ''' row.
    ''' </summary>
    Private Function RowSelectLabels() As Label()
        Return New Label() {LabelSelectText, Nothing, Nothing, Nothing, Nothing, LabelSelectWcolor, LabelSelectNcolor,
                            LabelSelectOpenColor, LabelSelectSinkHoleColor, LabelSelectHoleColor, LabelSelectMHoleColor,
                            LabelSelectVentHoleColor, LabelSelectVentLineColor}
    End Function

    ''' <summary>
    ''' Val stops at the first character it cannot read, so "12a" gives 12 and an empty box gives 0.
    ''' CInt rounds halves to even. The result is then clamped: "300" gives 255 and "-4" gives 0.
    ''' </summary>
    Private Function RowTextBoxValue(ByVal ThisText As String) As Integer
        Dim ThisValue As Integer = CInt(Val(ThisText))
        If ThisValue < 0 Then ThisValue = 0
        If ThisValue > 255 Then ThisValue = 255
        Return ThisValue
    End Function

    ''' <summary>
    ''' 将全局的颜色值显示到每一行：RGB 以 0-255 显示，第三列是 NX 颜色序号。
    ''' </summary>
    Private Sub ShowColorRows()
        ' The globals hold channels as fractions 0..1, scaled here by 255 and rounded. For
        ' example, 0.5 gives 127.5, which rounds to 128. Each box assignment raises
        ' ColorTextBox_TextChanged, which repaints the swatch. The index label is then set from
        ' the stored value.
        Dim TheBoxes() As TextBox = RowTextBoxes()
        Dim TheIndexLabels() As Label = RowIndexLabels()
        For Row As Integer = 0 To 12
            Dim ThisRgb() As Double = RowRgb(Row)
            For k As Integer = 0 To 2
                TheBoxes(3 * Row + k).Text = CInt(255 * ThisRgb(k)).ToString
            Next
            TheIndexLabels(Row).Text = GetRowColorLabel(Row).ToString
        Next
    End Sub

    ''' <summary>
    ''' This writes to the form only; the globals change when ApplySetup runs. The index is written
    ''' after the three boxes, so it replaces anything the TextChanged handler put in the label.
    ''' </summary>
    Private Sub SetRowColor(ByVal Row As Integer, ByVal R As Integer, ByVal G As Integer, ByVal B As Integer, ByVal NXColorIndex As Integer)
        Dim TheBoxes() As TextBox = RowTextBoxes()
        TheBoxes(3 * Row).Text = R.ToString
        TheBoxes(3 * Row + 1).Text = G.ToString
        TheBoxes(3 * Row + 2).Text = B.ToString
        RowIndexLabels()(Row).Text = NXColorIndex.ToString
    End Sub

    ''' <summary>
    ''' 取 NX 调色板中指定序号的颜色，写入当前行。
    ''' </summary>
    Private Sub SetRowFromNXColor(ByVal Row As Integer, ByVal NXColorIndex As Integer)
        ' AskColor fills ThisRgb with fractions 0..1 for the palette entry. These are scaled to
        ' 0..255, and the given index is kept unchanged, so the row shows that exact palette
        ' colour rather than a nearest match.
        Dim ThisColorName As String = ""
        Dim ThisRgb(2) As Double
        gate.ufSess.Disp.AskColor(NXColorIndex, 0, ThisColorName, ThisRgb)
        SetRowColor(Row, CInt(255 * ThisRgb(0)), CInt(255 * ThisRgb(1)), CInt(255 * ThisRgb(2)), NXColorIndex)
    End Sub

    ''' <summary>
    ''' Every global is copied into its control, and then the three enable handlers are called
    ''' directly. Setting a control to the value it already holds raises no change event, so without
    ''' these calls the enabled states would stay as the designer left them.
    ''' </summary>
    Private Sub FormSetUp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RdbUseCustomTol.Checked = UseCustomTolearnce
        RdbUseSystemTol.Checked = Not UseCustomTolearnce
        TextBoxLineTol.Text = TheLineTolearnce.ToString
        TextBoxAngleTol.Text = TheAngleTolearnce.ToString
        TextBoxDistTolScale.Text = TheDistTolScale.ToString
        TextBoxAngleTolScale.Text = TheAngleTolScale.ToString
        TextBoxOffsetTolScale.Text = OffsetTolearnceScale.ToString
        TextBoxMinLenInFontLib.Text = LineMinLenInFontLib.ToString

        TextBox_TanAngle.Text = CurveThinkToTanAngle.ToString
        TextBoxTanLineLen.Text = CurveThinkToLineLen.ToString
        TextBoxTanArcLen.Text = CurveThinkToArcLen.ToString
        TextBoxCharHeigthPercentForLine.Text = CurveThinkToLineCharHeigthPercetLen.ToString
        TextBoxCharHeigthPercentForArcSpline.Text = CurveThinkToArcCharHeigthPercentLen.ToString
        CheckBox_LongTanCurveJoined.Checked = LongTanCurveJoinedID
        CheckBoxUseSplineSlop.Checked = UseSplineSlop

        TextBoxSplineDivLen.Text = MaxSplineDivLengthOfCurve.ToString
        TextBoxSplineDivChord.Text = MaxSplineDivChordOfCurve.ToString
        TextBoxSplineArcAngle.Text = MaxSplineDivAngleOfCurve.ToString
        TextBoxArcMaxExplodeAngle.Text = ArcMaxExplodeAngle.ToString
        TextBoxArcMaxExplodeLength.Text = ArcMaxExplodeLength.ToString
        TextBoxMinSegNum.Text = MinSplinePtIndex.ToString

        RdbUseFontLibColor.Checked = UseLibOwenSetup
        RdbUseNXDefaultColor.Checked = Not UseLibOwenSetup
        CheckBoxCustomColor.Checked = UseCustomColor
        CheckBox3DText.Checked = Text3DColorUseParent
        ChkHighLight.Checked = CurveKeepHighLight
        ShowColorRows()
        RdbUseCustomTol_CheckedChanged(sender, e)
        RdbUseFontLibColor_CheckedChanged(sender, e)
        CheckBox_LongTanCurveJoined_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' 把窗体中的公差与颜色写回全局变量，下一次绘制和创建操作即使用这些值。
    ''' </summary>
    Friend Sub ApplySetup()
        ' Val gives 0 for empty or non-numeric text, so clearing a box stores 0 in its global. No
        ' range check is made on these values; only the RGB channels below are clamped.
        UseCustomTolearnce = RdbUseCustomTol.Checked
        TheLineTolearnce = Val(TextBoxLineTol.Text)
        TheAngleTolearnce = Val(TextBoxAngleTol.Text)
        TheDistTolScale = Val(TextBoxDistTolScale.Text)
        TheAngleTolScale = Val(TextBoxAngleTolScale.Text)
        OffsetTolearnceScale = Val(TextBoxOffsetTolScale.Text)
        LineMinLenInFontLib = Val(TextBoxMinLenInFontLib.Text)

        CurveThinkToTanAngle = Val(TextBox_TanAngle.Text)
        CurveThinkToLineLen = Val(TextBoxTanLineLen.Text)
        CurveThinkToArcLen = Val(TextBoxTanArcLen.Text)
        CurveThinkToLineCharHeigthPercetLen = Val(TextBoxCharHeigthPercentForLine.Text)
        CurveThinkToArcCharHeigthPercentLen = Val(TextBoxCharHeigthPercentForArcSpline.Text)
        LongTanCurveJoinedID = CheckBox_LongTanCurveJoined.Checked
        UseSplineSlop = CheckBoxUseSplineSlop.Checked

        MaxSplineDivLengthOfCurve = Val(TextBoxSplineDivLen.Text)
        MaxSplineDivChordOfCurve = Val(TextBoxSplineDivChord.Text)
        MaxSplineDivAngleOfCurve = Val(TextBoxSplineArcAngle.Text)
        ArcMaxExplodeAngle = Val(TextBoxArcMaxExplodeAngle.Text)
        ArcMaxExplodeLength = Val(TextBoxArcMaxExplodeLength.Text)
        ' CInt rounds halves to even, so "2.5" becomes 2 and "3.5" becomes 4.
        MinSplinePtIndex = CInt(Val(TextBoxMinSegNum.Text))

        UseLibOwenSetup = RdbUseFontLibColor.Checked
        UseCustomColor = CheckBoxCustomColor.Checked
        Text3DColorUseParent = CheckBox3DText.Checked
        CurveKeepHighLight = ChkHighLight.Checked

        ' Each channel is clamped, divided by 255 and written into the array RowRgb returns, which
        ' is the global itself, so TextColorRgb and the rest change in place. The index label's
        ' text is stored as it stands; it is not recomputed from the RGB.
        Dim TheBoxes() As TextBox = RowTextBoxes()
        Dim TheIndexLabels() As Label = RowIndexLabels()
        For Row As Integer = 0 To 12
            Dim ThisRgb() As Double = RowRgb(Row)
            For k As Integer = 0 To 2
                ThisRgb(k) = RowTextBoxValue(TheBoxes(3 * Row + k).Text) / 255
            Next
            SetRowColorLabel(Row, CInt(Val(TheIndexLabels(Row).Text)))
        Next
        ' 边界驱动曲线的颜色序号在创建操作时使用。
        gate.ufSess.Disp.AskClosestColor(0, TextOutSideColorRgb, 1, TheOutSideColor)
        ' These indexes come from the RGB arrays just updated in the loop, not from the index
        ' labels, so they must be computed after the loop.
        gate.ufSess.Disp.AskClosestColor(0, TextInsideColorRgb, 1, TheInSideColor)
        gate.ufSess.Disp.AskClosestColor(0, TextOpenColorRgb, 1, TheOpenColor)
    End Sub

    ''' <summary>
    ''' This only updates the globals. Nothing is written to disk and the form stays open.
    ''' </summary>
    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click
        ApplySetup()
    End Sub

    ''' <summary>
    ''' 应用后保存：自定义颜色表存入 iniFile\lastColorSet.ini，当前颜色存入颜色文件 myColor.color。
    ''' </summary>
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' Apply runs first, so both files hold the values now shown in the form. If saving fails,
        ' the user is only warned; the form still closes and the globals are already changed.
        ApplySetup()
        Try
            SaveIniColorFile(IniFilePath & "\iniFile\lastColorSet.ini")
            SaveCostomColorFile(TheColorFilePath & "\" & TheColorFileName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "颜色文件保存失败")
        End Try
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unapplied edits in the form are replaced: ShowColorRows displays the globals as the read
    ''' leaves them. The path and name are remembered only if the read does not throw, and BtnOk
    ''' later saves the colour file under them.
    ''' </summary>
    Private Sub BtnOpen_Click(sender As Object, e As EventArgs) Handles BtnOpen.Click
        OpenFileDialog.InitialDirectory = TheColorFilePath
        OpenFileDialog.FileName = TheColorFileName
        If OpenFileDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Try
            ReadCostomColorFile(OpenFileDialog.FileName)
            TheColorFilePath = IO.Path.GetDirectoryName(OpenFileDialog.FileName)
            TheColorFileName = IO.Path.GetFileName(OpenFileDialog.FileName)
            ShowColorRows()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "颜色文件读取失败")
        End Try
    End Sub

    ''' <summary>
    ''' ApplySetup runs before the dialog opens, so the globals take the form's values even if the
    ''' save is then cancelled.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ApplySetup()
        SaveFileDialog.InitialDirectory = TheColorFilePath
        SaveFileDialog.FileName = TheColorFileName
        If SaveFileDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Try
            SaveCostomColorFile(SaveFileDialog.FileName)
            TheColorFilePath = IO.Path.GetDirectoryName(SaveFileDialog.FileName)
            TheColorFileName = IO.Path.GetFileName(SaveFileDialog.FileName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "颜色文件保存失败")
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both radio buttons, since switching either one raises CheckedChanged on
    ''' both. The state is read from RdbUseCustomTol alone, so both calls give the same result.
    ''' </summary>
    Private Sub RdbUseCustomTol_CheckedChanged(sender As Object, e As EventArgs) Handles RdbUseCustomTol.CheckedChanged, RdbUseSystemTol.CheckedChanged
        Dim ThisCustom As Boolean = RdbUseCustomTol.Checked
        TextBoxLineTol.Enabled = ThisCustom
        TextBoxAngleTol.Enabled = ThisCustom
        Label3.Enabled = ThisCustom
        Label4.Enabled = ThisCustom
    End Sub

    ''' <summary>
    ''' 自定义文字颜色只在使用字库颜色时起作用。
    ''' </summary>
    Private Sub RdbUseFontLibColor_CheckedChanged(sender As Object, e As EventArgs) Handles RdbUseFontLibColor.CheckedChanged, RdbUseNXDefaultColor.CheckedChanged
        CheckBoxCustomColor.Enabled = RdbUseFontLibColor.Checked
    End Sub

    ''' <summary>
    ''' 合并相切曲线时，只有打开本项，直线、圆弧的合并长度才参与判断。
    ''' </summary>
    Private Sub CheckBox_LongTanCurveJoined_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_LongTanCurveJoined.CheckedChanged
        ' TextBox_TanAngle stays enabled in both states; only the four length settings depend on
        ' this check box.
        Dim ThisLengthUsed As Boolean = CheckBox_LongTanCurveJoined.Checked
        TextBoxTanLineLen.Enabled = ThisLengthUsed
        TextBoxTanArcLen.Enabled = ThisLengthUsed
        TextBoxCharHeigthPercentForLine.Enabled = ThisLengthUsed
        TextBoxCharHeigthPercentForArcSpline.Enabled = ThisLengthUsed
    End Sub

    Private Sub ColorTextBox_TextChanged(sender As Object, e As EventArgs) Handles TextBoxColor_R.TextChanged, TextBoxColor_G.TextChanged, TextBoxColor_B.TextChanged,
            TextBoxCenterlineColor_R.TextChanged, TextBoxCenterlineColor_G.TextChanged, TextBoxCenterlineColor_B.TextChanged,
            TextBoxFillColor_R.TextChanged, TextBoxFillColor_G.TextChanged, TextBoxFillColor_B.TextChanged,
            TextBoxBoundaryColor_R.TextChanged, TextBoxBoundaryColor_G.TextChanged, TextBoxBoundaryColor_B.TextChanged,
            TextBox3DColor_R.TextChanged, TextBox3DColor_G.TextChanged, TextBox3DColor_B.TextChanged,
            TextBoxOutColor_R.TextChanged, TextBoxOutColor_G.TextChanged, TextBoxOutColor_B.TextChanged,
            TextBoxInsideColor_R.TextChanged, TextBoxInsideColor_G.TextChanged, TextBoxInsideColor_B.TextChanged,
            TextBoxOpenColor_R.TextChanged, TextBoxOpenColor_G.TextChanged, TextBoxOpenColor_B.TextChanged,
            TextBoxSinkHoleColor_R.TextChanged, TextBoxSinkHoleColor_G.TextChanged, TextBoxSinkHoleColor_B.TextChanged,
            TextBoxHoleColor_R.TextChanged, TextBoxHoleColor_G.TextChanged, TextBoxHoleColor_B.TextChanged,
            TextBoxMHoleColor_R.TextChanged, TextBoxMHoleColor_G.TextChanged, TextBoxMHoleColor_B.TextChanged,
            TextBoxVentHoleColor_R.TextChanged, TextBoxVentHoleColor_G.TextChanged, TextBoxVentHoleColor_B.TextChanged,
            TextBoxVentLineColor_R.TextChanged, TextBoxVentLineColor_G.TextChanged, TextBoxVentLineColor_B.TextChanged
        ' The sender's position in the box array, divided by 3, gives its row. For example,
        ' TextBoxFillColor_B sits at index 8, which gives row 2. The swatch is repainted from the
        ' clamped values on every change, including changes made by code.
        Dim TheBoxes() As TextBox = RowTextBoxes()
        Dim Row As Integer = Array.IndexOf(TheBoxes, sender) \ 3
        If Row < 0 Then Exit Sub
        RowSwatches()(Row).BackColor = Color.FromArgb(RowTextBoxValue(TheBoxes(3 * Row).Text),
                                                      RowTextBoxValue(TheBoxes(3 * Row + 1).Text),
                                                      RowTextBoxValue(TheBoxes(3 * Row + 2).Text))
        ' 用户输入的 RGB：索引列显示最接近的 NX 颜色序号（程序写入时由写入者给出序号）。
        If Not CType(sender, Control).Focused Then Exit Sub
        Dim NXColorIndex As Integer
        Dim TheColor As Color = RowSwatches()(Row).BackColor
        Get_UGNX_And_System_ColorFromRGB(TheColor.R, TheColor.G, TheColor.B, NXColorIndex)
        RowIndexLabels()(Row).Text = NXColorIndex.ToString
    End Sub

    Private Sub ColorSwatch_MouseDown(sender As Object, e As MouseEventArgs) Handles LabelTextColor.MouseDown, LabelCenterColor.MouseDown,
            LabelFillColor.MouseDown, LabelBoundaryColor.MouseDown, Label3DColor.MouseDown, LabelOutSideColor.MouseDown,
            LabelInSideColor.MouseDown, LabelOpenColor.MouseDown, LabelSinkHoleColor.MouseDown, LabelHoleColor.MouseDown,
            LabelMHoleColor.MouseDown, LabelVentHoleColor.MouseDown, LabelVentLineColor.MouseDown
        ' The clicked swatch's row is stored before the menu opens. The palette items, the colour
        ' dialog and the pick-from-object item all write to this stored row.
        ThisContextMenuStrip1OpenType = Array.IndexOf(RowSwatches(), sender)
        ContextMenuStrip1.Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' A check mark goes on each of the first fifteen items whose palette index equals the row's
    ''' index label. A colour typed or picked elsewhere therefore shows no mark unless its index
    ''' matches one of these. Items 0..14 must be the named colours, in the same order as
    ''' PaletteItemColorIndex.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ThisItemIndex = GetRowColorLabel(ThisContextMenuStrip1OpenType)
        ThisItemIndex = CInt(Val(RowIndexLabels()(ThisContextMenuStrip1OpenType).Text))
        For i As Integer = 0 To 14
            CType(ContextMenuStrip1.Items(i), ToolStripMenuItem).Checked = (PaletteItemColorIndex(i) = ThisItemIndex)
        Next
    End Sub

    ''' <summary>
    ''' 前十五项是按名称的颜色（蓝、绿、青、红……灰），取调色板中与之最接近的 NX 颜色序号。
    ''' </summary>
    Private Function PaletteItemColorIndex(ByVal ItemIndex As Integer) As Integer
        ' ItemIndex must be 0..14 in menu order; any other value throws IndexOutOfRangeException.
        ' Color.Lime is full-intensity green (0, 255, 0), unlike Color.Green. The nearest NX index
        ' is looked up again on every call.
        Dim TheNamedColors() As Color = {Color.Blue, Color.Lime, Color.Cyan, Color.Red, Color.Magenta, Color.Yellow, Color.White,
                                         Color.Olive, Color.Pink, Color.Brown, Color.Orange, Color.Purple, Color.DarkRed, Color.Aquamarine, Color.Gray}
        Dim NXColorIndex As Integer
        Get_UGNX_And_System_ColorFromRGB(TheNamedColors(ItemIndex).R, TheNamedColors(ItemIndex).G, TheNamedColors(ItemIndex).B, NXColorIndex)
        Return NXColorIndex
    End Function

    Private Sub PaletteItem_Click(sender As Object, e As EventArgs) Handles BlueToolStripMenuItem.Click, GreenToolStripMenuItem.Click,
            CyanToolStripMenuItem.Click, RedToolStripMenuItem.Click, MagentToolStripMenuItem.Click, YellowToolStripMenuItem.Click,
            WhiteToolStripMenuItem.Click, OliveToolStripMenuItem.Click, PinkToolStripMenuItem.Click, BrownToolStripMenuItem.Click,
            OrangeToolStripMenuItem.Click, PurpleToolStripMenuItem.Click, DarkredToolStripMenuItem.Click, AquamrToolStripMenuItem.Click,
            GrayToolStripMenuItem.Click
        ' The clicked item's position in the strip selects the named colour, so the fifteen colour
        ' items must stay first and keep the order of TheNamedColors. The row then gets the
        ' palette entry's exact RGB, not the named colour's RGB.
        ThisItemIndex = PaletteItemColorIndex(ContextMenuStrip1.Items.IndexOf(CType(sender, ToolStripItem)))
        SetRowFromNXColor(ThisContextMenuStrip1OpenType, ThisItemIndex)
    End Sub

    ''' <summary>
    ''' 标准颜色对话框，其 16 个自定义颜色保存在 TheKnownColor 中（lastColorSet.ini）。
    ''' </summary>
    Private Sub OtherToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OtherToolStripMenuItem.Click
        Dim Row As Integer = ThisContextMenuStrip1OpenType
        Dim TheBoxes() As TextBox = RowTextBoxes()
        Using ThisDialog As New ColorDialog
            Dim TheCustomColors(15) As Integer
            For i As Integer = 0 To 15
                ' ColorDialog custom colours are Win32 COLORREF values, with red in the low byte:
                ' R + 256*G + 65536*B. For example, fractions (1, 0.5, 0) give 255 + 256*128 =
                ' 33023.
                TheCustomColors(i) = CInt(255 * TheKnownColor(i).R) + 256 * CInt(255 * TheKnownColor(i).G) + 65536 * CInt(255 * TheKnownColor(i).B)
            Next
            ThisDialog.CustomColors = TheCustomColors
            ThisDialog.FullOpen = True
            ThisDialog.Color = Color.FromArgb(RowTextBoxValue(TheBoxes(3 * Row).Text), RowTextBoxValue(TheBoxes(3 * Row + 1).Text), RowTextBoxValue(TheBoxes(3 * Row + 2).Text))
            ' Cancel leaves both the row and TheKnownColor unchanged. Exit Sub inside the Using
            ' block still disposes the dialog.
            If ThisDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            TheCustomColors = ThisDialog.CustomColors
            ' All custom colours are copied back, changed or not, and decoded byte by byte into
            ' fractions. For example, 33023 gives R 255/255 = 1, G 128/255 ≈ 0.502 and B 0.
            ' Math.Min guards against an array shorter than sixteen entries.
            For i As Integer = 0 To Math.Min(15, TheCustomColors.Length - 1)
                TheKnownColor(i).R = (TheCustomColors(i) And &HFF) / 255
                TheKnownColor(i).G = ((TheCustomColors(i) >> 8) And &HFF) / 255
                TheKnownColor(i).B = ((TheCustomColors(i) >> 16) And &HFF) / 255
            Next
            Dim NXColorIndex As Integer
            ' The boxes get the dialog's exact RGB, while the label gets the nearest palette
            ' index.
            Get_UGNX_And_System_ColorFromRGB(ThisDialog.Color.R, ThisDialog.Color.G, ThisDialog.Color.B, NXColorIndex)
            SetRowColor(Row, ThisDialog.Color.R, ThisDialog.Color.G, ThisDialog.Color.B, NXColorIndex)
        End Using
    End Sub

    ''' <summary>
    ''' This builds six mask entries, one each for lines, circles, splines, conics, points and
    ''' solids, all with subtype 0. The same mask is used both for taking a colour from an object
    ''' and for recolouring objects.
    ''' </summary>
    Private Function ColorObjectMask() As Selection.MaskTriple()
        Dim MaskArr(5) As Selection.MaskTriple
        Dim TheTypes() As Integer = {UFConstants.UF_line_type, UFConstants.UF_circle_type, UFConstants.UF_spline_type,
                                     UFConstants.UF_conic_type, UFConstants.UF_point_type, UFConstants.UF_solid_type}
        For i As Integer = 0 To 5
            MaskArr(i).Type = TheTypes(i)
            MaskArr(i).Subtype = 0
            MaskArr(i).SolidBodySubtype = 0
        Next
        Return MaskArr
    End Function

    ''' <summary>
    ''' The form is hidden during selection and shown again in Finally, even if selection throws.
    ''' The row takes the selected object's own colour index, with that palette entry's RGB.
    ''' </summary>
    Private Sub FromToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FromToolStripMenuItem.Click
        Dim SelectedObj As TaggedObject = Nothing
        Try
            Me.Visible = False
            If SelectSingleObj("选择对象", "选择一个对象，获取其颜色", False, ColorObjectMask(), SelectedObj) = Selection.Response.ObjectSelected Then
                Dim ThisProps As UF.UFObj.DispProps = Nothing
                gate.ufSess.Obj.AskDisplayProperties(SelectedObj.Tag, ThisProps)
                SetRowFromNXColor(ThisContextMenuStrip1OpenType, ThisProps.color)
            End If
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Sub

    ''' <summary>
    ''' 选择对象，用本行的颜色（最接近的 NX 颜色）给它们着色。
    ''' </summary>
    Private Sub LabelSelectColor_Click(sender As Object, e As EventArgs) Handles LabelSelectText.Click, LabelSelectWcolor.Click,
            LabelSelectNcolor.Click, LabelSelectOpenColor.Click, LabelSelectSinkHoleColor.Click, LabelSelectHoleColor.Click,
            LabelSelectMHoleColor.Click, LabelSelectVentHoleColor.Click, LabelSelectVentLineColor.Click
        ' The row comes from the clicked label's place in RowSelectLabels, whose Nothing gaps keep
        ' it in step with the swatches. The index is taken from the swatch, which follows the
        ' boxes rather than the globals, so recolouring uses the form's current values before
        ' Apply.
        Dim Row As Integer = Array.IndexOf(RowSelectLabels(), sender)
        Dim TheBoxes() As TextBox = RowTextBoxes()
        Dim SelectedArr() As NXObject = Nothing
        Dim NXColorIndex As Integer
        Dim TheColor As Color = RowSwatches()(Row).BackColor
        Get_UGNX_And_System_ColorFromRGB(TheColor.R, TheColor.G, TheColor.B, NXColorIndex)
        Try
            Me.Visible = False
            If SelectNXObjects("选择要着色的对象", ChkHighLight.Checked, ColorObjectMask(), SelectedArr) Then
                ' Every selected object gets the same index. SelectedArr is read only when the
                ' selection reports success.
                For Each ThisObj As NXObject In SelectedArr
                    gate.ufSess.Obj.SetColor(ThisObj.Tag, NXColorIndex)
                Next
            End If
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Sub

    ''' <summary>
    ''' Several caption labels share this one help box; adding a label to the Handles list gives it
    ''' the same text.
    ''' </summary>
    Private Sub ColorHelpLabel_Click(sender As Object, e As EventArgs) Handles Label6.Click, Label11.Click, Label53.Click,
            Label19.Click, Label20.Click, Label23.Click, Label24.Click
        MsgBox("单击色块，可从NX调色板、颜色对话框或已有对象中选取颜色；也可以直接输入R、G、B值(0-255)。" + vbCrLf + vbCrLf +
               "索引是该颜色在NX调色板中的序号。" + vbCrLf + vbCrLf +
               "【选择对象】：选择NX中的对象，并以该行的颜色重新着色。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "颜色设置说明")
    End Sub

    Private Sub ToleranceHelpLabel_Click(sender As Object, e As EventArgs) Handles Label15.Click, Label37.Click
        MsgBox("使用NX建模公差时，距离公差和角度公差取自当前部件；使用自定义公差时取本窗口中的值。" + vbCrLf + vbCrLf +
               "距离、角度公差系数用于曲线优化(合并、简化)时放大公差；偏置公差系数用于曲线偏置。" + vbCrLf + vbCrLf +
               "字库最短线长：读入字库时，短于此长度的线段被忽略。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "公差说明")
    End Sub

    Private Sub TangentHelpLabel_Click(sender As Object, e As EventArgs) Handles Label13.Click, Label1.Click, Label38.Click,
            Label1Auto.Click, Label38Auto.Click, Label26.Click
        MsgBox("两条曲线在连接处的夹角大于相切角度时，视为相切并合并为一条曲线。" + vbCrLf + vbCrLf +
               "打开【较长的相切曲线也合并】后，长度大于直线合并长度的直线、大于圆弧合并长度的圆弧或样条不参与合并；" +
               "字高百分比方式按字符高度计算这两个长度。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "相切曲线合并说明")
    End Sub

    Private Sub DivisionHelpLabel_Click(sender As Object, e As EventArgs) Handles Label31.Click, Label36.Click, Label60.Click
        MsgBox("样条曲线按分段长度、弦高和角度离散成点；圆弧按离散角度和离散长度取点，取两者中较多的点数；" +
               "每段曲线至少离散为【最少分段数】段。" + vbCrLf + vbCrLf +
               "样条曲线使用斜率：输出样条的点时，同时输出该点的切线方向。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "曲线离散说明")
    End Sub
End Class
