' Backs a settings dialog that copies shared program settings into its controls when it loads and
' writes the edited values back when OK is pressed. The load handler hides and disables the main
' form, and the Closed handler restores it, so the main form stays unusable until this dialog
' closes. Apply_Sub reads the controls back, clamps numeric entries into fixed ranges, calls
' GetSideWallData for the side-wall hole layout and then saves that layout to an ini file under
' IniFilePath. The load handler reads from that same path before filling the side-wall controls.
' Cancel only closes, while OK applies, updates the main form and then closes.
Imports System.Management
Imports NXOpen
Imports NXOpen.UF
Imports System.Math
Imports NXOpen.Features
Imports NXOpen.Utilities

Partial Public Class FormSetup_Public
    Inherits System.Windows.Forms.Form
    
    ''' <summary>
    ''' Hides and disables the main form while this dialog is open; FormSetup_Public_Closed undoes
    ''' both, whichever button closes the dialog.
    ''' </summary>
    Private Sub FormSetup_Public_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gate.TheMainForm.Enabled = False
        gate.TheMainForm.Visible = False

        Dim i As Integer
        Dim PatternToDelete As String = ""
        ChkDelete.Checked = DeleteTempFile
        For i = 0 To TempFilePatternToDelete.Length - 1 - 1
            PatternToDelete = PatternToDelete & TempFilePatternToDelete(i) & ControlChars.NewLine
        Next i
        PatternToDelete = PatternToDelete & TempFilePatternToDelete(i)
        TextBoxPattern.Text = PatternToDelete
        TextBoxScreenSize.Text = DisplayScreenSize.ToString
        CheckBox_ShowTextCenTrack.Checked = ShowTextCenPtTrack
        CheckBoxShowMsgBox.Checked = ShowReadFontLibWindow
        ChkAutoSaveSourcefile.Checked = AutoSaveSourceFile
        CheckBoxCreateToolAxis.Checked = gate.DrawToolAxisLine
        CheckBoxSinkTextBooleanAtOnce.Checked = TheSinkSolidTextBooleanID
        CheckBoxRotateView.Checked = AutoFitCurrentView
        CheckBoxAutoFitHilightObj.Checked = AutoFitToHilightObj
        ' Reset to 0 here and set to 1 only in Apply_Sub, so a dialog closed with Cancel leaves it
        ' at 0.
        OffsetCurveTempFlagDialog = 0
        TextBoxLabelCharHeight.Text = DraftLabelCharHeight.ToString
        TextBoxLabelCharWidthScale.Text = DraftLabelCharScale.ToString
        TextBoxArrowSize.Text = DraftLabelArrowSize.ToString
        TextBoxArrowAngle.Text = DraftLabelArrowAngle.ToString
        TextBoxDraftOffset.Text = DraftLabelOffset.ToString

        TextBoxDistScale.Text = DraftLabelCharDistScale.ToString
        TextBoxLdistScale.Text = DraftLabelCharLineDistScale.ToString

        ' Values other than 1 and 2 fall back to the first option, so one of the three buttons is
        ' always selected.
        Select Case DraftLabelRemOutOpt
            Case 1
                Rdb_1.Checked = True
            Case 2
                Rdb_2.Checked = True
            Case Else
                Rdb_0.Checked = True
        End Select
    
        ' Both buttons are driven by one Boolean, and Apply_Sub reads back only Rdb_RotText.
        Rdb_RotText.Checked = DraftLabelTextRot
        Rdb_HorText.Checked = Not DraftLabelTextRot

        ' There is no Case Else here, so a stored value outside 0 to 2 leaves all three buttons
        ' unchecked. The matching Select in Apply_Sub then keeps the old value.
        Select Case DraftLabelArrowLocation
            Case 0
                RdbArrowOnMid.Checked = True
            Case 1
                RdbArrowOnLeft.Checked = True
            Case 2
                RdbArrowOnRight.Checked = True
        End Select
        TextBoxArrowOffset.Text = DraftLabelLocationOffset.ToString

        CheckBoxCurveToAcadXYPlain.Checked = CurveObligeToAcadXYPlain
        CheckBoxBreakSplineForAcad.Checked = BreakSplineForAcad
        CheckBoxGroupOutToAcad.Checked = GroupCurveTo_ZWCAD_AutoCAD
        TextBox_Acad_LineScale.Text = AcadLineTypeScale.ToString
        ' The combo index is zero-based while TheSpline_Type starts at 1, and Apply_Sub adds the 1
        ' back. A type of 3 selects index 2.
        ComboxSplineType.SelectedIndex = TheSpline_Type - 1

        ' Called before the side-wall fields below are copied into controls. SaveIniSideWallData
        ' in Apply_Sub writes to this same path.
        ReadIniSideWallData(IniFilePath & "\iniFile\lastSideWallBackData.ini")

        Select Case SideWallBackLayoutIndex
            Case 1
                RdbLayout1.Checked = True
            Case 2
                RdbLayout2.Checked = True
            Case Else
                RdbLayout0.Checked = True
        End Select

        TextBoxLayoutD0.Text = SideWallBackLayoutDia0.ToString
        TextBoxLayoutD1.Text = SideWallBackLayoutDia1.ToString
        TextBoxLayoutD2.Text = SideWallBackLayoutDia2.ToString

        ' One Boolean drives this pair of buttons, and GetSideWallData reads back only
        ' RdbAngleAlign0.
        RdbAngleAlign0.Checked = SideWallBackLayoutOffsetAngleID
        RdbAngleAlign1.Checked = Not SideWallBackLayoutOffsetAngleID

        CheckBoxShowTempMessage.Checked = ShowTempMessageBoolean
        TextBoxShowTime.Text = ShowTempMessageTime.ToString
        ' Also sets TheCADAppName, the display name of the chosen CAD program. Values other than 0
        ' and 1 leave both buttons unchecked and the name unchanged.
        Select Case ExportToZWCAD_AutoCAD
            Case 0
                Rdb_ZWCad.Checked = True
                TheCADAppName = "中望CAD"
            Case 1
                Rdb_Acad.Checked = True
                TheCADAppName = "AutoCAD"
        End Select
        TextBoxOverlapNum.Text = OverlapCurveNum.ToString

        TextBoxRotAngleDecimalNum.Text = TheRotAngleDecimalNum.ToString
        TextBoxTotalAngleDecimalNum.Text = TheTotalAngleDecimalNum.ToString
        ' The box shows twice the stored value, and Apply_Sub halves it on the way back, so a
        ' stored 5000 shows as 10000.
        TextBoxVectComputLegnth.Text = (2 * TheVectComputLength).ToString
        TextBoxStringCurveRad.Text = TheCurveStringRangeRadius.ToString
        TextBoxPointDriveNum.Text = ToolPathDivPtNum.ToString
        TextBoxSolidBooleanStock.Text = TheSolidFillBoolean3DStock.ToString

        CheckBox_DeleteInputCurve.Checked = DeleteInputOffsetValue
        TextBox_OffsetValue.Text = CurveOffsetValue.ToString
        TextBox_OffsetExtValue.Text = CurveOffsetExtensionValue.ToString
        RadioButton_RectEnd.Checked = RectOffsetCurveEnd_ID
        RadioButton_CircleEnd.Checked = Not RectOffsetCurveEnd_ID

        ChKAddRemStr.Checked = DrawDrftLabelText

        TextBoxHoleNum.Text = SideWallBackLayoutHoleNum.ToString
        TextBoxHoleDia.Text = SideWallBackLayoutHoleDia.ToString
        RdbZeroDefine.Checked = SideWallBackLayoutZeroDefineID
        TextBoxZeroAngleDefine.Text = SideWallBackLayoutZeroAngle.ToString

        ' Uses the same zero-based offset as the spline combo, so a width of 1 selects index 0.
        ComboBox_SplitterWidth.SelectedIndex = TextPartSplitterWidth - 1
        CheckBoxReplaceFirst.Checked = Comput.Update_ReplaceFirst
        ' Setting Checked to the value it already holds raises no CheckedChanged event, so the
        ' handler is called directly to match the form to the loaded value.
        CheckBoxReplaceFirst_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Copies the controls back into the shared settings, raising or capping numeric entries, and
    ''' ends by saving the side-wall layout. It is called from BtnOk_Click.
    ''' </summary>
    Private Sub Apply_Sub()
        '中文,  本程序运行过程中产生的打断文件扩展名删除设置:
        DeleteTempFile = ChkDelete.Checked
        Dim strSplit() As String, ParaString As String
        Dim i As Integer

        ParaString = TextBoxPattern.Text
        ' Each line of the box becomes one pattern. Only one trailing separator is dropped, so a
        ' final newline adds no empty pattern: "a", newline, "b", newline becomes "a|b" and splits
        ' into {"a","b"}. A blank line in the middle still yields an empty entry.
        ParaString = ParaString.Replace(ControlChars.NewLine, "|")
        If ParaString.EndsWith("|") Then
            ParaString = ParaString.Remove(ParaString.LastIndexOf("|"))
        End If

        strSplit = ParaString.Split(Chr(124))
        ' Sized to the split count, and Split on an empty string returns one empty element, so the
        ' array has at least one entry.
        ReDim TempFilePatternToDelete(strSplit.Length - 1)
        For i = 0 To strSplit.Length - 1
            TempFilePatternToDelete(i) = strSplit(i)
        Next

        '中文, 显示圆或圆弧中心坐标的三个平面的相交点追踪指示线:
        ShowTextCenPtTrack = CheckBox_ShowTextCenTrack.Checked
        '中文, 是否显示中间说明的信息窗口:
        ShowReadFontLibWindow = CheckBoxShowMsgBox.Checked
        '中文, 程序处理曲线的源文件是否自动保存:
        AutoSaveSourceFile = ChkAutoSaveSourcefile.Checked
        '中文, 对称判断刀路计算源曲线时,是否生成两长线用于示意工具刀轴的转动角度:
        DrawToolAxisLine = CheckBoxCreateToolAxis.Checked
        '中文, 串联在一起的文字图形之间的布尔加、减操作是否一一即时执行:
        TheSinkSolidTextBooleanID = CheckBoxSinkTextBooleanAtOnce.Checked
        '中文, 在根据条件自动设置XY视角时,是否自动显示整个屏幕
        AutoFitCurrentView = CheckBoxRotateView.Checked
        '中文, 用户选择待处理模型面时，是否自动放大模型面
        AutoFitToHilightObj = CheckBoxAutoFitHilightObj.Checked

        DrawDrftLabelText = ChKAddRemStr.Checked
        ' Mirrors the choice into the main form's checkbox of the same name so both stay in step.
        gate.TheMainForm.ChKAddRemStr.Checked = DrawDrftLabelText
        '中文, 刀路计算过程中, 自主生成的三种预置曲线的类型
        TheSpline_Type = ComboxSplineType.SelectedIndex + 1

        '中文,将某些曲线导出到 AutoCAD 时,将它们先转化到 XY 基准平面上
        CurveObligeToAcadXYPlain = CheckBoxCurveToAcadXYPlain.Checked
        '中文,将某些曲线导出到 AutoCAD 时,是否打散成由直线、圆弧段组成的组合曲线
        BreakSplineForAcad = CheckBoxBreakSplineForAcad.Checked

        '中文, 导出到AutoCAD 中后曲线的线型显示比例:
        AcadLineTypeScale = Val(TextBox_Acad_LineScale.Text)
        GroupCurveTo_ZWCAD_AutoCAD = CheckBoxGroupOutToAcad.Checked

        '中文, 设置生成文字型曲线时,字符的默认大小
        DraftLabelCharHeight = Val(TextBoxLabelCharHeight.Text)
        If DraftLabelCharHeight < 1 Then DraftLabelCharHeight = 1
        DraftLabelCharScale = Val(TextBoxLabelCharWidthScale.Text)
        If DraftLabelCharScale < 0.1 Then DraftLabelCharScale = 0.1
        DraftLabelArrowSize = Val(TextBoxArrowSize.Text)
        If DraftLabelArrowSize < 1 Then DraftLabelArrowSize = 1
        DraftLabelArrowAngle = Val(TextBoxArrowAngle.Text)
        If DraftLabelArrowAngle < 3 Then DraftLabelArrowAngle = 3
        DraftLabelOffset = Val(TextBoxDraftOffset.Text)

        '多行文本文字旋转、水平选项
        DraftLabelTextRot = Rdb_RotText.Checked

        '中文, 是否在生成文字型曲线时，显示一些识别到的字体文件的信息
        ShowTempMessageBoolean = CheckBoxShowTempMessage.Checked
        ' Clamped into 0.1 to 5 inclusive, so an entry of 8 is stored as 5.
        ShowTempMessageTime = Val(TextBoxShowTime.Text)
        If ShowTempMessageTime < 0.1 Then
            ShowTempMessageTime = 0.1
        End If
        If ShowTempMessageTime > 5 Then
            ShowTempMessageTime = 5
        End If

        '中文, 设置获取中望CAD、AutoCAD的配置信息的路径
        Select Case True
            Case Rdb_ZWCad.Checked
                ExportToZWCAD_AutoCAD = 0
                TheCADAppName = "中望CAD"
            Case Rdb_Acad.Checked
                ExportToZWCAD_AutoCAD = 1
                TheCADAppName = "AutoCAD"
        End Select
        '中文, 重复偏置的次数限定，可以防止出现意外( 有时出现的意外现象是无法停止的,比如
        'UG的偏置函数就是如此 ), 但是偏置数量也与字符的笔画数、间距、圆孔大小、半径有关
        OverlapCurveNum = Val(TextBoxOverlapNum.Text)

        '中文, 角度数值小数点后数字个数,例如输入11,表示73.1234567890°
        TheTotalAngleDecimalNum = Val(TextBoxTotalAngleDecimalNum.Text)
        ' Both decimal counts are held within 0 to 15 inclusive.
        If TheTotalAngleDecimalNum < 0 Then TheTotalAngleDecimalNum = 0
        If TheTotalAngleDecimalNum > 15 Then TheTotalAngleDecimalNum = 15
        '中文, 如果大于0,则要求推算出与输入文字中心距离的实际长度一样长的虚曲线,输入长度为10000，表示画20000长的虚曲线
        TheVectComputLength = 0.5 * Val(TextBoxVectComputLegnth.Text)
        If TheVectComputLength < 0.0001 Then TheVectComputLength = 0.0001
        '中文, 沿圆心路径或任意曲线方向标注文字时，字符距离方向的曲线范围,默认值:
        TheCurveStringRangeRadius = Val(TextBoxStringCurveRad.Text)
        ' Entries below 10 are raised to 10.
        If TheCurveStringRangeRadius < 10 Then TheCurveStringRangeRadius = 10

        '中文, 整圆圆周按照此数量的点刀路驱动加工
        ToolPathDivPtNum = Val(TextBoxPointDriveNum.Text)
        ' Entries below 50 are raised to 50, and a stock below 0.2 is raised to 0.2 just after.
        If ToolPathDivPtNum < 50 Then ToolPathDivPtNum = 50
        '中文, 排料加工程序中，将板料代入有些布尔运算时，将板料长宽扩大的幅度
        TheSolidFillBoolean3DStock = Val(TextBoxSolidBooleanStock.Text)
        If TheSolidFillBoolean3DStock < 0.2 Then TheSolidFillBoolean3DStock = 0.2
        '中文, 小数点后的小数个数:
        TheRotAngleDecimalNum = Val(TextBoxRotAngleDecimalNum.Text)
        If TheRotAngleDecimalNum < 0 Then TheRotAngleDecimalNum = 0
        If TheRotAngleDecimalNum > 15 Then TheRotAngleDecimalNum = 15

        DeleteInputOffsetValue = CheckBox_DeleteInputCurve.Checked
        ' Offset values and the screen size are stored as typed with no bounds, so negative
        ' entries pass through.
        CurveOffsetValue = Val(TextBox_OffsetValue.Text)
        CurveOffsetExtensionValue = Val(TextBox_OffsetExtValue.Text)
        RectOffsetCurveEnd_ID = RadioButton_RectEnd.Checked
        '中文, 真正的屏幕大小:
        DisplayScreenSize = Val(TextBoxScreenSize.Text)
        OffsetCurveTempFlagDialog = 1

        '中文, 字符与字符之间的距离偏置比例, 文字型草图文件保存是否省略打段封闭部分参数
        DraftLabelCharDistScale = Val(TextBoxDistScale.Text)
        DraftLabelCharLineDistScale = Val(TextBoxLdistScale.Text)

        ' Mirrors the load mapping, with Case Else making 0 the result when neither 1 nor 2 is
        ' checked.
        Select Case True
            Case Rdb_1.Checked
                DraftLabelRemOutOpt = 1
            Case Rdb_2.Checked
                DraftLabelRemOutOpt = 2
            Case Else
                DraftLabelRemOutOpt = 0
        End Select

        '中文, 设置文字排列箭头是放在中间位置还是将起始字符放在起刀点位置
        Select Case True
            Case RdbArrowOnLeft.Checked
                DraftLabelArrowLocation = 1
            Case RdbArrowOnRight.Checked
                DraftLabelArrowLocation = 2
            Case RdbArrowOnMid.Checked
                DraftLabelArrowLocation = 0
        End Select
        DraftLabelLocationOffset = Val(TextBoxArrowOffset.Text)

        '中文, 创建单一样条曲线还是多个段繁曲线:
        Update_ReplaceFirst = CheckBoxReplaceFirst.Checked

        '中文, 计算数量的最新颜色值
        ufSess.Disp.AskClosestColor(0, FillColorRgb, 1, TheFillColor)
        SetDraftDate(0, TheFillColor)

        '中文, 侧壁刀路设置参数:
        GetSideWallData()
        TextPartSplitterWidth = ComboBox_SplitterWidth.SelectedIndex + 1
        SaveIniSideWallData(IniFilePath & "\iniFile\lastSideWallBackData.ini")
    End Sub
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        ' Apply runs before the main form is updated, so the splitter width and toolbar image
        ' follow the new settings. Close then fires FormSetup_Public_Closed, which shows the main
        ' form again.
        Apply_Sub()
        gate.TheMainForm.SetTextPartSplitterWidth(gate.TextPartSplitterWidth)
        gate.TheMainForm.FormMainSize()
        '中文, 是否创建单一以Spline构成的曲线，用于判断刀路计算别的曲线
        gate.TheMainForm.SetUpdateToolBarImage(CheckBoxReplaceFirst.Checked)
        Me.Close()
    End Sub

    Private Sub GetSideWallData()

        ' Starts at 0 and tests layout 2 last, so 2 wins if both other buttons read as checked.
        SideWallBackLayoutIndex = 0
        If RdbLayout1.Checked Then
            SideWallBackLayoutIndex = 1
        End If
        If RdbLayout2.Checked Then
            SideWallBackLayoutIndex = 2
        End If
        SideWallBackLayoutDia0 = Val(TextBoxLayoutD0.Text)
        SideWallBackLayoutDia1 = Val(TextBoxLayoutD1.Text)
        SideWallBackLayoutDia2 = Val(TextBoxLayoutD2.Text)
        SideWallBackLayoutOffsetAngleID = RdbAngleAlign0.Checked

        ' Val turns text that is not a number into 0. CInt rounds halves to even, so "2.5"
        ' becomes 2. The hole count is never below
        ' 2.
        SideWallBackLayoutHoleNum = CInt(Val(TextBoxHoleNum.Text))
        If SideWallBackLayoutHoleNum < 2 Then
            SideWallBackLayoutHoleNum = 2
        End If
        SideWallBackLayoutHoleDia = Val(TextBoxHoleDia.Text)
        SideWallBackLayoutZeroDefineID = RdbZeroDefine.Checked
        SideWallBackLayoutZeroAngle = Val(TextBoxZeroAngleDefine.Text)
    End Sub
    ''' <summary>
    ''' Closes without calling Apply_Sub, so no setting changes and the ini file is not written.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("适当增大简化公差，可以使字符中的曲线数量明显减少。因此，专门设置这个公差，用于简化样条曲线", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub
    ''' <summary>
    ''' Runs whichever button closed the dialog, restoring the main form that was hidden at load.
    ''' </summary>
    Private Sub FormSetup_Public_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        gate.TheMainForm.Visible = True
        gate.TheMainForm.Enabled = True
    End Sub

    ''' <summary>
    ''' These three handlers enable one more diameter box per layout level: layout 0 uses D0, layout
    ''' 1 uses D0 and D1, and layout 2 uses all three. Each acts only when its button becomes
    ''' checked, because the button losing its check raises the event too.
    ''' </summary>
    Private Sub RdbLayout0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLayout0.CheckedChanged
        If RdbLayout0.Checked Then
            TextBoxLayoutD0.Enabled = True
            TextBoxLayoutD1.Enabled = False
            TextBoxLayoutD2.Enabled = False
        End If
    End Sub

    Private Sub RdbLayout1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLayout1.CheckedChanged
        If RdbLayout1.Checked Then
            TextBoxLayoutD0.Enabled = True
            TextBoxLayoutD1.Enabled = True
            TextBoxLayoutD2.Enabled = False
        End If
    End Sub

    Private Sub RdbLayout2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLayout2.CheckedChanged
        If RdbLayout2.Checked Then
            TextBoxLayoutD0.Enabled = True
            TextBoxLayoutD1.Enabled = True
            TextBoxLayoutD2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Deletes every object found under ThisName. The cursor is reset to 0 after each deletion, so
    ''' the next search starts from the beginning rather than from a deleted tag. The loop ends when
    ''' the search returns 0, and any exception ends it silently, leaving the remaining objects in
    ''' place.
    ''' </summary>
    Private Sub DeleteLastSideWallCurve(ByVal ThisName As String)
        Dim theTag As Tag = 0
        Try
            While True
                gate.ufSess.Obj.CycleByName(ThisName, theTag)
                If theTag = 0 Then
                    Exit While
                End If
                gate.ufSess.Obj.DeleteObject(theTag)
                theTag = 0
            End While
        Catch ex As Exception

        End Try
    End Sub

End Class
