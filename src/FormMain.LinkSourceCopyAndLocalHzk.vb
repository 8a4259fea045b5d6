' Saves the form's rich text boxes as link source files next to the displayed NX part, starts a
' linked-text copy through the NX drawing routine, builds local arc frames for text, and looks up
' a reference part's radius and height. The copy entry points set gate flags before handing off to
' BtnNX_Click or TakeOutOfBtnNX_Click and reset them in Finally, so the drawing code sees copy
' mode only while it runs. SaveLinkSourceFile builds its file names from gate.TheStartTimeStr and
' leaves the .rtf path in gate.TheMainSourcePath. Option Compare Text makes the = and <> string
' tests below case-insensitive.
Option Compare Text

Imports System.IO
Imports NXOpen
Imports NXOpen.Annotations
Imports NXOpen.BlockStyler
Imports NXOpen.Features
Imports NXOpen.Motion
Imports NXOpen.UF
Imports NXOpen.UF.UFConstants
Imports NXOpen.Utilities
Imports System.Text
Imports System.Security.Cryptography
Imports System.Timers
Imports NXOpen.GeometricAnalysis
Imports NXOpen.Positioning

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Files are written only when the drawing is finished or automatic saving is set, but the
    ''' paths are computed and focus is restored on every call. TheBox is read first so the box that
    ''' was current before the save gets focus back at the end.
    ''' </summary>
    Private Sub SaveLinkSourceFile(ThisDrawingFinished As Boolean)
        Dim TheFilePath, TheFilePath_TXT As String
        TheFilePath = ""
        TheFilePath_TXT = ""
        Dim TheBox As Integer = Comput.CurrentBox
        Dim sender As System.Object = Nothing
        Dim e As System.EventArgs = Nothing

        Try
            '保存源文件路径
            TheFilePath = gate.TheSess.Parts.Display.FullPath
            '获取目录路径
            TheFilePath = Path.GetDirectoryName(TheFilePath) & "\" & "源文件"
            If Not Directory.Exists(TheFilePath) Then '目录是否已存在
                Directory.CreateDirectory(TheFilePath) '创建目录
            End If


            If gate.TheLinkSourceFileName = "" Then
                gate.TheLinkSourceFileName = gate.TheStartTimeStr
            End If


            If gate.TheStartTimeStr = "" Then
                gate.TheLinkSourceFileName = ""
            Else
                ' The GROUP prefix is stripped from the shared gate string itself, so the change
                ' persists after this call. String.Replace matches case-sensitively even under
                ' Option Compare Text.
                gate.TheStartTimeStr = gate.TheStartTimeStr.Replace("GROUP", "")
                '保存的文件名称是GROUP 对应的时间，时间格式为yyyyMMddHHmmss 总长度为14字符

                If gate.TheStartTimeStr.Length < 14 Then
                    gate.TheLinkSourceFileName = gate.TheStartTimeStr
                Else
                    gate.TheLinkSourceFileName = gate.TheStartTimeStr.Substring(0, 14)
                End If

            End If

            TheFilePath_TXT = TheFilePath & "\" & gate.TheLinkSourceFileName & ".txt"
            ' From here on, TheLinkSourceFileName holds the full .rtf path rather than a bare
            ' name.
            gate.TheLinkSourceFileName = TheFilePath & "\" & gate.TheLinkSourceFileName & ".rtf"

            Dim TxtMsg As String = ""

            If ThisDrawingFinished Or Comput.AutoSaveSourceFile Then
                '默认情况下不保存源文件，设置中含有相应选择的情况下才自动保存
                '对线盒目录保存一个文件
                If NowRTBox_Text_01 <> "" Then
                    SaveRtf(RtBox1, gate.TheLinkSourceFileName)
                End If

                If NowRTBox_Text_02 <> "" Then
                    ' Boxes 2 to 10 append their digit after the extension, so "name.rtf" becomes
                    ' "name.rtf2" up to "name.rtf10", while box 1 keeps "name.rtf".
                    SaveRtf(RtBox2, gate.TheLinkSourceFileName & "2")
                End If

                If NowRTBox_Text_03 <> "" Then
                    SaveRtf(RtBox3, gate.TheLinkSourceFileName & "3")
                End If

                If NowRTBox_Text_04 <> "" Then
                    SaveRtf(RtBox4, gate.TheLinkSourceFileName & "4")
                End If

                If NowRTBox_Text_05 <> "" Then
                    SaveRtf(RtBox5, gate.TheLinkSourceFileName & "5")
                End If

                If NowRTBox_Text_06 <> "" Then
                    SaveRtf(RtBox6, gate.TheLinkSourceFileName & "6")
                End If

                If NowRTBox_Text_07 <> "" Then
                    SaveRtf(RtBox7, gate.TheLinkSourceFileName & "7")
                End If

                If NowRTBox_Text_08 <> "" Then
                    SaveRtf(RtBox8, gate.TheLinkSourceFileName & "8")
                End If

                If NowRTBox_Text_09 <> "" Then
                    SaveRtf(RtBox9, gate.TheLinkSourceFileName & "9")
                End If

                If NowRTBox_Text_10 <> "" Then
                    SaveRtf(RtBox10, gate.TheLinkSourceFileName & "10")
                End If


                ' The summary is the main file path, a separator line, then the PrepareToSave
                ' text, and it is also shown in TextBoxDetail.
                TxtMsg = "*主文件：" & Comput.TxtOriPath & vbCrLf & "-------------------------" & vbCrLf & PrepareToSave()
                TextBoxDetail.Text = TxtMsg

                ' Passing False overwrites any earlier .txt of the same name, and Encoding.Unicode
                ' writes UTF-16 text.
                Dim fs As New StreamWriter(TheFilePath_TXT, False, Encoding.Unicode)
                fs.WriteLine(TxtMsg)
                fs.Close()

            End If

            ' This is set even when nothing was written, so it holds the computed .rtf path in
            ' either case.
            gate.TheMainSourcePath = gate.TheLinkSourceFileName

            '跳转回去
            If TheBox = 1 Then RtBox1_GotFocus(sender, e)
            If TheBox = 2 Then RtBox2_GotFocus(sender, e)
            If TheBox = 3 Then RtBox3_GotFocus(sender, e)
            If TheBox = 4 Then RtBox4_GotFocus(sender, e)
            If TheBox = 5 Then RtBox5_GotFocus(sender, e)
            If TheBox = 6 Then RtBox6_GotFocus(sender, e)
            If TheBox = 7 Then RtBox7_GotFocus(sender, e)
            If TheBox = 8 Then RtBox8_GotFocus(sender, e)
            If TheBox = 9 Then RtBox9_GotFocus(sender, e)
            If TheBox = 10 Then RtBox10_GotFocus(sender, e)
            DeleteLaseLinkSourcefile = False

        Catch ex As Exception
            ' Any failure, including in the file writes, is shown in a message box, and the
            ' remaining steps such as the refocus are skipped.
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Runs BtnNX_Click while gate.CreateNewLinkText is True and gate.CreateAddFillCurve is False.
    ''' Finally restores both flags whether or not the drawing throws.
    ''' </summary>
    Private Sub LabelCopyText_Click(sender As Object, e As EventArgs) Handles LabelCopyText.Click
        Try


            ' Nothing happens unless at least one of the ten part flags is set.
            If Comput.DrawPart1 = False And Comput.DrawPart2 = False _
             And Comput.DrawPart3 = False And Comput.DrawPart4 = False _
             And Comput.DrawPart5 = False And Comput.DrawPart6 = False _
             And Comput.DrawPart7 = False And Comput.DrawPart8 = False _
             And Comput.DrawPart9 = False And Comput.DrawPart10 = False Then Exit Sub


            LabelCopyText.Enabled = False
            LabelCopyText.ImageIndex = 9 '复制中

            gate.CreateNewLinkText = True
            gate.CreateAddFillCurve = False


            gate.UnHighLightLastCurve()
            ugCurveNum = -1
            BtnNX_Click(sender, e)
            LabelCopyText.Enabled = False


            LabelCopyText.ImageIndex = 9 '复制中

        Catch exc1 As Exception
            MessageBox.Show(exc1.ToString)
        Finally
            gate.CreateNewLinkText = False
            gate.CreateAddFillCurve = True
            LabelCopyText.ImageIndex = 9
        End Try
    End Sub

    ''' <summary>
    ''' Copy entry point for callers outside the click handler. It checks only parts 1 to 5, goes
    ''' through TakeOutOfBtnNX_Click, and toggles only CreateNewLinkText, leaving CreateAddFillCurve
    ''' untouched.
    ''' </summary>
    Public Sub CopyArcTextUseByOtherModel()

        Try
            If Comput.DrawPart1 = False And Comput.DrawPart2 = False _
                And Comput.DrawPart3 = False And Comput.DrawPart4 = False _
                And Comput.DrawPart5 = False Then Exit Sub

            LabelCopyText.Enabled = False
            LabelCopyText.ImageIndex = 9 '复制中


            gate.CreateNewLinkText = True

            gate.UnHighLightLastCurve()
            ugCurveNum = -1

            TakeOutOfBtnNX_Click()
            LabelCopyText.Enabled = False


            LabelCopyText.ImageIndex = 9 '复制中
        Catch exc1 As Exception
            MessageBox.Show(exc1.ToString)
        Finally

            gate.CreateNewLinkText = False
        End Try
    End Sub

    ''' <summary>
    ''' Fills TempHZK's size fields and draws ArcArrayNum copies along the arc. TempHZK is ByRef, so
    ''' the updated width, arc length and angle step stay with the caller.
    ''' </summary>
    Private Sub CreatLocalHZK(ByRef TempHZK As HZK_Struct, ThisAngle As Double, ThisRadius As Double, ThisWidth As Double, ThisHight As Double, cPt() As Double, ThisAngDelat As Double, Draw_Bot_Hole As Boolean, AlwaysDrawCenterLine As Boolean, HzkType As Integer)
        '创建局部汉字坐标,原点是圆心，X在圆弧一端，不应用偏移旋转
        '参数hzktype 为0表示该外框创建于文字外框，为1表示创建与底层外框，为2表示创建与顶层外框
        Dim AI, AIR As Integer
        Dim tempAngle, TempRadius As Double

        TempHZK.Width_OnlyUsePartProfile = ThisHight
        TempHZK.ArcLen_OnlyUsePartProfile = ThisWidth
        TempHZK.CenterRadius = ThisRadius
        ' Automatic frames and profile-only drawing size the frame from the text. Height 10 with
        ' RadiusAdd 1 gives width 12, and span 0.5 at radius 40 with CenLenAdd 2 gives 20 + 4 =
        ' 24, or 16 when Radius_1 is negative. Other frames restore the backed-up sizes.
        If TempHZK.AutoHZK Or DrawOnlyUsePartProfile Then
            TempHZK.Width = ThisHight + 2 * TempHZK.AutoHZK_RadiusAdd
            TempHZK.ArcLengthOfCenLine = ThisAngDelat * TempHZK.CenterRadius + 2 * Math.Sign(Radius_1) * TempHZK.AutoHZK_CenLenAdd
        Else
            TempHZK.Width = TempHZK.Width_Bak
            TempHZK.ArcLengthOfCenLine = TempHZK.ArcLengthOfCenLine_Bak
        End If
        If TempHZK.UseArcLenDelat Then
            ' Converts an arc-length step into an angle step at the offset radius. For example,
            ' arc 10 over radius 40 with offset 0 gives 0.25, which is then scaled by
            ' RadianToDegree.
            TempHZK.AngleDelat = RadianToDegree * GetValueFromExpression(TempHZK.ArcLenDelat, 0) / (TempHZK.CenterRadius + GetValueFromExpression(TempHZK.RadiusDelat, 0))
        End If


        For AI = 0 To TempHZK.ArcArrayNum - 1
            TempRadius = ThisRadius
            ' Each copy is shifted by ArcArrayLen of arc length converted to an angle at
            ' ThisRadius, so length 30 at radius 60 moves each copy 0.5 further. An ArcArrayNum of
            ' 0 or less draws nothing.
            tempAngle = ThisAngle + AI * TempHZK.ArcArrayLen / ThisRadius

            If TempHZK.VirtualHzk = 0 Or DrawOnlyUsePartProfile Then
                'ArcLengthOfCenLine 中心线长度，这里为弧长

                DrawHZK_ForNX(TempHZK, cPt, tempAngle, TempRadius, Draw_Bot_Hole, AlwaysDrawCenterLine, HzkType, AIR)

                ' In profile-only mode, a frame not built on the text outline switches
                ' ArcLengthOfCenLine to ThisWidth after drawing, so later copies in the loop use
                ' that length.
                If HzkType > 0 And DrawOnlyUsePartProfile Then
                    TempHZK.ArcLengthOfCenLine = ThisWidth
                End If

            Else
                DrawVirtualHZK_ForNX(TempHZK, cPt, tempAngle, TempRadius, Draw_Bot_Hole, AlwaysDrawCenterLine)
            End If

        Next


    End Sub

    ''' <summary>
    ''' ThisCurrentBox is 1-based while TheTextFormatParam is 0-based. Index n returns
    ''' PartHigth(n+1) and Radius_(n+1), so box 3 with index 4 reads entry 2 and gets PartHigth5 and
    ''' Radius_5. An index outside 0 to 9 leaves both outputs unchanged.
    ''' </summary>
    Private Sub GetRefPartRadiusAndHeight(ThisCurrentBox As Integer, ByRef ThisRefRad As Double, ByRef ThisRefHeight As Double)
        Select Case TheTextFormatParam(ThisCurrentBox - 1).RefRadiaPartIndex
            Case 0
                ThisRefHeight = PartHigth1
                ThisRefRad = Radius_1
            Case 1
                ThisRefHeight = PartHigth2
                ThisRefRad = Radius_2
            Case 2
                ThisRefHeight = PartHigth3
                ThisRefRad = Radius_3
            Case 3
                ThisRefHeight = PartHigth4
                ThisRefRad = Radius_4
            Case 4
                ThisRefHeight = PartHigth5
                ThisRefRad = Radius_5
            Case 5
                ThisRefHeight = PartHigth6
                ThisRefRad = Radius_6
            Case 6
                ThisRefHeight = PartHigth7
                ThisRefRad = Radius_7
            Case 7
                ThisRefHeight = PartHigth8
                ThisRefRad = Radius_8
            Case 8
                ThisRefHeight = PartHigth9
                ThisRefRad = Radius_9
            Case 9
                ThisRefHeight = PartHigth10
                ThisRefRad = Radius_10

        End Select
        '0表示1部位，1表示2部位，2表示3部位，3表示4部位，4表示5部位
    End Sub

End Class
