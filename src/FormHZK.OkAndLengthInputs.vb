' Gathers the HZK dialog's inputs into the shared HZK_Data_Now record and keeps several linked
' length boxes in step with each other. A length along the center arc can be entered as a chord
' (TextBoxLen), an arc length, an arc angle, or a total length; the total-length formula depends
' on the tab: TextBoxTotalLen_F for tab 0 and TextBoxTotalLen_Y otherwise. Focus and key handlers
' set HZK_Data_Now.FixedType to 1 or 0 to mark which box drives the others, and they grey out the
' rest. Text-change handlers convert between the boxes on the radius Radius_HZK_Now plus
' ThisRadiusDelat. BtnApply_Click reads the form through BtnOk_Click_Sub, runs HZK_Date_Comput,
' reads the form again and then refreshes the main form.
Option Compare Text
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.BlockStyler



Partial Public Class FormHZK
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every control into HZK_Data_Now and clamps values to their lower or upper limits as
    ''' it goes. CDbl and CInt throw on text that is not a number. The catch then shows the
    ''' exception text, and the fields after the failing one are not updated, so the record can end
    ''' up partly refreshed. Fields read with Val instead take the numeric prefix of the text, or 0.
    ''' </summary>
    Public Sub BtnOk_Click_Sub()

        Try

            TheMainForm.ChkHide.Checked = CheckBoxHideText.Checked

            HZK_Data_Now.Hzk_Name = TextBox_HzkName.Text
            HZK_Data_Now.HoleAddUsed = CheckBoxAddHoleInSmallHzk.Checked

            ' Floors applied below: thickness at least 3, band width at least 1, hole tip depth at
            ' least 2.
            HZK_Data_Now.HzkThickValue = CDbl(TextBoxThick.Text)
            If HZK_Data_Now.HzkThickValue < 3 Then HZK_Data_Now.HzkThickValue = 3

            HZK_Data_Now.BandWidth = CDbl(TextBoxBand.Text)
            If HZK_Data_Now.BandWidth < 1 Then HZK_Data_Now.BandWidth = 1

            HZK_Data_Now.HoleTipDepth = CDbl(TextBoxHoleDepth.Text)
            If HZK_Data_Now.HoleTipDepth < 2 Then HZK_Data_Now.HoleTipDepth = 2

            ' The thread depth is capped at the tip depth minus 1, then raised to at least 1. For
            ' example, a tip depth of 5 and a thread depth of 6 gives 4, and the box is rewritten.
            ' Because the tip depth is already at least 2, the cap is always at least 1, so both
            ' corrections cannot undo each other.
            HZK_Data_Now.HoleThreadDepth = CDbl(TextBoxThreadDepth.Text)
            If HZK_Data_Now.HoleThreadDepth > HZK_Data_Now.HoleTipDepth - 1 Then
                HZK_Data_Now.HoleThreadDepth = HZK_Data_Now.HoleTipDepth - 1
                TextBoxThreadDepth.Text = HZK_Data_Now.HoleThreadDepth.ToString
                MsgBox("攻丝深度根据底孔深度做了调整！", MsgBoxStyle.Exclamation, "提示")
            End If

            If HZK_Data_Now.HoleThreadDepth < 1 Then
                HZK_Data_Now.HoleThreadDepth = 1
                TextBoxThreadDepth.Text = "1.0"
                MsgBox("攻丝深度不能小于1毫米！", MsgBoxStyle.Exclamation, "提示")
            End If

            HZK_Data_Now.HoleDalbezoLinkDepth = CDbl(TextBoxDalbezoLinkDepth.Text)
            If HZK_Data_Now.HoleDalbezoLinkDepth < 1 Then HZK_Data_Now.HoleDalbezoLinkDepth = 1

            HZK_Data_Now.HoleDia = CDbl(TextBoxHoleDia.Text)
            HZK_Data_Now.HoleSinkDia = CDbl(TextBoxHoleCinkDia.Text)
            HZK_Data_Now.HoleBoltIndex = ComboBoxBoltName.SelectedIndex

            HZK_Data_Now.HoleEndDist = CDbl(TextBoxEndDist.Text)
            ' The hole count is at least 1 before TextBoxHoleNumCheck runs.
            HZK_Data_Now.HoleNumCount = CInt(TextBoxHoleNum.Text)
            If HZK_Data_Now.HoleNumCount < 1 Then HZK_Data_Now.HoleNumCount = 1
            TextBoxHoleNumCheck()

            ' If none of these radio buttons is checked, the previous code stays in the record.
            If RdbBotFace_Ini.Checked Then HZK_Data_Now.NormalHzkBotFaceType = 0
            If RdbBotFace_Plan.Checked Then HZK_Data_Now.NormalHzkBotFaceType = 1
            If RdbBotFace_Cone.Checked Then HZK_Data_Now.NormalHzkBotFaceType = 2

            If Rdb_Mid.Checked Then HZK_Data_Now.NormalHzkBotBoltPos = 0
            If Rdb_Start.Checked Then HZK_Data_Now.NormalHzkBotBoltPos = 1
            If Rdb_End.Checked Then HZK_Data_Now.NormalHzkBotBoltPos = 2

            If Rdb_DepthMid.Checked Then HZK_Data_Now.NormalHzkBotDepthType = 0
            If Rdb_DepthSide.Checked Then HZK_Data_Now.NormalHzkBotDepthType = 1

            If Rdb_Fang.Checked Then HZK_Data_Now.NormalHzkBotShapType = 0
            If Rdb_Yuan.Checked Then HZK_Data_Now.NormalHzkBotShapType = 1

            ' Val returns 0 for non-numeric text, so the 0.5 floor also covers bad input.
            HZK_Data_Now.NormalHzkBotHoleDiameter = Val(TextBoxBottomDia.Text)
            If HZK_Data_Now.NormalHzkBotHoleDiameter < 0.5 Then HZK_Data_Now.NormalHzkBotHoleDiameter = 0.5

            ' The drill tip angle is clamped to the range 15 to 180.
            TheDrillToolTipAngle = Val(TextBoxDrillToolTipAngle.Text)
            If TheDrillToolTipAngle < 15.0 Then TheDrillToolTipAngle = 15
            If TheDrillToolTipAngle > 180 Then TheDrillToolTipAngle = 180

            HZK_Data_Now.HoleNumManu = RdbNumManu.Checked
            HZK_Data_Now.HoleDiaManu = RdbDiaManu.Checked

            HZK_Data_Now.HoleBoltToDraw = CheckBoxDrawHole.Checked
            HZK_Data_Now.CreateNormalHzk = CheckBoxCreateNormalHzk.Checked

            HZK_Data_Now.NormalHzkDepth = Val(TextBoxNormalHzkDepth.Text)
            HZK_Data_Now.NormalHzkBotBoltLen = Val(TextBoxNormalHzkBotBoltLen.Text)
            HZK_Data_Now.NormalHzkBotBoltWidth = Val(TextBoxNormalHzkBotBoltWidth.Text)
            HZK_Data_Now.NormalHzkBotBoltDepth = Val(TextBoxNormalHzkBotBoltDepth.Text)

            HZK_Data_Now.HzkDefaultLayerID = RdbLayerDefault.Checked
            HZK_Data_Now.HzkLayer = CInt(TextBoxHzkLayer.Text)
            ' In a single-line If, both statements after Then are conditional, so the box is
            ' rewritten only when the layer is clamped into the range 1 to 256.
            If HZK_Data_Now.HzkLayer < 1 Then HZK_Data_Now.HzkLayer = 1 : TextBoxHzkLayer.Text = 1.ToString
            If HZK_Data_Now.HzkLayer > 256 Then HZK_Data_Now.HzkLayer = 256 : TextBoxHzkLayer.Text = 256.ToString

            ' Type comes from the selected tab. It is read before FixedLength below, which depends
            ' on it.
            HZK_Data_Now.Type = TabControl1.SelectedIndex

            ' The _Bak copies keep the values as the user entered them.
            HZK_Data_Now.ArcLengthOfCenLine = CDbl(TextBoxArcLen.Text)
            HZK_Data_Now.ArcLengthOfCenLine_Bak = HZK_Data_Now.ArcLengthOfCenLine

            HZK_Data_Now.Width = CDbl(TextBox_Width.Text)
            HZK_Data_Now.Width_Bak = HZK_Data_Now.Width
            HZK_Data_Now.CornerRadius = CDbl(TextBox_ConerRad.Text)
            HZK_Data_Now.CornerRadius2 = CDbl(TextBox_ConerRad2.Text)

            HZK_Data_Now.Left_Right_Angle = Val(TextBoxLeftRightAngle.Text)

            ' RadiusDelat and ArcLenDelat are stored as raw text and evaluated later by
            ' GetValueFromExpression, so they can hold expressions rather than plain numbers.
            HZK_Data_Now.RadiusDelat = TextBox_RadDelat.Text
            HZK_Data_Now.AngleDelat = CDbl(TextBox_AngDelat.Text)
            HZK_Data_Now.UseArcLenDelat = ChkBoxArcLenLock.Checked
            HZK_Data_Now.ArcLenDelat = TextBox_LockArcLen.Text
            HZK_Data_Now.DrawCenterLine = ChkHZK_CenLine.Checked
            HZK_Data_Now.CenterLineExten = CDbl(TextBox_CenExten.Text)

            HZK_Data_Now.CenterRadius = Radius_HZK_Now
            ' The format shows at least one decimal and up to nine more, for example 100 shows as
            ' 100.0.
            TextBoxCenRadius.Text = Format(HZK_Data_Now.CenterRadius, "0.0########")
            HZK_Data_Now.ArcArrayNum = CInt(TextBoxArcArrayNum.Text)
            If HZK_Data_Now.ArcArrayNum < 1 Then HZK_Data_Now.ArcArrayNum = 1
            HZK_Data_Now.ArcArrayLen = CDbl(TextBoxArcArrayLen.Text)

            HZK_Data_Now.BoundaryCount = CInt(TextBox_BoundNum.Text)
            If HZK_Data_Now.BoundaryCount < 1 Then HZK_Data_Now.BoundaryCount = 1
            HZK_Data_Now.BoundaryOffset = CDbl(TextBox_BoundOffset.Text)
            ' The boundary offset is forced to be non-positive, so an entry of 2 is stored as -2.
            If HZK_Data_Now.BoundaryOffset > 0 Then HZK_Data_Now.BoundaryOffset = -HZK_Data_Now.BoundaryOffset

            HZK_Data_Now.Hzk_AutoUpd = CheckBox_Upd.Checked
            HZK_Data_Now.AutoHZK = CheckBox_AutoHZK.Checked

            If CheckBoxVirtual.Checked Then HZK_Data_Now.VirtualHzk = 1 Else HZK_Data_Now.VirtualHzk = 0
            HZK_Data_Now.HzkToLine = CheckBoxHzkToLine.Checked


            HZK_Data_Now.DrawDalbezoSection = CheckBoxDrawSection.Checked
            HZK_Data_Now.GetDalbezoSectionData = CheckBoxOnlyGetHzkSectionData.Checked

            HZK_Data_Now.DrawQiCao = CheckBoxDrawQiCao.Checked
            HZK_Data_Now.DrawDalbezoQiCao = CheckBoxDrawDalbezoQiCao.Checked


            HZK_Data_Now.VentSideWidth = Val(TextBox_SideWidth.Text)
            HZK_Data_Now.VentSlotWidth = Val(TextBox_SlotWidth.Text)
            ' The vent widths are also copied to the shared floor width variables, which
            ' BtnApply_Click may adjust later.
            HzkDalbezoFloorSideWidth = HZK_Data_Now.VentSideWidth
            HzkDalbezoFloorSlotWidth = HZK_Data_Now.VentSlotWidth


            If RdbSideWidthFixed.Checked Then HZK_Data_Now.VentFixedType = 0 Else HZK_Data_Now.VentFixedType = 1


            HZK_Data_Now.HoleMove = CheckBoxMoveHole.Checked
            ' Moving holes is turned off whenever AutoHZK is checked, whatever the checkbox says.
            If CheckBox_AutoHZK.Checked Then HZK_Data_Now.HoleMove = False


            ' Select Case True takes the first checked button; if none is checked, the previous
            ' scale code stays.
            Select Case True
                Case Rdb_NoneNormal.Checked : HZK_Data_Now.UseHZKAutoNormalScale = 0
                Case Rdb_RoughNormal.Checked : HZK_Data_Now.UseHZKAutoNormalScale = 1
                Case Rdb_AccurateNormal.Checked : HZK_Data_Now.UseHZKAutoNormalScale = 2
            End Select


            HZK_Data_Now.AutoHZK_RadiusAdd = CDbl(TextBox_AutoRadDelat.Text)
            HZK_Data_Now.AutoHZK_CenLenAdd = CDbl(TextBox_AutoLenDelat.Text)


            HZK_Data_Now.FullCircleDia = CDbl(TextBox_FullCircle.Text)

            ' FixedType records which length box the user last took control of, and it picks the
            ' source of FixedLength.
            If HZK_Data_Now.FixedType = 0 Then

                If HZK_Data_Now.Type = 0 Then
                    HZK_Data_Now.FixedLength = CDbl(TextBoxTotalLen_F.Text)
                Else
                    HZK_Data_Now.FixedLength = CDbl(TextBoxTotalLen_Y.Text)
                End If

            End If

            If HZK_Data_Now.FixedType = 1 Then
                HZK_Data_Now.FixedLength = CDbl(TextBoxLen.Text)
            End If


            If HZK_Data_Now.FixedType = 2 Then
                ' The handler is called directly so the chord, angle and total boxes match the arc
                ' length before it is read.
                Call TextBoxArcLen_TextChanged(Nothing, Nothing)
                HZK_Data_Now.FixedLength = CDbl(TextBoxArcLen.Text)
            End If



            If HZK_Data_Now.FixedType = 3 Then
                ' The arc angle box holds degrees, and multiplying by PiDivBy180 stores
                ' FixedLength in radians.
                HZK_Data_Now.FixedLength = CDbl(TextBoxArcAngle.Text) * PiDivBy180
            End If


            ' When the arc length is locked, the angle step is that arc length divided by the
            ' offset radius, scaled by RadianToDegree. For example, an arc of 10 on a center
            ' radius of 95 with an offset of 5 gives 0.1 radian. The recomputed value replaces
            ' what the user typed in TextBox_AngDelat.
            If HZK_Data_Now.UseArcLenDelat Then
                HZK_Data_Now.AngleDelat = RadianToDegree * GetValueFromExpression(HZK_Data_Now.ArcLenDelat, 0) / (HZK_Data_Now.CenterRadius + GetValueFromExpression(HZK_Data_Now.RadiusDelat, 0))
                TextBox_AngDelat.Text = HZK_Data_Now.AngleDelat.ToString
            End If


            HZK_Data_Now.HoleAddDist = Val(TextBoxAddSmallHzkHole.Text)
            HZK_Data_Now.AutoOffsetSideID = CheckBoxBoundaryOffsetAuto.Checked
            HZK_Data_Now.OffsetSideDistance = Val(TextBoxBoundaryOffsetDist.Text)

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Derives the chord, the angle and the active total length from the arc length on radius
    ''' Radius_HZK_Now plus ThisRadiusDelat. For example, with a radius of 100 and an arc of 30, the
    ''' angle is 0.3 rad (about 17.19°) and the chord is 200·sin(0.15), about 29.89. This method has
    ''' no Handles clause, so it runs only while it is attached through AddHandler, or when it is
    ''' called directly from BtnOk_Click_Sub.
    ''' </summary>
    Private Sub TextBoxArcLen_TextChanged(sender As Object, e As EventArgs)

        Dim LenDelat As Double


        Try
            LenDelat = CDbl(TextBoxArcLen.Text)
        Catch ex As Exception
            ' Unparsable text falls back to an arc length of 30.
            LenDelat = 30
        End Try


        If LenDelat < 0 Then Return


        Dim AngleDelat As Double
        Try

            AngleDelat = LenDelat / (Radius_HZK_Now + ThisRadiusDelat)

            ' Boxes that have focus are skipped so the user's typing in them is not overwritten.
            If Not TextBoxLen.Focused Then TextBoxLen.Text = (2 * (Radius_HZK_Now + ThisRadiusDelat) * Sin(0.5 * AngleDelat)).ToString


            If Not TextBoxArcAngle.Focused Then TextBoxArcAngle.Text = RadianToDegree * AngleDelat


            If HZK_Data_Now.Type = 1 Then
                ' Both total-length focus handlers paint both total boxes in Window color. So
                ' while FixedType 0 is being edited, this method leaves the total boxes alone.
                If TextBoxTotalLen_Y.BackColor = SystemColors.Window Then Exit Sub
                Dim ArcLenDelat_ As Double = GetHzkArcLen__From_TotalArcLen(LenDelat, Radius_HZK_Now + ThisRadiusDelat, 0.5 * HZK_Data_Now.Width)

                Dim AngleDelat_ As Double = ArcLenDelat_ / (Radius_HZK_Now + ThisRadiusDelat)

                ' For tab 1, the center arc length is converted by GetHzkArcLen__From_TotalArcLen
                ' with half the width, and the total is the resulting chord plus the full width.
                TextBoxTotalLen_Y.Text = (2 * (Radius_HZK_Now + ThisRadiusDelat) * Sin(0.5 * AngleDelat_) + HZK_Data_Now.Width).ToString
            End If


            If HZK_Data_Now.Type = 0 Then

                If TextBoxTotalLen_F.BackColor = SystemColors.Window Then Exit Sub
                Dim TotalLen As Double

                ' For tab 0, the chord is measured on the radius through the corner centers, with
                ' each corner's angle Af removed. For example, with an offset radius of 100, a
                ' width of 10, a corner radius of 5 and an arc of 30: LineRad is 100, Af is
                ' asin(0.05), about 0.05, the chord is 200·sin(0.09998), about 19.96, and the
                ' total is about 29.96.
                Dim LineRad = Radius_HZK_Now + ThisRadiusDelat + 0.5 * HZK_Data_Now.Width - HZK_Data_Now.CornerRadius
                Dim Af = Asin(HZK_Data_Now.CornerRadius / LineRad)

                Dim AngleDelat_ As Double = AngleDelat - 2 * Af

                TotalLen = 2 * LineRad * Sin(0.5 * AngleDelat_)


                TextBoxTotalLen_F.Text = (TotalLen + 2 * HZK_Data_Now.CornerRadius).ToString
            End If

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Only the middle mouse button opens the expression input. An empty result leaves the box
    ''' unchanged.
    ''' </summary>
    Private Sub TextBox_RadDelat_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBox_RadDelat.MouseDown

        If e.Button <> Windows.Forms.MouseButtons.Middle Then Exit Sub


        Call SetTextBoxExpress("半径偏移", TextBox_RadDelat, Me)

        If InputExpressString <> "" Then
            TextBox_RadDelat.Text = InputExpressString
        End If

    End Sub

    ''' <summary>
    ''' Keeps ThisRadiusDelat current, because the length conversions read it: empty text gives 0.
    ''' If the expression fails to evaluate, the previous value is kept.
    ''' </summary>
    Private Sub TextBox_RadDelat_TextChanged(sender As Object, e As EventArgs) Handles TextBox_RadDelat.TextChanged


        Try

            If TextBox_RadDelat.Text = "" Then

                ThisRadiusDelat = 0

            Else
                ThisRadiusDelat = GetValueFromExpression(TextBox_RadDelat.Text, 0)

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Makes the chord box the driver (FixedType 1), leaves only it editable and greys out the
    ''' other length boxes.
    ''' </summary>
    Private Sub TextBoxLen_GotFocus(sender As Object, e As EventArgs) Handles TextBoxLen.GotFocus


        HZK_Data_Now.FixedType = 1

        TextBoxTotalLen_Y.ReadOnly = True
        TextBoxTotalLen_Y.BackColor = SystemColors.ButtonShadow

        TextBoxTotalLen_F.ReadOnly = True
        TextBoxTotalLen_F.BackColor = SystemColors.ButtonShadow

        TextBoxLen.ReadOnly = False
        TextBoxLen.BackColor = SystemColors.Window

        TextBoxArcLen.ReadOnly = True
        TextBoxArcLen.BackColor = SystemColors.ButtonShadow
        TextBoxArcAngle.ReadOnly = True
        TextBoxArcAngle.BackColor = SystemColors.ButtonShadow

    End Sub


    ''' <summary>
    ''' Converts a chord to the arc length on the offset radius: arc = 2·asin(chord/2 /
    ''' radius)·radius. For example, a chord of 29.89 on a radius of 100 gives an arc of about 30. A
    ''' chord longer than the diameter makes Asin return NaN, and the method stops. Empty text
    ''' counts as 0.
    ''' </summary>
    Private Sub TextBoxLen_TextChanged(sender As Object, e As EventArgs) Handles TextBoxLen.TextChanged

        Dim LenDelat As Double

        Try
            If TextBoxLen.Text = "" Then
                LenDelat = 0
            Else
                LenDelat = CDbl(TextBoxLen.Text)
            End If

            Dim AngleDelatOneSide As Double
            Dim AngleDelat As Double


            AngleDelatOneSide = Math.Asin(0.5 * LenDelat / (Radius_HZK_Now + ThisRadiusDelat))
            If Double.IsNaN(AngleDelatOneSide) Then Exit Sub

            AngleDelat = 2 * AngleDelatOneSide * (Radius_HZK_Now + ThisRadiusDelat)

            If Not TextBoxArcLen.Focused Then
                ' The arc handler is detached while the arc box is written, so it does not rewrite
                ' this chord box in the middle of typing. It is attached again afterwards.
                RemoveHandler TextBoxArcLen.TextChanged, AddressOf TextBoxArcLen_TextChanged
                TextBoxArcLen.Text = AngleDelat.ToString
                AddHandler TextBoxArcLen.TextChanged, AddressOf TextBoxArcLen_TextChanged
            End If


        Catch ex As Exception

        End Try




    End Sub

    ''' <summary>
    ''' Does the same as the GotFocus/Click handler, so a key press also makes the tab-1 total box
    ''' the driver (FixedType 0).
    ''' </summary>
    Private Sub TextBoxTotalLen_Y_KeyDown(sender As Object, e As EventArgs) Handles TextBoxTotalLen_Y.KeyDown

        HZK_Data_Now.FixedType = 0
        TextBoxTotalLen_Y.ReadOnly = False
        TextBoxTotalLen_Y.BackColor = SystemColors.Window

        TextBoxTotalLen_F.ReadOnly = True
        TextBoxTotalLen_F.BackColor = SystemColors.Window

        TextBoxLen.ReadOnly = True
        TextBoxLen.BackColor = SystemColors.ButtonShadow

        TextBoxArcLen.ReadOnly = True
        TextBoxArcLen.BackColor = SystemColors.ButtonShadow
        TextBoxArcAngle.ReadOnly = True
        TextBoxArcAngle.BackColor = SystemColors.ButtonShadow

    End Sub


    ''' <summary>
    ''' Makes TextBoxTotalLen_Y the editable driver. The other total box stays read-only but keeps
    ''' the Window color, which makes TextBoxArcLen_TextChanged skip both total boxes.
    ''' </summary>
    Private Sub TextBoxTotalLen_Y_GotFocus(sender As Object, e As EventArgs) Handles TextBoxTotalLen_Y.GotFocus, TextBoxTotalLen_Y.Click


        HZK_Data_Now.FixedType = 0
        TextBoxTotalLen_Y.ReadOnly = False
        TextBoxTotalLen_Y.BackColor = SystemColors.Window

        TextBoxTotalLen_F.ReadOnly = True
        TextBoxTotalLen_F.BackColor = SystemColors.Window

        TextBoxLen.ReadOnly = True
        TextBoxLen.BackColor = SystemColors.ButtonShadow

        TextBoxArcLen.ReadOnly = True
        TextBoxArcLen.BackColor = SystemColors.ButtonShadow
        TextBoxArcAngle.ReadOnly = True
        TextBoxArcAngle.BackColor = SystemColors.ButtonShadow

    End Sub

    ''' <summary>
    ''' Inverse of the tab-1 branch of TextBoxArcLen_TextChanged. The width is taken off the total,
    ''' the remaining chord is turned into an arc on the offset radius, and
    ''' GetHzkTotalArcLen_From_ArcLen converts that arc with half the width. A total shorter than
    ''' the width is ignored.
    ''' </summary>
    Private Sub TextBoxTotalLen_Y_TextChanged(sender As Object, e As EventArgs) Handles TextBoxTotalLen_Y.TextChanged

        Dim TotalLen As Double

        Try
            If TextBoxTotalLen_Y.Text = "" Then
                TotalLen = 0
            Else
                TotalLen = CDbl(TextBoxTotalLen_Y.Text)
            End If

            Dim LenDelat As Double = TotalLen - HZK_Data_Now.Width

            If LenDelat < 0 Then Exit Sub

            Dim AngleDelatOneSide As Double
            Dim AngleDelat As Double


            AngleDelatOneSide = Math.Asin(0.5 * LenDelat / (Radius_HZK_Now + ThisRadiusDelat))

            ' Despite its name, AngleDelat holds an arc length here, because the angle is
            ' multiplied by the radius.
            AngleDelat = 2 * AngleDelatOneSide * (Radius_HZK_Now + ThisRadiusDelat)

            If Not TextBoxArcLen.Focused Then
                RemoveHandler TextBoxArcLen.TextChanged, AddressOf TextBoxArcLen_TextChanged
                TextBoxArcLen.Text = GetHzkTotalArcLen_From_ArcLen(AngleDelat, Radius_HZK_Now + ThisRadiusDelat, 0.5 * HZK_Data_Now.Width).ToString

                AddHandler TextBoxArcLen.TextChanged, AddressOf TextBoxArcLen_TextChanged
            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Does the same as the GotFocus/Click handler for the tab-0 total box.
    ''' </summary>
    Private Sub TextBoxTotalLen_F_KeyDown(sender As Object, e As EventArgs) Handles TextBoxTotalLen_F.KeyDown

        HZK_Data_Now.FixedType = 0
        TextBoxTotalLen_Y.ReadOnly = True
        TextBoxTotalLen_Y.BackColor = SystemColors.Window

        TextBoxTotalLen_F.ReadOnly = False
        TextBoxTotalLen_F.BackColor = SystemColors.Window

        TextBoxLen.ReadOnly = True
        TextBoxLen.BackColor = SystemColors.ButtonShadow

        TextBoxArcLen.ReadOnly = True
        TextBoxArcLen.BackColor = SystemColors.ButtonShadow
        TextBoxArcAngle.ReadOnly = True
        TextBoxArcAngle.BackColor = SystemColors.ButtonShadow

    End Sub

    ''' <summary>
    ''' Makes TextBoxTotalLen_F the editable driver (FixedType 0) and greys out the chord, arc
    ''' length and angle boxes.
    ''' </summary>
    Private Sub TextBoxTotalLen_F_GotFocus(sender As Object, e As EventArgs) Handles TextBoxTotalLen_F.GotFocus, TextBoxTotalLen_F.Click

        HZK_Data_Now.FixedType = 0
        TextBoxTotalLen_Y.ReadOnly = True
        TextBoxTotalLen_Y.BackColor = SystemColors.Window

        TextBoxTotalLen_F.ReadOnly = False
        TextBoxTotalLen_F.BackColor = SystemColors.Window

        TextBoxLen.ReadOnly = True
        TextBoxLen.BackColor = SystemColors.ButtonShadow

        TextBoxArcLen.ReadOnly = True
        TextBoxArcLen.BackColor = SystemColors.ButtonShadow
        TextBoxArcAngle.ReadOnly = True
        TextBoxArcAngle.BackColor = SystemColors.ButtonShadow

    End Sub

    ''' <summary>
    ''' Inverse of the tab-0 branch of TextBoxArcLen_TextChanged: arc = 2·(asin((total − 2·Rc)/2 /
    ''' Rin) + asin(Rc / Rin))·radius, with Rin = radius + W/2 − Rc. With the numbers from that
    ''' branch, a total of 29.96 gives back about 30. Totals below three corner radii are ignored.
    ''' </summary>
    Private Sub TextBoxTotalLen_F_TextChanged(sender As Object, e As EventArgs) Handles TextBoxTotalLen_F.TextChanged


        Dim TotalLen As Double

        Try
            If TextBoxTotalLen_F.Text = "" Then
                TotalLen = 0
            Else
                TotalLen = CDbl(TextBoxTotalLen_F.Text)
            End If

            If TotalLen < 3 * HZK_Data_Now.CornerRadius Then Exit Sub

            Dim AngleDelatOneSide As Double
            Dim AngleDelat As Double

            Dim Rect_Inside_R_ As Double = Radius_HZK_Now + ThisRadiusDelat + 0.5 * HZK_Data_Now.Width - HZK_Data_Now.CornerRadius

            Dim LenDelat As Double = TotalLen - 2 * HZK_Data_Now.CornerRadius

            AngleDelatOneSide = Math.Asin(0.5 * LenDelat / Rect_Inside_R_)

            Dim Af As Double = Asin(HZK_Data_Now.CornerRadius / Rect_Inside_R_)

            AngleDelat = 2 * (AngleDelatOneSide + Af) * (Radius_HZK_Now + ThisRadiusDelat)

            If Not TextBoxArcLen.Focused Then

                RemoveHandler TextBoxArcLen.TextChanged, AddressOf TextBoxArcLen_TextChanged
                TextBoxArcLen.Text = AngleDelat.ToString
                AddHandler TextBoxArcLen.TextChanged, AddressOf TextBoxArcLen_TextChanged

            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Applies the dialog without closing it. The auto-update checkbox state is saved first and
    ''' restored into both the record and the checkbox at the end.
    ''' </summary>
    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click

        Dim ApplyUpd As Boolean = CheckBox_Upd.Checked


        Try

            ' ThisRadiusDelat is refreshed first, so the read below and the computation use the
            ' current offset.
            If TextBox_RadDelat.Text = "" Then
                ThisRadiusDelat = 0
            Else
                ThisRadiusDelat = GetValueFromExpression(TextBox_RadDelat.Text, 0)
            End If

            BtnOk_Click_Sub()
            HZK_Date_Comput()

            HZK_Data_Now.Hzk_AutoUpd = False
            ' Reads the controls again after HZK_Date_Comput.
            BtnOk_Click_Sub()


            ' When the slot width is fixed, each side gets half of what remains of the entered
            ' width, with VentSideWidth as the minimum. For example, a width of 20 and a slot of 8
            ' give 6, which is raised to 7 if VentSideWidth is 7.
            If HZK_Data_Now.VentFixedType = 1 Then

                HzkDalbezoFloorSideWidth = 0.5 * (HZK_Data_Now.Width_Bak - HzkDalbezoFloorSlotWidth)

                If HzkDalbezoFloorSideWidth < HZK_Data_Now.VentSideWidth Then HzkDalbezoFloorSideWidth = HZK_Data_Now.VentSideWidth
            End If


            Transform_HZK_Date_ByIndex_NowToLocal()

            ' The bolt name is chosen automatically only when holes are drawn and the combo box is
            ' disabled.
            If CheckBoxDrawHole.Checked And Not ComboBoxBoltName.Enabled Then
                AutoSetBoltName()
            End If

            gate.TheMainForm.StartTypeUpdateArcText()

            ' With AutoHZK on, the window position is saved and the form is reloaded through
            ' FormHZK_Load after the data is transformed.
            If HZK_Data_Now.AutoHZK Then

                TheWindowLocation.HZK_Form_Left = Me.Left
                TheWindowLocation.HZK_Form_Top = Me.Top

                Transform_Local_To_Now()

                Call FormHZK_Load(sender, e)

            End If


            HZK_Data_Now.Hzk_AutoUpd = ApplyUpd
            CheckBox_Upd.Checked = ApplyUpd


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub


End Class
