' Handles the form's events for placing and sizing the HZK item, working on the shared
' HZK_Data_Now record, Radius_HZK_Now and text boxes on TheMainForm. The label click handlers hide
' the form and read the centre from the main form's X, Y and Z boxes. They then loop over point
' picks from SelectWcsPosition, turning each pick into a radius, angle or arc-length value that is
' written to a text box and applied at once through BtnApply_Click. Cancelling a pick ends the
' loop, and the form is shown again. The TextChanged handlers keep count and offset boxes at
' usable values. The check box, radio button, tab and GotFocus handlers set AutoHZK, Type and
' FixedType and keep tabs, radio buttons and the enabled or read-only size boxes in step, with
' ControlShowSet doing the per-type layout.
Option Compare Text
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports System.Math
Imports System.Management

Partial Public Class FormHZK
    Inherits System.Windows.Forms.Form

    Private Sub Label20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label20.Click

        Dim RADnow As Double = 0
        Dim PT1(2), PTC(2) As Double
        Try
            ' The form is hidden so the user can pick in the graphics window, and the Finally
            ' shows it again however the loop ends.
            Me.Visible = False '//隐藏对话框
            PTC(0) = TheMainForm.TextBox_X.Text
            PTC(1) = TheMainForm.TextBox_Y.Text
            PTC(2) = TheMainForm.TextBox_Z.Text
            ' Loops until SelectWcsPosition returns False, one apply per pick. This sets the delta
            ' absolutely: picked distance minus Radius_HZK_Now, e.g. 55 - 50 gives 5. The centre
            ' text is converted implicitly, so a non-numeric centre throws, and the Catch ends
            ' the loop and shows the message.
            While SelectWcsPosition("选择活字块中心排布半径点", PT1)
                RADnow = DistOfTwoPt(PTC, PT1)
                '//处理完成
                TextBox_RadDelat.Text = Format(RADnow - Radius_HZK_Now, "0.0#######")
                '应用
                BtnApply_Click(sender, e)
            End While

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Me.Visible = True
            Me.Focus()
        End Try

    End Sub
    ''' <summary>
    ''' Relative radius match: each round asks for a reference point on the item and then a target
    ''' point. It adds the difference of their distances from the centre to the current radius
    ''' delta. With AndAlso, cancelling the first pick skips the second and ends the loop.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

        Dim PT1(2), PT2(2), PTC(2) As Double
        Try
            Me.Visible = False '//隐藏对话框
            ' Val reads the leading number, so a non-numeric centre becomes 0 instead of throwing,
            ' unlike Label20 and Label9.
            PTC(0) = Val(TheMainForm.TextBox_X.Text)
            PTC(1) = Val(TheMainForm.TextBox_Y.Text)
            PTC(2) = Val(TheMainForm.TextBox_Z.Text)
            While SelectWcsPosition("选择活字块上的参考点", PT1) AndAlso SelectWcsPosition("选择要对应的目标点", PT2)
                Dim LEN00 As Double = Sqrt((PT1(0) - PTC(0)) * (PT1(0) - PTC(0)) + (PT1(1) - PTC(1)) * (PT1(1) - PTC(1)))
                Dim RadNow As Double, RADNeed As Double
                Dim RadDianNow As Double = GetValueFromExpression(TextBox_RadDelat.Text, 0)
                RadNow = DistOfTwoPt(PT1, PTC) '//处理完成
                ' Example: reference 40 from the centre, target 45 and current delta 2 give 45 -
                ' 40 + 2 = 7. The delta text is read again each round, so repeated picks
                ' accumulate.
                RADNeed = DistOfTwoPt(PT2, PTC) - RadNow
                TextBox_RadDelat.Text = Format(RADNeed + RadDianNow, "0.0#######")

                '应用
                BtnApply_Click(sender, e)
            End While

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Me.Visible = True
        End Try

    End Sub
    ''' <summary>
    ''' Sets the angle delta absolutely from one pick. It takes the polar angle of the point about
    ''' the centre in degrees (Atan2 gives -180 to 180), minus the main form's phase and rotation
    ''' angle.
    ''' </summary>
    Private Sub Label19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label19.Click
        Dim Angnow As Double = 0
        Dim PT1(2) As Double
        Try
            Me.Visible = False '//隐藏对话框

            While SelectWcsPosition("选择活字块中心排布角度点", PT1)
                Dim DX As Double = PT1(0) - Val(TheMainForm.TextBox_X.Text)
                Dim DY As Double = PT1(1) - Val(TheMainForm.TextBox_Y.Text)
                Angnow = RadianToDegree * Atan2(DY, DX) - Val(TheMainForm.TextBoxPhase.Text) - Val(TheMainForm.TextBox_RotAngle.Text)
                ' The two loops bring the result into -360 to 360. For example, a pick at 90 with
                ' phase 200 and rotation 300 gives -410, which becomes -50.
                While Angnow > 360
                    Angnow -= 360
                End While
                While Angnow < -360
                    Angnow += 360
                End While
                TextBox_AngDelat.Text = Format(Angnow, "0.0#######")

                '应用
                BtnApply_Click(sender, e)
            End While

        Catch ex As Exception
        Finally
            ' The Catch above shows nothing, so a failure just ends the picking and the form
            ' reappears.
            Me.Visible = True
            Me.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Relative angle match: the turn about the centre from the reference point to the target point
    ''' is added, in degrees, to the current angle delta read with Val.
    ''' </summary>
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Dim PT1(2), PT2(2), PTC(2) As Double
        Try
            Me.Visible = False '//隐藏对话框
            PTC(0) = Val(TheMainForm.TextBox_X.Text)
            PTC(1) = Val(TheMainForm.TextBox_Y.Text)
            PTC(2) = Val(TheMainForm.TextBox_Z.Text)
            While SelectWcsPosition("选择活字块上的参考点", PT1) AndAlso SelectWcsPosition("选择要对应的目标点", PT2)
                Dim LEN00 As Double = Sqrt((PT1(0) - PTC(0)) * (PT1(0) - PTC(0)) + (PT1(1) - PTC(1)) * (PT1(1) - PTC(1)))
                Dim AngNow As Double, AngNeed As Double
                Dim AngDianNow As Double = Val(TextBox_AngDelat.Text)
                AngNow = Atan2(PT1(1) - PTC(1), PT1(0) - PTC(0))
                AngNeed = Atan2(PT2(1) - PTC(1), PT2(0) - PTC(0)) - AngNow
                ' Each Atan2 lies in -π..π, so the difference stays within -2π..2π and one check
                ' each way covers it. The raw difference is kept and is not folded to ±π as in
                ' Label24. Example: reference at 0°, target at 90° and current 10 give 100.
                If AngNeed > PI * 2 Then
                    AngNeed -= PI * 2
                End If
                If AngNeed < -PI * 2 Then
                    AngNeed += PI * 2
                End If
                TextBox_AngDelat.Text = Format(RadianToDegree * AngNeed + AngDianNow, "0.0#######")
                '应用
                BtnApply_Click(sender, e)
            End While

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Me.Visible = True
        End Try
    End Sub
    ''' <summary>
    ''' Works like Label2 but changes the main form's radius box. CurrentBox is saved at entry
    ''' because RtBox1_GotFocus is called before each read, and the Finally replays the handler of
    ''' the saved box.
    ''' </summary>
    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click   '函数半径
        Dim PT1(2), PT2(2), PTC(2) As Double
        Dim LEN00 As Double, RadNow As Double, RadNeed As Double, RadDianNow As Double
        Dim CurrentBoxNum As Integer = CurrentBox
        Try
            Me.Visible = False '//隐藏对话框
            PTC(0) = Val(TheMainForm.TextBox_X.Text)
            PTC(1) = Val(TheMainForm.TextBox_Y.Text)
            PTC(2) = Val(TheMainForm.TextBox_Z.Text)
            While SelectWcsPosition("选择活字块上的参考点", PT1) AndAlso SelectWcsPosition("选择要对应的目标点", PT2)
                LEN00 = Sqrt((PT1(0) - PTC(0)) * (PT1(0) - PTC(0)) + (PT1(1) - PTC(1)) * (PT1(1) - PTC(1)))
                TheMainForm.RtBox1_GotFocus(sender, e)

                ' Example: radius 50, reference 48 from the centre and target 53 give 53 - 48 + 50
                ' = 55. The result is written with ToString rather than the fixed format.
                RadDianNow = Val(TheMainForm.TextBoxRadius.Text)
                RadNow = DistOfTwoPt(PT1, PTC) '//处理完成
                RadNeed = DistOfTwoPt(PT2, PTC) - RadNow
                TheMainForm.TextBoxRadius.Text = (RadNeed + RadDianNow).ToString
                '应用
                BtnApply_Click(sender, e)
            End While
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            ' Restores the saved box through its own handler. Only numbers 1 to 10 are handled. It
            ' runs in Finally, so the saved box is restored even if the loop throws.
            If CurrentBoxNum = 1 Then TheMainForm.RtBox1_GotFocus(sender, e)
            If CurrentBoxNum = 2 Then TheMainForm.RtBox2_GotFocus(sender, e)
            If CurrentBoxNum = 3 Then TheMainForm.RtBox3_GotFocus(sender, e)
            If CurrentBoxNum = 4 Then TheMainForm.RtBox4_GotFocus(sender, e)
            If CurrentBoxNum = 5 Then TheMainForm.RtBox5_GotFocus(sender, e)
            If CurrentBoxNum = 6 Then TheMainForm.RtBox6_GotFocus(sender, e)
            If CurrentBoxNum = 7 Then TheMainForm.RtBox7_GotFocus(sender, e)
            If CurrentBoxNum = 8 Then TheMainForm.RtBox8_GotFocus(sender, e)
            If CurrentBoxNum = 9 Then TheMainForm.RtBox9_GotFocus(sender, e)
            If CurrentBoxNum = 10 Then TheMainForm.RtBox10_GotFocus(sender, e)
            Me.Visible = True
        End Try


    End Sub
    ''' <summary>
    ''' Sets the main form's radius from one pick. It adds the picked distance, minus Radius_HZK_Now
    ''' and the evaluated RadiusDelat of HZK_Data_Now, to the current radius text.
    ''' </summary>
    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click  '函数中心圆
        Dim RADnow As Double = 0
        Dim PT1(2), PTC(2) As Double

        Dim RadDianNow As Double
        Dim CurrentBoxNum As Integer = CurrentBox

        Try
            Me.Visible = False '//隐藏对话框

            ' This uses implicit conversion, so a non-numeric centre throws here before any pick,
            ' and the Catch shows it.
            PTC(0) = TheMainForm.TextBox_X.Text
            PTC(1) = TheMainForm.TextBox_Y.Text
            PTC(2) = TheMainForm.TextBox_Z.Text
            While SelectWcsPosition("选择活字块中心半径点", PT1)
                TheMainForm.RtBox1_GotFocus(sender, e)

                RadDianNow = Val(TheMainForm.TextBoxRadius.Text)
                ' Example: radius text 50, picked distance 62, Radius_HZK_Now 60 and RadiusDelat 1
                ' give 50 + 62 - 60 - 1 = 51. The Double is converted implicitly when it is
                ' written to Text.
                RADnow = DistOfTwoPt(PTC, PT1)
                '//处理完成
                TheMainForm.TextBoxRadius.Text = RadDianNow + RADnow - Radius_HZK_Now - GetValueFromExpression(HZK_Data_Now.RadiusDelat, 0)
                '应用
                BtnApply_Click(sender, e)
            End While

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            If CurrentBoxNum = 1 Then TheMainForm.RtBox1_GotFocus(sender, e)
            If CurrentBoxNum = 2 Then TheMainForm.RtBox2_GotFocus(sender, e)
            If CurrentBoxNum = 3 Then TheMainForm.RtBox3_GotFocus(sender, e)
            If CurrentBoxNum = 4 Then TheMainForm.RtBox4_GotFocus(sender, e)
            If CurrentBoxNum = 5 Then TheMainForm.RtBox5_GotFocus(sender, e)
            If CurrentBoxNum = 6 Then TheMainForm.RtBox6_GotFocus(sender, e)
            If CurrentBoxNum = 7 Then TheMainForm.RtBox7_GotFocus(sender, e)
            If CurrentBoxNum = 8 Then TheMainForm.RtBox8_GotFocus(sender, e)
            If CurrentBoxNum = 9 Then TheMainForm.RtBox9_GotFocus(sender, e)
            If CurrentBoxNum = 10 Then TheMainForm.RtBox10_GotFocus(sender, e)
            Me.Visible = True
            Me.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the arc array count a whole number of at least 1, and empty text is written back as
    ''' "1".
    ''' </summary>
    Private Sub TextBoxArcArrayNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxArcArrayNum.TextChanged
        Dim intValue As Integer
        If TextBoxArcArrayNum.Text = "" Then
            intValue = 1
        Else
            ' Implicit conversion: "1.5" rounds to 2, and non-numeric text is taken as 1.
            ' Setting Text below runs this handler again. That second pass writes the same
            ' value, so it stops there.
            Try
                intValue = TextBoxArcArrayNum.Text
            Catch ex As Exception
                intValue = 1
            End Try
        End If
        ' Zero or negative counts, such as "-3", are raised to 1.
        If intValue < 1 Then
            intValue = 1
        End If
        TextBoxArcArrayNum.Text = intValue.ToString
    End Sub
    ''' <summary>
    ''' Empty text is replaced with "0". Writing it raises TextChanged again, and that pass stops
    ''' because the text is no longer empty. Other text is left as typed, and Label24 reads it with
    ''' Val, so non-numeric text counts as 0 there.
    ''' </summary>
    Private Sub TextBoxArcArrayLen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxArcArrayLen.TextChanged

        If TextBoxArcArrayLen.Text = "" Then
            TextBoxArcArrayLen.Text = "0"
        End If

    End Sub
    ''' <summary>
    ''' Adds an arc-length offset to the arc array length. It takes the turn about the centre from
    ''' the reference point to the target point and multiplies it by the radius, CenterRadius plus
    ''' the evaluated RadiusDelat.
    ''' </summary>
    Private Sub Label24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label24.Click
        Dim PT1(2), PT2(2), PTC(2) As Double
        Try
            Me.Visible = False '//隐藏对话框
            PTC(0) = Val(TheMainForm.TextBox_X.Text)
            PTC(1) = Val(TheMainForm.TextBox_Y.Text)
            PTC(2) = Val(TheMainForm.TextBox_Z.Text)
            While SelectWcsPosition("选择要当前字体上的参考点", PT1) AndAlso SelectWcsPosition("选择要对应的目标点", PT2)
                Dim LEN00 As Double = Val(TextBoxArcArrayLen.Text)
                Dim AngNow As Double, AngNeed As Double
                AngNow = Atan2(PT1(1) - PTC(1), PT1(0) - PTC(0))
                AngNeed = (Atan2(PT2(1) - PTC(1), PT2(0) - PTC(0)) - AngNow)
                ' The loops fold the turn to -π..π so the shorter way round is used. For example,
                ' a reference at 170° and a target at -170° give -340°, which is folded to +20°.
                While AngNeed > PI
                    AngNeed -= PI * 2
                End While
                While AngNeed < -PI
                    AngNeed += PI * 2
                End While
                ' Example: a turn of 0.2 rad, CenterRadius 100, RadiusDelat 0 and current length 5
                ' give 0.2 × 100 + 5 = 25.
                TextBoxArcArrayLen.Text = Format(AngNeed * (HZK_Data_Now.CenterRadius + GetValueFromExpression(HZK_Data_Now.RadiusDelat, 0)) + LEN00, "0.0#######")

                '应用
                BtnApply_Click(sender, e)
            End While

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Me.Visible = True
        End Try
    End Sub

    Private Sub TextBox_BoundNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_BoundNum.TextChanged
        ' 获取输入的值
        Dim intValue As Integer

        ' 检查并处理特殊情况
        If TextBox_BoundNum.Text = "" Then
            intValue = 1
        Else
            ' Same rules as TextBoxArcArrayNum: empty or below 1 becomes 1, and non-numeric text
            ' becomes 1.
            Try
                intValue = TextBox_BoundNum.Text
            Catch ex As Exception
                intValue = 1
            End Try


        End If
        ' 强制最小为1
        If intValue < 1 Then
            intValue = 1
        End If
        ' 更新TextBox
        TextBox_BoundNum.Text = intValue.ToString
    End Sub

    ''' <summary>
    ''' Uses the same empty-to-"0" rule as TextBoxArcArrayLen, and the write-back ends the re-entry
    ''' in the same way.
    ''' </summary>
    Private Sub TextBox_BoundOffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_BoundOffset.TextChanged
        If TextBox_BoundOffset.Text = "" Then
            TextBox_BoundOffset.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Focusing the arc-length box selects FixedType 2. It makes this the only writable box among
    ''' the total-length, length, arc-length and angle boxes, and the others turn read-only with a
    ''' shadow background.
    ''' </summary>
    Private Sub TextBoxArcLen_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxArcLen.GotFocus
        HZK_Data_Now.FixedType = 2

        TextBoxTotalLen_Y.ReadOnly = True
        TextBoxTotalLen_Y.BackColor = SystemColors.ButtonShadow
        TextBoxTotalLen_F.ReadOnly = True
        TextBoxTotalLen_F.BackColor = SystemColors.ButtonShadow
        TextBoxLen.ReadOnly = True
        TextBoxLen.BackColor = SystemColors.ButtonShadow
        TextBoxArcAngle.ReadOnly = True
        TextBoxArcAngle.BackColor = SystemColors.ButtonShadow

        TextBoxArcLen.ReadOnly = False
        TextBoxArcLen.BackColor = SystemColors.Window
    End Sub

    ''' <summary>
    ''' Switches HZK_Data_Now between auto and manual mode and enables the auto or manual inputs to
    ''' match.
    ''' </summary>
    Private Sub CheckBox_AutoHZK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_AutoHZK.CheckedChanged
        Dim TextBoxRadCnow As Double
        HZK_Data_Now.AutoHZK = CheckBox_AutoHZK.Checked
        TextBoxRadCnow = Val(TextBoxCenRadius.Text)
        ' The hole-move controls are usable only in manual mode with a centre radius above 0.
        ' Empty or non-numeric radius text reads as 0 through Val.
        CheckBoxMoveHole.Enabled = Not HZK_Data_Now.AutoHZK And TextBoxRadCnow > 0
        LabelHoleMove.Enabled = Not HZK_Data_Now.AutoHZK And TextBoxRadCnow > 0
        ' Auto mode forces FixedType 2, and manual mode restores LocalFixedType.
        If HZK_Data_Now.AutoHZK = True Then
            HZK_Data_Now.FixedType = 2
        Else
            HZK_Data_Now.FixedType = LocalFixedType
        End If

        TextBox_AutoRadDelat.Enabled = HZK_Data_Now.AutoHZK
        TextBox_AutoLenDelat.Enabled = HZK_Data_Now.AutoHZK
        Label5.Enabled = HZK_Data_Now.AutoHZK
        Label23.Enabled = HZK_Data_Now.AutoHZK
        GroupBoxAutoNormalScale.Enabled = HZK_Data_Now.AutoHZK

        TextBox_Width.Enabled = Not HZK_Data_Now.AutoHZK
        TextBoxArcLen.Enabled = Not HZK_Data_Now.AutoHZK
        TextBoxLen.Enabled = Not HZK_Data_Now.AutoHZK
        TextBoxTotalLen_F.Enabled = Not HZK_Data_Now.AutoHZK
        TextBoxTotalLen_Y.Enabled = Not HZK_Data_Now.AutoHZK
        TextBoxArcAngle.Enabled = Not HZK_Data_Now.AutoHZK


        If HZK_Data_Now.AutoHZK = False Then
            Call CheckBoxHzkToLine_CheckedChanged(sender, e)
        End If

        ' The manual branch calls SetTextBoxBackColorAndData first and then reruns the tab
        ' handler. That handler calls ControlShowSet, which re-enables the size boxes by type.
        If HZK_Data_Now.AutoHZK = True Then
            PanelAuto.BringToFront()
            PanelManu.SendToBack()
        Else
            PanelManu.BringToFront()
            SetTextBoxBackColorAndData()

            Call TabControl1_SelectedIndexChanged(sender, e)

            PanelAuto.SendToBack()

        End If



    End Sub

    ''' <summary>
    ''' Each radio handler reads all three buttons, so Type follows whichever one is checked and
    ''' stays unchanged if none is. Setting SelectedIndex then raises
    ''' TabControl1_SelectedIndexChanged when the index changes.
    ''' </summary>
    Private Sub Rdb_F_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdb_F.CheckedChanged
        If Rdb_F.Checked = True Then
            HZK_Data_Now.Type = 0
        End If

        If Rdb_Y.Checked = True Then
            HZK_Data_Now.Type = 1
        End If

        If Rdb_C.Checked = True Then
            HZK_Data_Now.Type = 2
        End If
        TabControl1.SelectedIndex = HZK_Data_Now.Type

    End Sub

    ''' <summary>
    ''' The tab index is the source of Type: 0 matches Rdb_F, 1 matches Rdb_Y and 2 matches Rdb_C.
    ''' FixedType is reset from AutoHZK before the layout is done.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Dim IsCircle As Boolean = True
        If HZK_Data_Now.AutoHZK = True Then
            HZK_Data_Now.FixedType = 2
        Else
            HZK_Data_Now.FixedType = LocalFixedType
        End If
        HZK_Data_Now.Type = TabControl1.SelectedIndex
        If HZK_Data_Now.Type = 0 Then Rdb_F.Checked = True
        If HZK_Data_Now.Type = 1 Then Rdb_Y.Checked = True
        If HZK_Data_Now.Type = 2 Then Rdb_C.Checked = True
        IsCircle = Rdb_C.Checked

        ' ControlShowSet enables the size boxes for types 0 and 1, so in auto mode they must be
        ' disabled again after it runs.
        Call ControlShowSet(HZK_Data_Now.Type, HZK_Data_Now.FixedType)
        If HZK_Data_Now.AutoHZK = True Then
            TextBox_Width.Enabled = False
            TextBoxArcLen.Enabled = False
            TextBoxLen.Enabled = False
            TextBoxTotalLen_F.Enabled = False
            TextBoxTotalLen_Y.Enabled = False
            TextBoxArcAngle.Enabled = False
        End If
        ' The auto-delta controls are hidden when Rdb_C is checked and shown for the other two
        ' types.
        TextBox_AutoRadDelat.Visible = Not IsCircle
        TextBox_AutoLenDelat.Visible = Not IsCircle
        Label23.Visible = Not IsCircle
        Label5.Visible = Not IsCircle
        GroupBoxAutoNormalScale.Visible = Not IsCircle
    End Sub
    ''' <summary>
    ''' Lays out controls for a Type and a FixedType. Types 0 and 1 enable the size boxes, with
    ''' corner radius inputs only for type 0, and type 2 disables all of them. The Focus calls can
    ''' raise GotFocus handlers; for example, TextBoxArcLen_GotFocus sets FixedType 2 and the
    ''' read-only states.
    ''' </summary>
    Private Sub ControlShowSet(ByVal HzkType As Integer, ByVal ThisFixedType As Integer) '//控制页面上的控件显示
        If HzkType = 0 Then
            Label14.Enabled = True
            TextBox_Width.Enabled = True
            TextBoxArcLen.Enabled = True
            TextBoxLen.Enabled = True
            TextBoxArcAngle.Enabled = True

            Label13.Enabled = True
            TextBox_ConerRad.Enabled = True
            Label22.Enabled = True
            TextBox_ConerRad2.Enabled = True

            ' In line mode or with FixedType 0, the total-length box is focused and its
            ' TextChanged handler is run with Nothing arguments to recompute.
            If CheckBoxHzkToLine.Checked Or ThisFixedType = 0 Then
                TextBoxTotalLen_F.Focus()
                TextBoxTotalLen_F_TextChanged(Nothing, Nothing)
            End If
        End If
        If HzkType = 1 Then
            Label14.Enabled = True
            TextBox_Width.Enabled = True
            TextBoxArcLen.Enabled = True
            TextBoxLen.Enabled = True
            TextBoxArcAngle.Enabled = True

            Label13.Enabled = False
            TextBox_ConerRad.Enabled = False
            Label22.Enabled = False
            TextBox_ConerRad2.Enabled = False

            If CheckBoxHzkToLine.Checked Or ThisFixedType = 0 Then
                TextBoxTotalLen_Y.Focus()
                TextBoxTotalLen_Y_TextChanged(Nothing, Nothing)
            End If
        End If

        If HzkType = 0 Or HzkType = 1 Then
            ' Focus then moves to the box for the fixed type, and its TextChanged handler runs.
            ' For types 1 and 3 the arc-length handler runs afterwards, so the arc length follows
            ' the new length or angle.
            Select Case ThisFixedType
                Case 1 '//长度优先
                    TextBoxLen.Focus()
                    TextBoxLen_TextChanged(Nothing, Nothing)
                    TextBoxArcLen_TextChanged(Nothing, Nothing)
                Case 2 '//弧长优先
                    TextBoxArcLen.Focus()
                    TextBoxArcLen_TextChanged(Nothing, Nothing)
                Case 3 '//角度优先
                    TextBoxArcAngle.Focus()
                    TextBoxArcAngle_TextChanged(Nothing, Nothing)
                    TextBoxArcLen_TextChanged(Nothing, Nothing)
            End Select
        End If
        ' This runs for every type. The type 2 block comes after it, so the disables in that block
        ' are the ones that stay in place.
        Call CheckBoxHzkToLine_CheckedChanged(Nothing, Nothing)
        If HzkType = 2 Then
            Label13.Enabled = False
            TextBox_ConerRad.Enabled = False
            Label22.Enabled = False
            TextBox_ConerRad2.Enabled = False

            Label13.Enabled = False
            TextBox_ConerRad.Enabled = False
            Label22.Enabled = False
            TextBox_ConerRad2.Enabled = False

            Label14.Enabled = False
            TextBox_Width.Enabled = False
            TextBoxArcLen.Enabled = False
            TextBoxLen.Enabled = False
            TextBoxArcAngle.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' The locked arc length and the angle delta exclude each other. Checking enables
    ''' TextBox_LockArcLen and its pick label Label34, and disables the angle-delta box and the
    ''' angle pick labels.
    ''' </summary>
    Private Sub ChkBoxArcLenLock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxArcLenLock.CheckedChanged
        Dim LockEnabled As Boolean = ChkBoxArcLenLock.Checked
        TextBox_LockArcLen.Enabled = LockEnabled
        Label34.Enabled = LockEnabled
        Label3.Enabled = Not (LockEnabled)
        Label7.Enabled = Not (LockEnabled)
        Label19.Enabled = Not (LockEnabled)
        TextBox_AngDelat.Enabled = Not (LockEnabled)

    End Sub
    ''' <summary>
    ''' Uses the same folded arc-length computation as Label24, but adds the result to
    ''' TextBox_LockArcLen instead.
    ''' </summary>
    Private Sub Label34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label34.Click
        Dim PT1(2), PT2(2), PTC(2) As Double
        Try
            Me.Visible = False '//隐藏对话框
            PTC(0) = Val(TheMainForm.TextBox_X.Text)
            PTC(1) = Val(TheMainForm.TextBox_Y.Text)
            PTC(2) = Val(TheMainForm.TextBox_Z.Text)
            While SelectWcsPosition("选择要当前字体上的参考点", PT1) AndAlso SelectWcsPosition("选择要对应的目标点", PT2)
                ' Val reads only the leading number of the current text, which is the base the new
                ' offset is added to.
                Dim LEN00 As Double = Val(TextBox_LockArcLen.Text)
                Dim AngNow As Double, AngNeed As Double
                AngNow = Atan2(PT1(1) - PTC(1), PT1(0) - PTC(0))
                AngNeed = (Atan2(PT2(1) - PTC(1), PT2(0) - PTC(0)) - AngNow)
                While AngNeed > PI
                    AngNeed -= PI * 2
                End While
                While AngNeed < -PI
                    AngNeed += PI * 2
                End While
                TextBox_LockArcLen.Text = Format(AngNeed * (HZK_Data_Now.CenterRadius + GetValueFromExpression(HZK_Data_Now.RadiusDelat, 0)) + LEN00, "0.0#######")

                '应用
                BtnApply_Click(sender, e)
            End While

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Me.Visible = True
        End Try

    End Sub
    ''' <summary>
    ''' A middle click calls SetTextBoxExpress. Afterwards, only a non-empty InputExpressString
    ''' replaces the text, so an empty result leaves the box unchanged.
    ''' </summary>
    Private Sub TextBox_LockArcLen_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox_LockArcLen.MouseDown
        If e.Button = MouseButtons.Middle Then
            SetTextBoxExpress("弧长偏移", TextBox_LockArcLen, Me)
            If InputExpressString <> "" Then
                TextBox_LockArcLen.Text = InputExpressString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focusing the angle box selects FixedType 3 and leaves it as the only writable box among the
    ''' size boxes.
    ''' </summary>
    Private Sub TextBoxArcAngle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxArcAngle.GotFocus
        HZK_Data_Now.FixedType = 3

        TextBoxTotalLen_Y.ReadOnly = True
        TextBoxTotalLen_Y.BackColor = SystemColors.ButtonShadow
        TextBoxTotalLen_F.ReadOnly = True
        TextBoxTotalLen_F.BackColor = SystemColors.ButtonShadow
        TextBoxLen.ReadOnly = True
        TextBoxLen.BackColor = SystemColors.ButtonShadow
        TextBoxArcLen.ReadOnly = True
        TextBoxArcLen.BackColor = SystemColors.ButtonShadow

        TextBoxArcAngle.ReadOnly = False
        TextBoxArcAngle.BackColor = SystemColors.Window
    End Sub

    ''' <summary>
    ''' Derives the arc length from the angle: degrees × PiDivBy180 × (Radius_HZK_Now +
    ''' ThisRadiusDelat). Example: 30° at radius 100 gives about 52.36.
    ''' </summary>
    Private Sub TextBoxArcAngle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxArcAngle.TextChanged
        Try
            Dim ang As Double
            ' An empty angle counts as 0. Non-numeric text throws in the implicit conversion, and
            ' the empty Catch leaves the arc length unchanged.
            If TextBoxArcAngle.Text = "" Then
                ang = 0
            Else
                ang = TextBoxArcAngle.Text
            End If
            Dim zhoucNOw As Double
            zhoucNOw = PiDivBy180 * ang * (Radius_HZK_Now + ThisRadiusDelat)


            ' The write is skipped while the arc-length box has focus, so typing there is not
            ' overwritten. The handler is detached during the write so that
            ' TextBoxArcLen_TextChanged does not run from it.
            If TextBoxArcLen.Focused = False Then

                RemoveHandler TextBoxArcLen.TextChanged, AddressOf TextBoxArcLen_TextChanged
                TextBoxArcLen.Text = zhoucNOw.ToString
                AddHandler TextBoxArcLen.TextChanged, AddressOf TextBoxArcLen_TextChanged
            End If


        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' These two handlers have no Handles clause, so they run only if attached with AddHandler or
    ''' called directly. Val turns non-numeric text into 0.
    ''' </summary>
    Private Sub TextBox_ConerRad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HZK_Data_Now.CornerRadius = Val(TextBox_ConerRad.Text)
    End Sub
    Private Sub TextBox_ConerRad2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HZK_Data_Now.CornerRadius2 = Val(TextBox_ConerRad2.Text)
    End Sub
    Private Sub TextBox_Width_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Width.TextChanged

    End Sub

    ''' <summary>
    ''' Has the same body as Rdb_F_CheckedChanged, so any of the three buttons settles Type and the
    ''' tab in the same way.
    ''' </summary>
    Private Sub Rdb_Y_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdb_Y.CheckedChanged
        If Rdb_F.Checked = True Then
            HZK_Data_Now.Type = 0
        End If

        If Rdb_Y.Checked = True Then
            HZK_Data_Now.Type = 1
        End If

        If Rdb_C.Checked = True Then
            HZK_Data_Now.Type = 2
        End If
        TabControl1.SelectedIndex = HZK_Data_Now.Type
    End Sub

    ''' <summary>
    ''' Has the same body as Rdb_F_CheckedChanged, so the tab index always follows the checked
    ''' button.
    ''' </summary>
    Private Sub Rdb_C_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdb_C.CheckedChanged
        If Rdb_F.Checked = True Then
            HZK_Data_Now.Type = 0
        End If

        If Rdb_Y.Checked = True Then
            HZK_Data_Now.Type = 1
        End If

        If Rdb_C.Checked = True Then
            HZK_Data_Now.Type = 2
        End If
        TabControl1.SelectedIndex = HZK_Data_Now.Type
    End Sub

End Class
