' Code-behind for the HZK design dialog: it loads settings from Comput.HZK_Data_Now into the
' controls, keeps the form tied to the NX part it started from, and turns the chosen fixed-length
' input back into computed data on OK. Load fills every control and then calls several change
' handlers by hand so dependent controls match the loaded state. Only after that does it attach
' the TextChanged and BackColorChanged handlers. FixedType picks which of five length boxes is
' editable and white, and the BackColorChanged handlers watch that colour to record the active
' mode in LocalFixedType. Closing the form restores the main form and saves the window position
' for the next Load.
Option Compare Text
Imports System.Math
Imports NXOpen
Imports ArcText.StringLib
Imports ArcText.Text_Tool
Imports ArcText.Module_Translate
Imports ArcText.Module_Rotate
Imports ArcText.NxFontIO
Partial Public Class FormHZK
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs each time the form gains focus, so switching the NX display part while the dialog is
    ''' open is caught at once. Any exception in these checks is caught and ignored.
    ''' </summary>
    Private Sub FormHZK_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Try
            ' With no displayed part, both the flag form and this dialog are closed.
            If gate.TheSess.Parts.Display Is Nothing Then
                gate.TheFlagForm.Close()
                Me.Close()
                Exit Sub
            End If
            ' With zero open parts, the flag form is disposed rather than closed before this
            ' dialog closes.
            If gate.ufSess.Part.AskNumParts <= 0 Then
                gate.TheFlagForm.Dispose()
                Me.Close()
                Exit Sub
            End If

            ' The dialog works only in the part whose tag was stored as TheStartPartTag. In any
            ' other displayed part, it shows an error naming TheDisplayPartName and closes itself
            ' and the flag form.
            If gate.ufSess.Part.AskDisplayPart <> gate.TheStartPartTag Then
                gate.TheNXOpen_UI.NXMessageBox.Show("报警信息", NXOpen.NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" & gate.TheDisplayPartName & _
                                                    "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                gate.TheFlagForm.Close()
                Me.Close()
                Exit Sub
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the HzkFormBeenOpen flag so the dialog counts as closed.
    ''' </summary>
    Private Sub FormHZK_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '************************************************************************************************
        '记录活字格状态
        '************************************************************************************************
        Comput.HzkFormBeenOpen = False
        ' Load always hides the main form, but it is shown again here only when
        ' ChangeTheMainFormVisible is True.
        If Comput.HZK_Data_Now.ChangeTheMainFormVisible = True Then
            gate.TheMainForm.Visible = True
            gate.TheMainForm.BringToFront()
        End If

        ' Saves the last position; Load reads these two values back to place the next instance.
        gate.TheWindowLocation.HZK_Form_Left = Me.Left
        gate.TheWindowLocation.HZK_Form_Top = Me.Top
    End Sub
    ''' <summary>
    ''' Enables or disables the centre-radius box and its three labels together. Load passes True
    ''' only for HZK_Data_Index 0 and False for indexes 1 to 10.
    ''' </summary>
    Private Sub SetControl(ThisBoolean As Boolean)
        Label4.Enabled = ThisBoolean
        Label8.Enabled = ThisBoolean
        Label9.Enabled = ThisBoolean
        TextBoxCenRadius.Enabled = ThisBoolean
    End Sub

    ''' <summary>
    ''' Copies each field of Comput.HZK_Data_Now into its control, then syncs the dependent controls
    ''' and the fixed-length box. All of this runs before the runtime handlers are attached at the
    ''' end.
    ''' </summary>
    Private Sub FormHZK_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.BringToFront()
        Me.Left = gate.TheWindowLocation.HZK_Form_Left
        Me.Top = gate.TheWindowLocation.HZK_Form_Top
        ' Keeps FixedType in LocalFixedType so it can be written back after the checkbox and tab
        ' assignments below, which may fire handlers.
        LocalFixedType = Comput.HZK_Data_Now.FixedType

        CheckBoxAddHoleInSmallHzk.Checked = Comput.HZK_Data_Now.HoleAddUsed
        ChkHighLight.Checked = gate.TheMainForm.ChkHighLight.Checked


        ' Puts the manual panel exactly on top of the auto panel so both share one spot on the
        ' form.
        PanelManu.Top = PanelAuto.Top
        PanelManu.Left = PanelAuto.Left
        ' The main form stays hidden while this dialog is open. FormClosed may show it again.
        gate.TheMainForm.Visible = False
        ' The caption and the centre-radius controls depend on the index. Index 0 keeps the radius
        ' editable, indexes 1 to 10 disable it, and any other value leaves the designer caption.
        Select Case Comput.HZK_Data_Index
            Case 0
                Me.Text = "活字块设计 - 整体活字块"
                SetControl(True)
            Case 1
                Me.Text = "活字块设计 - 一区活字块"
                SetControl(False)
            Case 2
                Me.Text = "活字块设计 - 二区活字块"
                SetControl(False)
            Case 3
                Me.Text = "活字块设计 - 三区活字块"
                SetControl(False)
            Case 4
                Me.Text = "活字块设计 - 四区活字块"
                SetControl(False)
            Case 5
                Me.Text = "活字块设计 - 五区活字块"
                SetControl(False)
            Case 6
                Me.Text = "活字块设计 - 六区活字块"
                SetControl(False)
            Case 7
                Me.Text = "活字块设计 - 七区活字块"
                SetControl(False)
            Case 8
                Me.Text = "活字块设计 - 八区活字块"
                SetControl(False)
            Case 9
                Me.Text = "活字块设计 - 九区活字块"
                SetControl(False)
            Case 10
                Me.Text = "活字块设计 - 十区活字块"
                SetControl(False)
        End Select
        ' VirtualHzk is an integer flag: only 1 checks the box, and every other value clears it.
        If Comput.HZK_Data_Now.VirtualHzk = 1 Then
            CheckBoxVirtual.Checked = True
        Else
            CheckBoxVirtual.Checked = False
        End If

        CheckBoxDrawQiCao.Checked = Comput.HZK_Data_Now.DrawQiCao
        CheckBoxDrawDalbezoQiCao.Checked = Comput.HZK_Data_Now.DrawDalbezoQiCao
        TextBox_SideWidth.Text = Comput.HZK_Data_Now.VentSideWidth.ToString
        TextBox_SlotWidth.Text = Comput.HZK_Data_Now.VentSlotWidth.ToString
        ' A VentFixedType of 0 selects side-width fixed, and any non-zero value selects slot-width
        ' fixed.
        If Comput.HZK_Data_Now.VentFixedType = 0 Then
            RdbSideWidthFixed.Checked = True
        Else
            RdbSlotWidthFixed.Checked = True
        End If

        CheckBoxHzkToLine.Checked = Comput.HZK_Data_Now.HzkToLine
        CheckBoxDrawSection.Checked = Comput.HZK_Data_Now.DrawDalbezoSection

        CheckBoxOnlyGetHzkSectionData.Checked = Comput.HZK_Data_Now.GetDalbezoSectionData
        TextBoxDrillToolTipAngle.Text = TheDrillToolTipAngle.ToString

        ' The tab index is taken straight from Type, so Type must be a valid tab index.
        TabControl1.SelectedIndex = Comput.HZK_Data_Now.Type

        ' Restores the FixedType captured at the start of Load, undoing any change made while the
        ' controls above were being set.
        Comput.HZK_Data_Now.FixedType = LocalFixedType
        TextBox_HzkName.Text = Comput.HZK_Data_Now.Hzk_Name

        SetLabelDepthText()
        TextBoxThick.Text = Comput.HZK_Data_Now.HzkThickValue.ToString
        TextBoxBand.Text = Comput.HZK_Data_Now.BandWidth.ToString
        TextBoxHoleDepth.Text = Comput.HZK_Data_Now.HoleTipDepth.ToString
        TextBoxThreadDepth.Text = Comput.HZK_Data_Now.HoleThreadDepth.ToString
        TextBoxDalbezoLinkDepth.Text = Comput.HZK_Data_Now.HoleDalbezoLinkDepth.ToString
        TextBoxHoleDia.Text = Comput.HZK_Data_Now.HoleDia.ToString
        TextBoxHoleCinkDia.Text = Comput.HZK_Data_Now.HoleSinkDia.ToString


        ComboBoxBoltName.SelectedIndex = Comput.HZK_Data_Now.HoleBoltIndex
        TextBoxEndDist.Text = Comput.HZK_Data_Now.HoleEndDist.ToString

        ' Clamps the stored hole count to at least 1 before display. A stored 0 or negative value
        ' becomes 1 in the data as well as in the box.
        If Comput.HZK_Data_Now.HoleNumCount < 1 Then Comput.HZK_Data_Now.HoleNumCount = 1
        TextBoxHoleNum.Text = Comput.HZK_Data_Now.HoleNumCount.ToString
        '-----------------------------------------------------------------------------------------------------
        If Comput.HZK_Data_Now.NormalHzkBotFaceType = 0 Then RdbBotFace_Ini.Checked = True
        If Comput.HZK_Data_Now.NormalHzkBotFaceType = 1 Then RdbBotFace_Plan.Checked = True
        If Comput.HZK_Data_Now.NormalHzkBotFaceType = 2 Then RdbBotFace_Cone.Checked = True

        ' As with the bottom-face type above, each code checks one radio button. A code outside
        ' the listed values checks none, leaving the designer default in place.
        If Comput.HZK_Data_Now.NormalHzkBotBoltPos = 0 Then Rdb_Mid.Checked = True
        If Comput.HZK_Data_Now.NormalHzkBotBoltPos = 1 Then Rdb_Start.Checked = True
        If Comput.HZK_Data_Now.NormalHzkBotBoltPos = 2 Then Rdb_End.Checked = True

        If Comput.HZK_Data_Now.NormalHzkBotDepthType = 0 Then Rdb_DepthMid.Checked = True
        If Comput.HZK_Data_Now.NormalHzkBotDepthType = 1 Then Rdb_DepthSide.Checked = True

        If Comput.HZK_Data_Now.NormalHzkBotShapType = 0 Then Rdb_Fang.Checked = True
        If Comput.HZK_Data_Now.NormalHzkBotShapType = 1 Then Rdb_Yuan.Checked = True
        TextBoxBottomDia.Text = Comput.HZK_Data_Now.NormalHzkBotHoleDiameter.ToString

        '-----------------------------------------------------------------------------------------------------
        RdbNumManu.Checked = Comput.HZK_Data_Now.HoleNumManu
        ' Each manual/auto radio pair is driven by one boolean and its negation, so exactly one of
        ' each pair ends up checked.
        RdbNumAuto.Checked = Not Comput.HZK_Data_Now.HoleNumManu
        RdbDiaManu.Checked = Comput.HZK_Data_Now.HoleDiaManu
        RdbDiaAuto.Checked = Not Comput.HZK_Data_Now.HoleDiaManu
        CheckBoxDrawHole.Checked = Comput.HZK_Data_Now.HoleBoltToDraw
        CheckBoxCreateNormalHzk.Checked = Comput.HZK_Data_Now.CreateNormalHzk
        ' Called directly so the controls that depend on the create-normal checkbox match the
        ' loaded value even if setting Checked raised no change.
        CheckBoxCreateNormalHzk_CheckedChanged(sender, e)
        TextBoxNormalHzkDepth.Text = Comput.HZK_Data_Now.NormalHzkDepth.ToString
        TextBoxNormalHzkBotBoltLen.Text = Comput.HZK_Data_Now.NormalHzkBotBoltLen.ToString
        TextBoxNormalHzkBotBoltWidth.Text = Comput.HZK_Data_Now.NormalHzkBotBoltWidth.ToString
        TextBoxNormalHzkBotBoltDepth.Text = Comput.HZK_Data_Now.NormalHzkBotBoltDepth.ToString
        '-----------------------------------------------------------------------------------------------------
        RdbLayerDefault.Checked = Comput.HZK_Data_Now.HzkDefaultLayerID
        RdbLayerSpecify.Checked = Not Comput.HZK_Data_Now.HzkDefaultLayerID
        TextBoxHzkLayer.Text = Comput.HZK_Data_Now.HzkLayer.ToString
        ' Type 0, 1 and 2 map to the F, Y and C radio buttons, and any other Type checks none of
        ' them.
        If Comput.HZK_Data_Now.Type = 0 Then Rdb_F.Checked = True
        If Comput.HZK_Data_Now.Type = 1 Then Rdb_Y.Checked = True
        If Comput.HZK_Data_Now.Type = 2 Then Rdb_C.Checked = True
        '-----------------------------------------------------------------------------------------------------
        TextBox_FullCircle.Text = Comput.HZK_Data_Now.FullCircleDia.ToString
        CheckBoxMoveHole.Checked = Comput.HZK_Data_Now.HoleMove
        TextBoxAddSmallHzkHole.Text = Comput.HZK_Data_Now.HoleAddDist.ToString
        '-----------------------------------------------------------------------------------------------------
        Try
            ' The arc length and width boxes are seeded from the _Bak copies. Inside this Try, any
            ' failure skips the rest of Load, including the AddHandler calls at its end.
            TextBoxArcLen.Text = Comput.HZK_Data_Now.ArcLengthOfCenLine_Bak.ToString
            TextBox_Width.Text = Comput.HZK_Data_Now.Width_Bak.ToString

            TextBox_ConerRad.Text = Comput.HZK_Data_Now.CornerRadius.ToString
            TextBox_ConerRad2.Text = Comput.HZK_Data_Now.CornerRadius2.ToString
            TextBoxLeftRightAngle.Text = Comput.HZK_Data_Now.Left_Right_Angle.ToString
            TextBox_RadDelat.Text = Comput.HZK_Data_Now.RadiusDelat
            TextBox_AngDelat.Text = Comput.HZK_Data_Now.AngleDelat.ToString
            ChkBoxArcLenLock.Checked = Comput.HZK_Data_Now.UseArcLenDelat
            ' Runs the lock handler by hand so the locked arc-length box matches the restored
            ' checkbox state.
            ChkBoxArcLenLock_CheckedChanged(sender, e)
            TextBox_LockArcLen.Text = Comput.HZK_Data_Now.ArcLenDelat

            ' RadiusDelat is stored as expression text, so ThisRadiusDelat is evaluated from it
            ' here. BtnOk later re-reads it from the text box.
            ThisRadiusDelat = GetValueFromExpression(Comput.HZK_Data_Now.RadiusDelat, 0)

            ChkHZK_CenLine.Checked = Comput.HZK_Data_Now.DrawCenterLine
            ' The custom format shows at least one decimal and drops trailing zeros beyond it. For
            ' example, "0.0##" turns 2 into "2.0" and 1.23456 into "1.235".
            TextBox_CenExten.Text = Format(Comput.HZK_Data_Now.CenterLineExten, "0.0##")
            TextBoxCenRadius.Text = Format(Comput.HZK_Data_Now.CenterRadius, "0.0#######")
            TextBoxArcArrayNum.Text = Comput.HZK_Data_Now.ArcArrayNum.ToString
            TextBoxArcArrayLen.Text = Format(Comput.HZK_Data_Now.ArcArrayLen, "0.0#####")
            TextBox_BoundNum.Text = Comput.HZK_Data_Now.BoundaryCount.ToString
            TextBox_BoundOffset.Text = Format(Comput.HZK_Data_Now.BoundaryOffset, "0.0#####")
            ' Bringing Y forward and then F leaves F above Y. The FixedType branch below brings
            ' the box that matches Type forward again.
            TextBoxTotalLen_Y.BringToFront()
            TextBoxTotalLen_F.BringToFront()

            CheckBox_Upd.Checked = Comput.HZK_Data_Now.Hzk_AutoUpd
            CheckBox_AutoHZK.Checked = Comput.HZK_Data_Now.AutoHZK

            ' Selects the normal-scale radio for codes 0 to 2. The auto checkbox handler then runs
            ' so controls that depend on auto mode follow the restored state.
            Select Case Comput.HZK_Data_Now.UseHZKAutoNormalScale '设置自动比例有效时的值
                Case 0 : Rdb_NoneNormal.Checked = True
                Case 1 : Rdb_RoughNormal.Checked = True
                Case 2 : Rdb_AccurateNormal.Checked = True
            End Select
            CheckBox_AutoHZK_CheckedChanged(sender, e)

            TextBox_AutoRadDelat.Text = Comput.HZK_Data_Now.AutoHZK_RadiusAdd.ToString
            TextBox_AutoLenDelat.Text = Comput.HZK_Data_Now.AutoHZK_CenLenAdd.ToString
            ' FixedType 0 means total length is fixed. The F box is used for Type 0 and the Y box
            ' for Type 1. Any other Type fills neither box here, and the unused box is greyed and
            ' made read-only.
            If Comput.HZK_Data_Now.FixedType = 0 Then
                If Comput.HZK_Data_Now.Type = 0 Then

                    TextBoxTotalLen_F.BringToFront()
                    TextBoxTotalLen_F.Focus()
                    TextBoxTotalLen_F.ReadOnly = False
                    TextBoxTotalLen_F.BackColor = SystemColors.Window
                    TextBoxTotalLen_Y.ReadOnly = True
                    TextBoxTotalLen_Y.BackColor = SystemColors.ButtonShadow

                    ' Assigning a number to Text relies on implicit conversion. The TextChanged
                    ' handler is then called directly so derived values are recomputed from the
                    ' fixed input.
                    TextBoxTotalLen_F.Text = Comput.HZK_Data_Now.FixedLength
                    TextBoxTotalLen_F_TextChanged(sender, e)
                End If
                If Comput.HZK_Data_Now.Type = 1 Then
                    TextBoxTotalLen_Y.BringToFront()
                    TextBoxTotalLen_Y.Focus()
                    TextBoxTotalLen_Y.ReadOnly = False
                    TextBoxTotalLen_Y.BackColor = SystemColors.Window
                    TextBoxTotalLen_F.ReadOnly = True
                    TextBoxTotalLen_F.BackColor = SystemColors.ButtonShadow

                    TextBoxTotalLen_Y.Text = Comput.HZK_Data_Now.FixedLength
                    TextBoxTotalLen_Y_TextChanged(sender, e)
                End If
            End If
            ' In FixedType 1, 2 and 3, the matching box is made writable, focused and filled. Its
            ' handler is then called, and the box is whitened after the recompute. The selection
            ' in both total-length boxes is cleared afterwards.
            If Comput.HZK_Data_Now.FixedType = 1 Then
                TextBoxLen.ReadOnly = False
                TextBoxLen.Focus()

                TextBoxLen.Text = Comput.HZK_Data_Now.FixedLength
                TextBoxLen_TextChanged(sender, e)
                TextBoxLen.BackColor = SystemColors.Window
                TextBoxTotalLen_F.SelectionLength = 0
                TextBoxTotalLen_Y.SelectionLength = 0
            End If
            ' In Load and in HZK_Date_Comput, the arc-length box takes FixedLength when FixedType
            ' is 2.
            If Comput.HZK_Data_Now.FixedType = 2 Then
                TextBoxArcLen.ReadOnly = False
                TextBoxArcLen.Focus()

                TextBoxArcLen.Text = Comput.HZK_Data_Now.FixedLength.ToString
                TextBoxArcLen_TextChanged(sender, e)
                TextBoxArcLen.BackColor = SystemColors.Window
                TextBoxTotalLen_F.SelectionLength = 0
                TextBoxTotalLen_Y.SelectionLength = 0
            End If
            ' FixedType 3 stores an angle. It is scaled by RadianToDegree for the angle box, and
            ' TextBoxArcAngle_TextChanged then works from the displayed value.
            If Comput.HZK_Data_Now.FixedType = 3 Then
                TextBoxArcAngle.ReadOnly = False
                TextBoxArcAngle.Focus()
                TextBoxArcAngle.Text = RadianToDegree * Comput.HZK_Data_Now.FixedLength
                TextBoxArcAngle_TextChanged(sender, e)
                TextBoxArcAngle.BackColor = SystemColors.Window
                TextBoxTotalLen_F.SelectionLength = 0
                TextBoxTotalLen_Y.SelectionLength = 0
            End If
            ' Sizes the form so its right edge sits 6 pixels past GroupBox11.
            Me.Width = GroupBox11.Left + GroupBox11.Width + 6

            ' With automatic diameter, both diameter boxes become read-only and the bolt combo is
            ' disabled. With manual diameter, they are editable.
            TextBoxHoleCinkDia.ReadOnly = RdbDiaAuto.Checked
            TextBoxHoleDia.ReadOnly = RdbDiaAuto.Checked
            ComboBoxBoltName.Enabled = Not RdbDiaAuto.Checked

            CheckBoxBoundaryOffsetAuto.Checked = Comput.HZK_Data_Now.AutoOffsetSideID
            ' Called directly so the offset-distance box follows the restored auto-offset
            ' checkbox.
            CheckBoxBoundaryOffsetAuto_CheckedChanged(sender, e)
            TextBoxBoundaryOffsetDist.Text = Comput.HZK_Data_Now.OffsetSideDistance.ToString

            ' Bringing ArcAngle, ArcLen and then Len forward in turn leaves TextBoxLen highest of
            ' the three.
            TextBoxArcAngle.BringToFront()
            TextBoxArcLen.BringToFront()
            TextBoxLen.BringToFront()
            ' Syncs the move-hole controls and the tab-dependent controls with the loaded state
            ' before the runtime handlers are attached.
            CheckBoxMoveHole_CheckedChanged(sender, e)
            TabControl1_SelectedIndexChanged(sender, e)
            ' These handlers are attached only after all values and colours above have been set,
            ' so loading does not trigger them. Load runs once per form instance, so each is
            ' attached once.
            AddHandler TextBoxArcLen.TextChanged, AddressOf TextBoxArcLen_TextChanged
            AddHandler TextBox_ConerRad.TextChanged, AddressOf TextBox_ConerRad_TextChanged
            AddHandler TextBox_ConerRad2.TextChanged, AddressOf TextBox_ConerRad2_TextChanged
            AddHandler TextBox_Width.TextChanged, AddressOf TextBox_Width_TextChanged
            AddHandler TextBoxArcLen.BackColorChanged, AddressOf TextBoxArcLen_BackColorChanged
            AddHandler TextBoxArcAngle.BackColorChanged, AddressOf TextBoxArcAngle_BackColorChanged
            AddHandler TextBoxLen.BackColorChanged, AddressOf TextBoLen_BackColorChanged
            AddHandler TextBoxTotalLen_F.BackColorChanged, AddressOf TextBoxTotalLen_F_BackColorChanged
            AddHandler TextBoxTotalLen_Y.BackColorChanged, AddressOf TextBoxTotalLen_Y_BackColorChanged

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' A box turning to the Window colour marks it as the active fixed input. If auto HZK is off,
    ''' the current FixedType is then copied into LocalFixedType. The other four handlers below do
    ''' the same for their own boxes.
    ''' </summary>
    Private Sub TextBoxArcLen_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBoxArcLen.BackColor = SystemColors.Window And Comput.HZK_Data_Now.AutoHZK = False Then LocalFixedType = Comput.HZK_Data_Now.FixedType
    End Sub
    Private Sub TextBoxArcAngle_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBoxArcAngle.BackColor = SystemColors.Window And Comput.HZK_Data_Now.AutoHZK = False Then LocalFixedType = Comput.HZK_Data_Now.FixedType
    End Sub
    Private Sub TextBoLen_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBoxLen.BackColor = SystemColors.Window And Comput.HZK_Data_Now.AutoHZK = False Then LocalFixedType = Comput.HZK_Data_Now.FixedType
    End Sub
    Private Sub TextBoxTotalLen_F_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBoxTotalLen_F.BackColor = SystemColors.Window And Comput.HZK_Data_Now.AutoHZK = False Then LocalFixedType = Comput.HZK_Data_Now.FixedType
    End Sub
    Private Sub TextBoxTotalLen_Y_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBoxTotalLen_Y.BackColor = SystemColors.Window And Comput.HZK_Data_Now.AutoHZK = False Then LocalFixedType = Comput.HZK_Data_Now.FixedType
    End Sub

    ''' <summary>
    ''' Greys all five length boxes first, so that only the box picked by FixedType ends up white.
    ''' Each white change raises its BackColorChanged handler once the handlers are attached.
    ''' </summary>
    Private Sub SetTextBoxBackColorAndData()

        TextBoxTotalLen_F.BackColor = SystemColors.ButtonShadow
        TextBoxTotalLen_Y.BackColor = SystemColors.ButtonShadow
        TextBoxLen.BackColor = SystemColors.ButtonShadow
        TextBoxArcLen.BackColor = SystemColors.ButtonShadow
        TextBoxArcAngle.BackColor = SystemColors.ButtonShadow
        ' Unlike Load, any Type other than 0 uses the Y box here, so Type 2 also fills
        ' TextBoxTotalLen_Y. The handlers are called with Nothing arguments.
        If Comput.HZK_Data_Now.FixedType = 0 Then
            If Comput.HZK_Data_Now.Type = 0 Then

                TextBoxTotalLen_F.Focus()
                TextBoxTotalLen_F.ReadOnly = False
                TextBoxTotalLen_F.BackColor = SystemColors.Window
                TextBoxTotalLen_Y.ReadOnly = True
                TextBoxTotalLen_Y.BackColor = SystemColors.ButtonShadow

                TextBoxTotalLen_F.Text = Comput.HZK_Data_Now.FixedLength
                TextBoxTotalLen_F_TextChanged(Nothing, Nothing)
            Else
                TextBoxTotalLen_Y.Focus()
                TextBoxTotalLen_Y.ReadOnly = False
                TextBoxTotalLen_Y.BackColor = SystemColors.Window
                TextBoxTotalLen_F.ReadOnly = True
                TextBoxTotalLen_F.BackColor = SystemColors.ButtonShadow

                TextBoxTotalLen_Y.Text = Comput.HZK_Data_Now.FixedLength
                TextBoxTotalLen_Y_TextChanged(Nothing, Nothing)
            End If
        End If
        If Comput.HZK_Data_Now.FixedType = 1 Then
            TextBoxLen.ReadOnly = False
            TextBoxLen.Focus()

            TextBoxLen.Text = Comput.HZK_Data_Now.FixedLength
            TextBoxLen_TextChanged(Nothing, Nothing)
            TextBoxLen.BackColor = SystemColors.Window
            TextBoxTotalLen_F.SelectionLength = 0
            TextBoxTotalLen_Y.SelectionLength = 0
        End If
        If Comput.HZK_Data_Now.FixedType = 2 Then
            TextBoxArcLen.ReadOnly = False
            TextBoxArcLen.Focus()
            ' Here the arc-length box is filled from ArcLengthOfCenLine, while Load and
            ' HZK_Date_Comput use FixedLength for the same case.
            TextBoxArcLen.Text = Comput.HZK_Data_Now.ArcLengthOfCenLine.ToString
            TextBoxArcLen_TextChanged(Nothing, Nothing)
            TextBoxArcLen.BackColor = SystemColors.Window
            TextBoxTotalLen_F.SelectionLength = 0
            TextBoxTotalLen_Y.SelectionLength = 0
        End If
        ' The same radians-to-degrees scaling as in Load is applied before the angle handler
        ' recomputes.
        If Comput.HZK_Data_Now.FixedType = 3 Then
            TextBoxArcAngle.ReadOnly = False
            TextBoxArcAngle.Focus()
            TextBoxArcAngle.Text = RadianToDegree * Comput.HZK_Data_Now.FixedLength
            TextBoxArcAngle_TextChanged(Nothing, Nothing)
            TextBoxArcAngle.BackColor = SystemColors.Window
            TextBoxTotalLen_F.SelectionLength = 0
            TextBoxTotalLen_Y.SelectionLength = 0
        End If
    End Sub

    Private Sub BtnCancel_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Order matters here. The radius delta is parsed from the box first, and BtnOk_Click_Sub runs
    ''' next. HZK_Date_Comput then refreshes derived values from the fixed input, and the data is
    ''' transformed back by index before the dialog closes.
    ''' </summary>
    Private Sub BtnOk_Click(sender As System.Object, e As System.EventArgs) Handles BtnOk.Click
        ' A blank radius box counts as 0; any other text is evaluated as an expression.
        If TextBox_RadDelat.Text = "" Then
            ThisRadiusDelat = 0
        Else
            ThisRadiusDelat = GetValueFromExpression(TextBox_RadDelat.Text, 0)
        End If
        BtnOk_Click_Sub()
        HZK_Date_Comput()
        Transform_HZK_Date_ByIndex_NowToLocal()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rewrites the FixedLength of the current FixedType into its box and calls that box's
    ''' TextChanged handler with Nothing arguments. Derived values are recomputed this way from the
    ''' one input the user fixed.
    ''' </summary>
    Sub HZK_Date_Comput()
        ' Like SetTextBoxBackColorAndData, this treats every non-zero Type as the Y box. It does
        ' not grey the other boxes first.
        If Comput.HZK_Data_Now.FixedType = 0 Then
            If Comput.HZK_Data_Now.Type = 0 Then

                TextBoxTotalLen_F.Focus()
                TextBoxTotalLen_F.ReadOnly = False
                TextBoxTotalLen_F.BackColor = SystemColors.Window
                TextBoxTotalLen_Y.ReadOnly = True
                TextBoxTotalLen_Y.BackColor = SystemColors.ButtonShadow

                TextBoxTotalLen_F.Text = Comput.HZK_Data_Now.FixedLength
                TextBoxTotalLen_F_TextChanged(Nothing, Nothing)
            Else
                TextBoxTotalLen_Y.Focus()
                TextBoxTotalLen_Y.ReadOnly = False
                TextBoxTotalLen_Y.BackColor = SystemColors.Window
                TextBoxTotalLen_F.ReadOnly = True
                TextBoxTotalLen_F.BackColor = SystemColors.ButtonShadow

                TextBoxTotalLen_Y.Text = Comput.HZK_Data_Now.FixedLength
                TextBoxTotalLen_Y_TextChanged(Nothing, Nothing)
            End If
        End If
        If Comput.HZK_Data_Now.FixedType = 1 Then
            TextBoxLen.ReadOnly = False
            TextBoxLen.Focus()

            TextBoxLen.Text = Comput.HZK_Data_Now.FixedLength
            TextBoxLen_TextChanged(Nothing, Nothing)
            TextBoxLen.BackColor = SystemColors.Window
            TextBoxTotalLen_F.SelectionLength = 0
            TextBoxTotalLen_Y.SelectionLength = 0
        End If
        If Comput.HZK_Data_Now.FixedType = 2 Then
            TextBoxArcLen.ReadOnly = False
            TextBoxArcLen.Focus()
            TextBoxArcLen.Text = Comput.HZK_Data_Now.FixedLength.ToString
            TextBoxArcLen_TextChanged(Nothing, Nothing)
            TextBoxArcLen.BackColor = SystemColors.Window
            TextBoxTotalLen_F.SelectionLength = 0
            TextBoxTotalLen_Y.SelectionLength = 0
        End If
        If Comput.HZK_Data_Now.FixedType = 3 Then
            TextBoxArcAngle.ReadOnly = False
            TextBoxArcAngle.Focus()
            TextBoxArcAngle.Text = RadianToDegree * Comput.HZK_Data_Now.FixedLength
            TextBoxArcAngle_TextChanged(Nothing, Nothing)
            TextBoxArcAngle.BackColor = SystemColors.Window
            TextBoxTotalLen_F.SelectionLength = 0
            TextBoxTotalLen_Y.SelectionLength = 0
        End If
    End Sub


End Class
