Option Compare Text
Option Strict Off
Imports System
Imports System.Drawing.Printing
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.BlockStyler

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private Sub OpenPrevFileSub()
        If ShowExitTip = True Then
            Dim Result = MsgBox("当前源文件内容，或字体、颜色等属性已经更改，是否保存？", vbOKCancel Or vbAbortRetryIgnore Or vbInformation Or vbMsgBoxSetForeground, "请先保存源文件")

            If (Result = MsgBoxResult.Yes) Then
                SaveSourceFile()
            End If

            If (Result = MsgBoxResult.Cancel) Then
                Exit Sub
            End If
        End If
        TxtOriPath = SourceFilePathName

        ModelBlock = 0
        ReadSourceFile(SourceFilePathName)

        TheMainSourcePath = SourceFilePathName

        Call SetShowPartMothed()
        If ModelBlock = 1 Then
            CombinCharToolStripMenuItem.Checked = True
            CombinCharToolStripMenuItem_Click(Nothing, Nothing)
            TransToolStripMenuItem_Click(Nothing, Nothing)
            ChkPartOneBoundary.Checked = False
            ChkPartOneBoundary_CheckedChanged(Nothing, Nothing)
            Chk_HZK.Checked = False
            CheckBoxMirrorText.Checked = False
            Chk_LocalHZK_1.Checked = False
            Chk_LocalHZK_2.Checked = False
            Chk_LocalHZK_3.Checked = False
            Chk_LocalHZK_4.Checked = False
            Chk_LocalHZK_5.Checked = False
            Chk_LocalHZK_6.Checked = False
            Chk_LocalHZK_7.Checked = False
            Chk_LocalHZK_8.Checked = False
            Chk_LocalHZK_9.Checked = False
            Chk_LocalHZK_10.Checked = False
            Chk_HZK_CheckedChanged(Nothing, Nothing)
        Else
            ArcTextToolStripMenuItem_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        If ShowExitTip = True Then
            Dim Result = MsgBox("当前源文件内容，或字体、颜色等属性已经更改，是否保存？", vbOKCancel Or vbAbortRetryIgnore Or vbInformation Or vbMsgBoxSetForeground, "请先保存源文件")

            If (Result = MsgBoxResult.Yes) Then
                SaveSourceFile()
            End If

            If (Result = MsgBoxResult.Cancel) Then
                Exit Sub
            End If
        End If
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.DefaultExt = ".rtf"
        OpenFileDialog1.Filter = "源文件(*.rtf)|*.rtf|所有文件(*.*)|*.*"
        OpenFileDialog1.Title = "打开源文件对话框"


        Try
            OpenFileDialog1.InitialDirectory = SourceFileOnlyPath
            OpenFileDialog1.FileName = SourceFileName
        Catch ex As System.IO.FileNotFoundException
            SourceFileName = ArcText_Temp_Dir & "\" & "myRtf.rtf"
            OpenFileDialog1.InitialDirectory = ArcText_Temp_Dir
            OpenFileDialog1.FileName = SourceFileName
        Catch exx As Exception
            MsgBox(exx.Message)
        End Try

        Try

            Me.Enabled = False
            Me.Visible = False
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                SourceFilePathName = OpenFileDialog1.FileName
                SourceFileName = System.IO.Path.GetFileName(SourceFilePathName)

                TxtOriPath = System.IO.Path.GetDirectoryName(SourceFilePathName)

                SourceFileOnlyPath = TxtOriPath
                ReadSourceFile(SourceFilePathName)

                TheMainSourcePath = SourceFilePathName

            End If

            Call UnHighLightLastCurve()

            ugCurveNum = -1
        Catch errAA As Exception
        Finally
            Call SetShowPartMothed()

            Me.Enabled = True
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        TheCurrentRichBox.Cut()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        TheCurrentRichBox.Copy()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        TheCurrentRichBox.Paste()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim BoxIndex As Integer = CurrentBox
        SaveSourceFile()
        If BoxIndex = 1 Then
            RtBox1_GotFocus(sender, e)
        End If
        If BoxIndex = 2 Then
            RtBox2_GotFocus(sender, e)
        End If
        If BoxIndex = 3 Then
            RtBox3_GotFocus(sender, e)
        End If
        If BoxIndex = 4 Then
            RtBox4_GotFocus(sender, e)
        End If
        If BoxIndex = 5 Then
            RtBox5_GotFocus(sender, e)
        End If
        If BoxIndex = 6 Then
            RtBox6_GotFocus(sender, e)
        End If
        If BoxIndex = 7 Then
            RtBox7_GotFocus(sender, e)
        End If
        If BoxIndex = 8 Then
            RtBox8_GotFocus(sender, e)
        End If
        If BoxIndex = 9 Then
            RtBox9_GotFocus(sender, e)
        End If
        If BoxIndex = 10 Then
            RtBox10_GotFocus(sender, e)
        End If
    End Sub

    Private Sub MakeLibToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeLibToolStripMenuItem.Click
        TheMakeForm = New MakeFontForm()
        NXOpenUI.FormUtilities.ReparentForm(TheMakeForm)
        Me.Enabled = False
        Me.Visible = False
        TheMakeForm.Show()
    End Sub

    Private Sub GetValueFromTxt()
        CharFacHor(0) = GetValueFromExpression(TextBoxW1.Text, 1.0#)
        If CharFacHor(0) <= 0 Then
            CharFacHor(0) = 1.0#
        End If
        CharFacHor(1) = GetValueFromExpression(TextBoxW2.Text, 1.0#)
        If CharFacHor(1) <= 0 Then
            CharFacHor(1) = 1.0#
        End If

        TheTextFormatParam(CurrentBox - 1).FillAllWidth = RdbFill.Checked
        WidthToFill = TheTextFormatParam(CurrentBox - 1).WidthToFill
        FacToFill = GetComnTxt(TextBoxFillFac)

        CharHeight(0) = GetValueFromExpression(TextBoxH1.Text, 10.0#)
        CharHeight(1) = GetValueFromExpression(TextBoxH2.Text, 10.0#)

        CharDist(0) = GetValueFromExpression(TextBoxD1.Text, 1.0)
        CharDist(1) = GetValueFromExpression(TextBoxD2.Text, 1.0)
        LineDist = GetValueFromExpression(TextBoxLD.Text, 2.0)

        If (TheTextFormatParam(CurrentBox - 1).LockCharHight And TheTextFormatParam(CurrentBox - 1).SingleOffsetID = False) Then
            If TheTextFormatParam(CurrentBox - 1).OutLineOffset_ID1 Then
                CharHeight(0) = CharHeight(0) - TheTextFormatParam(CurrentBox - 1).OutLineOffset_Value1
                CharDist(0) = CharDist(0) + TheTextFormatParam(CurrentBox - 1).OutLineOffset_Value1
                LineDist = LineDist + TheTextFormatParam(CurrentBox - 1).OutLineOffset_Value1
            End If
            If TheTextFormatParam(CurrentBox - 1).OutLineOffset_ID2 Then
                CharHeight(1) = CharHeight(1) - TheTextFormatParam(CurrentBox - 1).OutLineOffset_Value2
                CharDist(1) = CharDist(1) + TheTextFormatParam(CurrentBox - 1).OutLineOffset_Value2
            End If
        End If

        SpaceCharWidth = GetValueFromExpression(TextBoxSPACE.Text, 6.0)

        SlantLine_OutToLine = Chk_SlantLine.Checked
        HorLine_OutToLine = Chk_HorLine.Checked

        If LabelSpace.Text = "默认空格" Then
            IfSpace = False
        Else
            IfSpace = True

        End If

        RotateRadius = GetValueFromExpression(TextBoxRadius.Text, 235)

        If LabelRadLocation.Text = "底径" Then
            TheTextFormatParam(CurrentBox - 1).DelatRadLocation = -1
        End If
        If LabelRadLocation.Text = "中径" Then
            TheTextFormatParam(CurrentBox - 1).DelatRadLocation = 0
        End If
        If LabelRadLocation.Text = "顶径" Then
            TheTextFormatParam(CurrentBox - 1).DelatRadLocation = 1
        End If

        If LabelThisRadLocation.Text = "底径" Then
            TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation = -1
        End If
        If LabelThisRadLocation.Text = "中径" Then
            TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation = 0
        End If
        If LabelThisRadLocation.Text = "顶径" Then
            TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation = 1
        End If

        If CurrentBox = 2 Then
            If TheTextFormatParam(1).UseRelativeRadius = True Then
                GetRefPartRadiusAndHeight2(2, RefPartRadius, RefPartHeight)
                RotateRadius = RefPartRadius + TheTextFormatParam(1).DelatRadius

                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                    RotateRadius = RotateRadius - 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                    RotateRadius = RotateRadius + 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                    RotateRadius = RotateRadius + 0.5 * PartHigth2
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                    RotateRadius = RotateRadius - 0.5 * PartHigth2
                End If
                Radius_2 = RotateRadius
                TextBoxRadius.Text = RotateRadius.ToString
            End If
        End If

        If CurrentBox = 3 Then
            If TheTextFormatParam(2).UseRelativeRadius Then
                GetRefPartRadiusAndHeight2(3, RefPartRadius, RefPartHeight)
                RotateRadius = RefPartRadius + TheTextFormatParam(2).DelatRadius

                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                    RotateRadius = RotateRadius - 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                    RotateRadius = RotateRadius + 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                    RotateRadius = RotateRadius + 0.5 * PartHigth3
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                    RotateRadius = RotateRadius - 0.5 * PartHigth3
                End If
                Radius_3 = RotateRadius
                TextBoxRadius.Text = RotateRadius.ToString
            End If
        End If

        If CurrentBox = 4 Then
            If TheTextFormatParam(3).UseRelativeRadius Then
                GetRefPartRadiusAndHeight2(4, RefPartRadius, RefPartHeight)
                RotateRadius = RefPartRadius + TheTextFormatParam(3).DelatRadius

                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                    RotateRadius = RotateRadius - 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                    RotateRadius = RotateRadius + 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                    RotateRadius = RotateRadius + 0.5 * PartHigth4
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                    RotateRadius = RotateRadius - 0.5 * PartHigth4
                End If
                Radius_4 = RotateRadius
                TextBoxRadius.Text = RotateRadius.ToString
            End If
        End If

        If CurrentBox = 5 Then
            If TheTextFormatParam(4).UseRelativeRadius Then
                GetRefPartRadiusAndHeight2(5, RefPartRadius, RefPartHeight)
                RotateRadius = RefPartRadius + TheTextFormatParam(4).DelatRadius

                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                    RotateRadius = RotateRadius - 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                    RotateRadius = RotateRadius + 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                    RotateRadius = RotateRadius + 0.5 * PartHigth5
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                    RotateRadius = RotateRadius - 0.5 * PartHigth5
                End If
                Radius_5 = RotateRadius
                TextBoxRadius.Text = RotateRadius.ToString
            End If
        End If

        If CurrentBox = 6 Then
            If TheTextFormatParam(5).UseRelativeRadius Then
                GetRefPartRadiusAndHeight2(6, RefPartRadius, RefPartHeight)
                RotateRadius = RefPartRadius + TheTextFormatParam(5).DelatRadius

                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                    RotateRadius = RotateRadius - 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                    RotateRadius = RotateRadius + 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                    RotateRadius = RotateRadius + 0.5 * PartHigth6
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                    RotateRadius = RotateRadius - 0.5 * PartHigth6
                End If
                Radius_6 = RotateRadius
                TextBoxRadius.Text = RotateRadius.ToString
            End If
        End If

        If CurrentBox = 7 Then
            If TheTextFormatParam(6).UseRelativeRadius Then
                GetRefPartRadiusAndHeight2(7, RefPartRadius, RefPartHeight)
                RotateRadius = RefPartRadius + TheTextFormatParam(6).DelatRadius

                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                    RotateRadius = RotateRadius - 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                    RotateRadius = RotateRadius + 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                    RotateRadius = RotateRadius + 0.5 * PartHigth7
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                    RotateRadius = RotateRadius - 0.5 * PartHigth7
                End If
                Radius_7 = RotateRadius
                TextBoxRadius.Text = RotateRadius.ToString
            End If
        End If

        If CurrentBox = 8 Then
            If TheTextFormatParam(7).UseRelativeRadius Then
                GetRefPartRadiusAndHeight2(8, RefPartRadius, RefPartHeight)
                RotateRadius = RefPartRadius + TheTextFormatParam(7).DelatRadius

                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                    RotateRadius = RotateRadius - 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                    RotateRadius = RotateRadius + 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                    RotateRadius = RotateRadius + 0.5 * PartHigth8
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                    RotateRadius = RotateRadius - 0.5 * PartHigth8
                End If
                Radius_8 = RotateRadius
                TextBoxRadius.Text = RotateRadius.ToString
            End If
        End If

        If CurrentBox = 9 Then
            If TheTextFormatParam(8).UseRelativeRadius Then
                GetRefPartRadiusAndHeight2(9, RefPartRadius, RefPartHeight)
                RotateRadius = RefPartRadius + TheTextFormatParam(8).DelatRadius

                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                    RotateRadius = RotateRadius - 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                    RotateRadius = RotateRadius + 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                    RotateRadius = RotateRadius + 0.5 * PartHigth9
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                    RotateRadius = RotateRadius - 0.5 * PartHigth9
                End If
                Radius_9 = RotateRadius
                TextBoxRadius.Text = RotateRadius.ToString
            End If
        End If

        If CurrentBox = 10 Then
            If TheTextFormatParam(9).UseRelativeRadius Then
                GetRefPartRadiusAndHeight2(10, RefPartRadius, RefPartHeight)
                RotateRadius = RefPartRadius + TheTextFormatParam(9).DelatRadius

                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                    RotateRadius = RotateRadius - 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                    RotateRadius = RotateRadius + 0.5 * RefPartHeight
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                    RotateRadius = RotateRadius + 0.5 * PartHigth10
                End If
                If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                    RotateRadius = RotateRadius - 0.5 * PartHigth10
                End If
                Radius_10 = RotateRadius
                TextBoxRadius.Text = RotateRadius.ToString
            End If
        End If

        If RotateRadius < 0.1 And RotateRadius > -0.1 Then
            RotateRadius = 0.1 * Math.Sign(RotateRadius)
        End If

        Dim numb As Double = Val(TextBoxTitleAngle1.Text)
        If numb > -5 And numb < 5 Then
            AllLine_OutToSpline1 = False
        Else
            AllLine_OutToSpline1 = True
        End If

        RotateAngle(0) = numb * Math.PI / 180

        If RotateAngle(0) < -1.48352986419518 Then
            RotateAngle(0) = -1.48352986419518
            TextBoxTitleAngle1.Text = "-85"
        ElseIf RotateAngle(0) > 1.48352986419518 Then
            RotateAngle(0) = 1.48352986419518
            TextBoxTitleAngle1.Text = "85"
        End If

        numb = Val(TextBoxTitleAngle2.Text)

        RotateAngle(1) = numb * Math.PI / 180

        If RotateAngle(1) < -1.48352986419518 Then
            RotateAngle(1) = -1.48352986419518
            TextBoxTitleAngle2.Text = "-85"
        ElseIf RotateAngle(1) > 1.48352986419518 Then
            RotateAngle(1) = 1.48352986419518
            TextBoxTitleAngle2.Text = "85"
        End If

        Dim NormalAngle As Double = 89.99#

        NormalAngle = Val(TextBoxNormalAngle.Text)
        If NormalAngle > 89.5 Then
            NormalAngle = 89.5
            TextBoxNormalAngle.Text = "89.5deg"
        ElseIf NormalAngle < -89.5 Then
            NormalAngle = -89.5
            TextBoxNormalAngle.Text = "-89.5deg"
        End If
        NormalAngleFac = Math.Cos(NormalAngle * Math.PI / 180)

        TheTextFormatParam(CurrentBox - 1).UseAutoNormalAngle = CheckBoxAutoNormalAngle.Checked
        TheTextFormatParam(CurrentBox - 1).UseAutoLineNormalAngle = CheckBoxAutoNormalAngle_Line.Checked
        TheTextFormatParam(CurrentBox - 1).UseAutoAccurateNormalAngle = CheckBoxAutoAngleAccurate.Checked


        Try
            BlockOffsetDst = GetValueFromExpression(TextBox_BlockDefault.Text, 0.0)

        Catch ex As Exception
        End Try
        If TheTextFormatParam(CurrentBox - 1).CharHeightAdd1 > 0.5 * CharHeight(0) Then
            TheTextFormatParam(CurrentBox - 1).CharHeightAdd1 = 0.5 * CharHeight(0)
        End If
        If TheTextFormatParam(CurrentBox - 1).CharHeightAdd1 < -0.5 * CharHeight(0) Then
            TheTextFormatParam(CurrentBox - 1).CharHeightAdd1 = -0.5 * CharHeight(0)
        End If

        If TheTextFormatParam(CurrentBox - 1).CharHeightAdd2 > 0.5 * CharHeight(1) Then
            TheTextFormatParam(CurrentBox - 1).CharHeightAdd2 = 0.5 * CharHeight(1)
        End If
        If TheTextFormatParam(CurrentBox - 1).CharHeightAdd2 < -0.5 * CharHeight(1) Then
            TheTextFormatParam(CurrentBox - 1).CharHeightAdd2 = -0.5 * CharHeight(1)
        End If


        If DrawTextToIni = True Then
            If StartWidthIniText = True Then
                CharFacHor(0) = 1.0#
                CharFacHor(1) = 1.0#

                TheTextFormatParam(CurrentBox - 1).CharHeightAdd1 = 0.0
                TheTextFormatParam(CurrentBox - 1).CharHeightAdd2 = 0.0
            End If
        End If

        Dim kk As Double


        kk = (TheTextFormatParam(CurrentBox - 1).CharHeightAdd1 + CharHeight(0)) / CharHeight(0)

        CharHeight(0) = CharHeight(0) + TheTextFormatParam(CurrentBox - 1).CharHeightAdd1
        CharFacHor(0) = CharFacHor(0) / kk

        kk = (TheTextFormatParam(CurrentBox - 1).CharHeightAdd2 + CharHeight(1)) / CharHeight(1)
        CharHeight(1) = CharHeight(1) + TheTextFormatParam(CurrentBox - 1).CharHeightAdd2
        CharFacHor(1) = CharFacHor(1) / kk

        CharHeightOri(0) = CharHeight(0)
        CharHeightOri(1) = CharHeight(1)

        CharFacHorOri(0) = CharFacHor(0)
        CharFacHorOri(1) = CharFacHor(1)


        LineDist = LineDist
        FontAlignHorDefValue = GetValueFromExpression(TextBoxVerDistChar2ToChar1.Text, 0.0)

        If DefaultModel = 4 Then
            PartDistance = 0.0
        Else
            PartDistance = Val(TextBoxLD.Text)
        End If

        EqualWidth1 = ChkEq1.Checked
        EqualWidth2 = ChkEq2.Checked


        If TheTextFormatParam(CurrentBox - 1).CharDistType = 1 Then

            CharDist(0) = 2 * RotateRadius * Math.Asin(0.5 * CharDist(0) / RotateRadius)
            CharDist(1) = 2 * RotateRadius * Math.Asin(0.5 * CharDist(1) / RotateRadius)
        End If



    End Sub

End Class
