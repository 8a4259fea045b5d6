' Supports the vent-line and vent-hole dialog by finding an existing vent group (from a picked
' member curve or from a group tag), restoring its stored values and highlighting its curves. It
' also sets up and tears down the dialog, reads the vent-line parameters from the text boxes,
' writes them back as user attributes on a group, and builds one radial vent line split into
' pieces around text items. The lookup routines, the delete button and the trimming routine share
' the module-level arrays TheAirVentHoleTag and TheAirVentLineTag, each with an index where -1
' means empty. Load must run before these routines because it sizes TheAirVentHoleTag and resets
' both indexes, and FormClosed undoes what Load did to the main form.
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Gateway
Imports NXOpen.BlockStyler
Imports NXOpen.Preferences
Imports NXOpenUI
Imports System.Drawing.Imaging
Partial Public Class FormVentLine
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks NX for the group that owns the picked curve and, if there is one, restores its stored
    ''' values and loads every member into TheAirVentHoleTag. Exceptions are swallowed, so a caller
    ''' can tell that no group was loaded only from TheAirVentHoleIndex staying -1.
    ''' </summary>
    Sub GetHoleGroupByMemberCurve(ByVal ThisCurveTag As Tag)
        Dim TheGroupObj As NXObject = Nothing
        ' Reset before the Try, so a curve without a group, or a failed NX call, leaves no stale
        ' index for BtnDeleteAirHole_Click to act on.
        TheAirVentHoleIndex = -1
        Try
            Dim TheGroupTag As Tag = Nothing
            ufSess.Group.AskGroupOfTag(ThisCurveTag, TheGroupTag)
            ' A Nothing tag means the curve belongs to no group, and in that case nothing below
            ' runs.
            If TheGroupTag <> Nothing Then
                TheGroupObj = NXObjectManager.Get(TheGroupTag)
                ' The base name is the group name with "_Group" removed everywhere in it, for
                ' example "Vent1_Group" becomes "Vent1".
                TheVentHoleCurveBaseName = TheGroupObj.Name.Replace("_Group", "")
                GetCurveAttribute_VentHole(TheGroupObj)
                TheAirVentHoleIndex = -1
                TheAirVentHoleTag = Nothing
                ' AskGroupData replaces the whole tag array with the group's members and returns
                ' their count, not a last index.
                ufSess.Group.AskGroupData(TheGroupTag, TheAirVentHoleTag, TheAirVentHoleIndex)
                ' Turns the count into the last valid index, for example 4 members give 3, and 0
                ' members give -1 (empty).
                TheAirVentHoleIndex = TheAirVentHoleIndex - 1
                SetObjectHighLight(TheAirVentHoleTag, TheAirVentHoleIndex, CurveKeepHighLight)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same lookup as the hole version, but it fills the vent-line name, attributes,
    ''' TheAirVentLineTag and TheAirVentLineIndex instead.
    ''' </summary>
    Sub GetLineGroupByMemberCurve(ByVal ThisCurveTag As Tag)
        Dim TheGroupObj As NXObject = Nothing
        TheAirVentLineIndex = -1
        Try
            Dim TheGroupTag As Tag = Nothing
            ufSess.Group.AskGroupOfTag(ThisCurveTag, TheGroupTag)
            If TheGroupTag <> Nothing Then
                TheGroupObj = NXObjectManager.Get(TheGroupTag)
                TheVentLineCurveBaseName = TheGroupObj.Name.Replace("_Group", "")
                GetCurveAttribute_VentLine(TheGroupObj)
                TheAirVentLineIndex = -1
                TheAirVentLineTag = Nothing
                ufSess.Group.AskGroupData(TheGroupTag, TheAirVentLineTag, TheAirVentLineIndex)
                TheAirVentLineIndex = TheAirVentLineIndex - 1
                SetObjectHighLight(TheAirVentLineTag, TheAirVentLineIndex, CurveKeepHighLight)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads a hole group when the group tag is already known. Unlike the member-curve version, it
    ''' also collects the group's add-curve boundaries into LocalAddCurveTag and LocalAddCurveIndex.
    ''' </summary>
    Sub GetHoleGroupByGroupTag(ByVal ThisGroupTag As Tag)
        Dim TheGroupObj As NXObject = Nothing
        TheAirVentHoleIndex = -1
        Try

            If ThisGroupTag <> Nothing Then
                TheGroupObj = NXObjectManager.Get(ThisGroupTag)
                TheVentHoleCurveBaseName = TheGroupObj.Name.Replace("_Group", "")
                GetCurveAttribute_VentHole(TheGroupObj)

                ' The boundaries are stored under the fixed title "TheManuVentBoundaryTitle". The
                ' same title is used by the line version below.
                GetAddCurveBoundaryByGroupObj(TheGroupObj, "TheManuVentBoundaryTitle", LocalAddCurveTag, LocalAddCurveIndex)

                TheAirVentHoleIndex = -1
                TheAirVentHoleTag = Nothing
                ufSess.Group.AskGroupData(ThisGroupTag, TheAirVentHoleTag, TheAirVentHoleIndex)
                TheAirVentHoleIndex = TheAirVentHoleIndex - 1
                SetObjectHighLight(TheAirVentHoleTag, TheAirVentHoleIndex, CurveKeepHighLight)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Line counterpart of GetHoleGroupByGroupTag. Here the boundary curves are read before the
    ''' vent-line attributes.
    ''' </summary>
    Sub GetLineGroupByGroupTag(ByVal ThisGroupTag As Tag)
        Dim TheGroupObj As NXObject = Nothing
        TheAirVentLineIndex = -1
        Try
            If ThisGroupTag <> Nothing Then
                TheGroupObj = NXObjectManager.Get(ThisGroupTag)
                TheVentLineCurveBaseName = TheGroupObj.Name.Replace("_Group", "")
                GetAddCurveBoundaryByGroupObj(TheGroupObj, "TheManuVentBoundaryTitle", LocalAddCurveTag, LocalAddCurveIndex)
                GetCurveAttribute_VentLine(TheGroupObj)
                TheAirVentLineIndex = -1
                TheAirVentLineTag = Nothing
                ufSess.Group.AskGroupData(ThisGroupTag, TheAirVentLineTag, TheAirVentLineIndex)
                TheAirVentLineIndex = TheAirVentLineIndex - 1
                SetObjectHighLight(TheAirVentLineTag, TheAirVentLineIndex, CurveKeepHighLight)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The main form is disabled and hidden so only this dialog takes input.
    ''' FormVentLine_FormClosed restores it.
    ''' </summary>
    Private Sub FormVentLine_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '当前界面装载
        TheMainForm.Enabled = False
        TheMainForm.Visible = False
        Me.BringToFront()
        ' DrawToLayerType selects the target layer: 0 gives the work layer, 1 the custom layer, 2
        ' the owner's layer. Any other value leaves ObjLayer as it was.
        Select Case DrawToLayerType
            Case 0
                ObjLayer = NX_OBJ_Work_Layer
            Case 1
                ObjLayer = CustomLayerToDraw
            Case 2
                ObjLayer = ObjOwnerLayer
        End Select
        ' Empties the add-curve list and sizes its array to TheTextFillBoundaryIndex before any
        ' group lookup fills it.
        LocalAddCurveIndex = -1
        ReDim LocalAddCurveTag(TheTextFillBoundaryIndex)
        ' Maps the sixteen radius boxes and hole check boxes into arrays so they can be reached by
        ' index 0 to 15.
        LocalTextBox_Radius(0) = TextBox_00 : LocalCheckBox(0) = CheckBox_Hole_00
        LocalTextBox_Radius(1) = TextBox_01 : LocalCheckBox(1) = CheckBox_Hole_01
        LocalTextBox_Radius(2) = TextBox_02 : LocalCheckBox(2) = CheckBox_Hole_02
        LocalTextBox_Radius(3) = TextBox_03 : LocalCheckBox(3) = CheckBox_Hole_03
        LocalTextBox_Radius(4) = TextBox_04 : LocalCheckBox(4) = CheckBox_Hole_04
        LocalTextBox_Radius(5) = TextBox_05 : LocalCheckBox(5) = CheckBox_Hole_05
        LocalTextBox_Radius(6) = TextBox_06 : LocalCheckBox(6) = CheckBox_Hole_06
        LocalTextBox_Radius(7) = TextBox_07 : LocalCheckBox(7) = CheckBox_Hole_07
        LocalTextBox_Radius(8) = TextBox_08 : LocalCheckBox(8) = CheckBox_Hole_08
        LocalTextBox_Radius(9) = TextBox_09 : LocalCheckBox(9) = CheckBox_Hole_09
        LocalTextBox_Radius(10) = TextBox_10 : LocalCheckBox(10) = CheckBox_Hole_10
        LocalTextBox_Radius(11) = TextBox_11 : LocalCheckBox(11) = CheckBox_Hole_11
        LocalTextBox_Radius(12) = TextBox_12 : LocalCheckBox(12) = CheckBox_Hole_12
        LocalTextBox_Radius(13) = TextBox_13 : LocalCheckBox(13) = CheckBox_Hole_13
        LocalTextBox_Radius(14) = TextBox_14 : LocalCheckBox(14) = CheckBox_Hole_14
        LocalTextBox_Radius(15) = TextBox_15 : LocalCheckBox(15) = CheckBox_Hole_15

        ' Runs before the colour lookups and before TextBox_X/Y/Z are read below, so those reads
        ' see whatever this call puts into the controls.
        ReadInterFaceDate()

        ' Converts each configured RGB value into the closest colour index of the current display
        ' palette, which NX objects need instead of RGB.
        ufSess.Disp.AskClosestColor(0, TextColorRgb, 1, TheTextColor)              '3D模式字符颜色
        ufSess.Disp.AskClosestColor(0, CenLineColorRgb, 1, TheCenterLineColor)
        ufSess.Disp.AskClosestColor(0, FillColorRgb, 1, TheFillColor)          '3D模式字符填充颜色
        ufSess.Disp.AskClosestColor(0, BoundaryColorRgb, 1, TheBoundaryColor)         '3D模式字符外边颜色
        ufSess.Disp.AskClosestColor(0, Text3DColorRgb, 1, The3DFaceTextColor)            '3D模式面字符颜色（三键螺钉，PUSHON等是文字通孔）
        ufSess.Disp.AskClosestColor(0, SinkHoleColorRgb, 1, TheSinkHoleColor)             '沉孔颜色
        ufSess.Disp.AskClosestColor(0, HoleColorRgb, 1, TheHoleColor)                            '钻孔颜色
        ufSess.Disp.AskClosestColor(0, MHoleColorRgb, 1, TheMHoleColor)                 '牧丁孔颜色（可通丝）
        ufSess.Disp.AskClosestColor(0, VentLineColorRgb, 1, TheVentLineColor)                 '排气缝颜色
        ufSess.Disp.AskClosestColor(0, VentHoleColorRgb, 1, TheVentHoleColor)                 '排气孔颜色


        ' The hole tag array starts at VentHoleNumBoundary + 1 slots, and both indexes at -1,
        ' meaning nothing has been loaded or created yet.
        ReDim TheAirVentHoleTag(VentHoleNumBoundary)
        TheAirVentHoleIndex = -1
        TheAirVentLineIndex = -1
        ' Val turns text that is not numeric into 0 and reads only the leading number, so "12.5mm"
        ' gives 12.5 and "abc" gives 0.
        LocalRotCenPt(0) = Val(TextBox_X.Text)
        LocalRotCenPt(1) = Val(TextBox_Y.Text)
        LocalRotCenPt(2) = Val(TextBox_Z.Text)
        '设置默认值
        GetDataFromTextGroup(LocalRotCenPt)
        ' The short inner radius starts equal to the long inner radius.
        TextBox_In_Short.Text = TextBox_In_Long.Text
    End Sub
    ''' <summary>
    ''' Saves the dialog values first, then removes highlighting (including what SetObjectHighLight
    ''' set) and deletes empty groups, and finally gives control back to the main form.
    ''' </summary>
    Private Sub FormVentLine_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '保存界面数据
        SaveInterFaceDate()
        Dim cleanupOpts As PartCleanup = TheSess.NewPartCleanup()
        cleanupOpts.TurnOffHighlighting = True
        cleanupOpts.GroupsToDelete = PartCleanup.DeleteGroups.Empty
        cleanupOpts.DoCleanup()
        cleanupOpts.Dispose()
        TheMainForm.Visible = True
        TheMainForm.Enabled = True
        TheMainForm.BringToFront()
    End Sub
    ''' <summary>
    ''' DefaultButton2 makes "No" the default answer. Deletion also needs a loaded hole group,
    ''' meaning an index of 0 or more.
    ''' </summary>
    Private Sub BtnDeleteAirHole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeleteAirHole.Click
        '删除孔

        If MsgBox("确实要删除当前排气孔吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxSetForeground, "请确认") = vbYes Then
            If TheAirVentHoleIndex >= 0 Then
                DeleteDefinedUgCurve(TheAirVentHoleTag, TheAirVentHoleIndex)
            End If
        End If
    End Sub
    Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies the vent-line parameters from the text boxes into TheAirVentLineBaseData and derives
    ''' its angular steps.
    ''' </summary>
    Private Sub GetVentLineBaseData()
        ' At least two vent lines are enforced, so 0, 1 or non-numeric text all become 2.
        TheAirVentLineBaseData.NumOfArray = Val(TextBoxLineNum.Text)  '排气缝个数
        If TheAirVentLineBaseData.NumOfArray < 2 Then TheAirVentLineBaseData.NumOfArray = 2
        TheAirVentLineBaseData.Radius_In_Long = Val(TextBox_In_Long.Text)    '内孔外径
        TheAirVentLineBaseData.Radius_Out_Long = Val(TextBox_Out_Long.Text)    '外孔内径
        TheAirVentLineBaseData.Radius_In_Short = Val(TextBox_In_Short.Text)    '内孔外径
        TheAirVentLineBaseData.Radius_Out_Short = Val(TextBox_Out_Short.Text)    '外孔内径

        TheAirVentLineBaseData.OffsetDist = Val(TextBox_OffsetDist.Text)           ' 排气缝缩口距离
        TheAirVentLineBaseData.DefZeroAngle = Val(TextBoxZeroAngleLine.Text)    ' 排气缝起始角度
        ' CInt, unlike Val, throws on text that is not numeric (for example an empty box), so this
        ' line can raise an exception. A negative result is raised to 0 on the next line.
        TheAirVentLineBaseData.VentLineType = CInt(TextBoxShortLineNum.Text)    ' 排气缝类型
        If TheAirVentLineBaseData.VentLineType < 0 Then TheAirVentLineBaseData.VentLineType = 0
        TheAirVentHoleBaseData.HoleDia = Val(TextBoxHoleDia.Text)    '排气孔直径   
        ' Angle between adjacent lines, counting the VentLineType extra lines inside each main
        ' sector. For example, 6 lines of type 1 give 360 / (6 × 2) = 30°, while DelatTotalAngle
        ' gives 360 / 6 = 60°.
        TheAirVentLineBaseData.DelatAngle = 360.0 / (TheAirVentLineBaseData.NumOfArray * (TheAirVentLineBaseData.VentLineType + 1))
        TheAirVentLineBaseData.DelatTotalAngle = 360.0 / TheAirVentLineBaseData.NumOfArray
        ' The first checked radio button wins. If none is checked, VentLineWithHole keeps its
        ' previous value.
        Select Case True
            Case Rdb_NoHole.Checked
                TheAirVentLineBaseData.VentLineWithHole = 0
            Case Rdb_Mid.Checked
                TheAirVentLineBaseData.VentLineWithHole = 1
            Case Rdb_In.Checked
                TheAirVentLineBaseData.VentLineWithHole = 2
            Case Rdb_Out.Checked
                TheAirVentLineBaseData.VentLineWithHole = 3
            Case Rdb_In_Out.Checked
                TheAirVentLineBaseData.VentLineWithHole = 4
        End Select
    End Sub
    ''' <summary>
    ''' Stores every text box as a string user attribute on the group, titled with the control's
    ''' name, by reusing the shared TheAttribInfo. Each write uses Update.Option.Now, so it takes
    ''' effect at once.
    ''' </summary>
    Private Sub SetCurveAttribute_VentLine(ByVal ThisGroupObj As NXObject)
        TheAttribInfo.Title = "TextBox_OffsetDist"
        TheAttribInfo.StringValue = TextBox_OffsetDist.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBox_X"
        TheAttribInfo.StringValue = TextBox_X.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBox_Y"
        TheAttribInfo.StringValue = TextBox_Y.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBox_Z"
        TheAttribInfo.StringValue = TextBox_Z.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxShortLineNum"
        TheAttribInfo.StringValue = TextBoxShortLineNum.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBox_In_Long"
        TheAttribInfo.StringValue = TextBox_In_Long.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBox_Out_Long"
        TheAttribInfo.StringValue = TextBox_Out_Long.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBox_In_Short"
        TheAttribInfo.StringValue = TextBox_In_Short.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBox_Out_Short"
        TheAttribInfo.StringValue = TextBox_Out_Short.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxLineNum"
        TheAttribInfo.StringValue = TextBoxLineNum.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxZeroAngleLine"
        TheAttribInfo.StringValue = TextBoxZeroAngleLine.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxHoleDia"
        TheAttribInfo.StringValue = TextBoxHoleDia.Text
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        ' Recomputes VentLineWithHole from the radio buttons with the same 0–4 mapping as
        ' GetVentLineBaseData, so the stored value matches the dialog even if GetVentLineBaseData
        ' was not called.
        Select Case True
            Case Rdb_NoHole.Checked
                TheAirVentLineBaseData.VentLineWithHole = 0
            Case Rdb_Mid.Checked
                TheAirVentLineBaseData.VentLineWithHole = 1
            Case Rdb_In.Checked
                TheAirVentLineBaseData.VentLineWithHole = 2
            Case Rdb_Out.Checked
                TheAirVentLineBaseData.VentLineWithHole = 3
            Case Rdb_In_Out.Checked
                TheAirVentLineBaseData.VentLineWithHole = 4
        End Select
        TheAttribInfo.Title = "VentLineWithHole"
        TheAttribInfo.StringValue = TheAirVentLineBaseData.VentLineWithHole.ToString()
        ThisGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
    End Sub
    ''' <summary>
    ''' Draws the radial segment from sPt to ePt as vent-line curves, leaving gaps where it crosses
    ''' text items. Each new curve is appended to TheAirVentLineTag. Points are measured in XY from
    ''' LocalRotCenPt along the segment's direction.
    ''' </summary>
    Private Sub CreateVentLineByTrim(ByVal sPt() As Double, ByVal ePt() As Double, ByVal LocalRotCenPt() As Double)
        Dim i As Integer
        Dim UnitVect(2), LocalVect(2) As Double
        Dim StartDist, EndDist As Double
        StartDist = Dist_2D_OfTwoPt(sPt, LocalRotCenPt)
        EndDist = Dist_2D_OfTwoPt(ePt, LocalRotCenPt)
        UnitVect(0) = ePt(0) - sPt(0)
        UnitVect(1) = ePt(1) - sPt(1)
        UnitVect(2) = 0
        Comput.UnitVect(UnitVect)
        Dim HalfTextAngle As Double

        Dim LocalGapDataIndex As Integer
        ' The gap list starts with 20 slots and grows one slot at a time when more text items are
        ' hit.
        Const LocalGapDataBoundary As Integer = 19
        Dim LocalVentGapData(LocalGapDataBoundary) As VentLineGapStruct
        LocalGapDataIndex = -1
        Dim LocalNormalScale As Double = 1
        Dim RadialDist As Double = 0
        ' Without auto scaling the margin factor stays 1. With it, GetAutoNormalScale sets the
        ' factor for each inner and outer radius separately.
        Dim IsAutoNormalScale As Boolean = CheckBoxNormalAngle.Checked
        For i = 0 To TheTextGroupIndex     '求出和当前直线相交或部分相交的文字的索引
            LocalVect(0) = Cos(PiDivBy180 * TheTextGroupData(i).Angle)
            LocalVect(1) = Sin(PiDivBy180 * TheTextGroupData(i).Angle)
            LocalVect(2) = 0
            Comput.UnitVect(LocalVect)
            ' Half the angular width of the text plus an OffsetDist margin on each side, in
            ' degrees. For example, width 10, offset 1 and radius 50 give 0.5 × 12 / 50 = 0.12
            ' rad, about 6.9°.
            HalfTextAngle = 0.5 * 180 / PI * (TheTextGroupData(i).Width + 2 * TheAirVentLineBaseData.OffsetDist) / TheTextGroupData(i).Radius
            ' A text item is hit when its direction lies within that half angle of the segment and
            ' its radial band [Radius − H/2, Radius + H/2] overlaps [StartDist, EndDist].
            If (RadianToDegree * VectAngle(UnitVect, LocalVect)) < HalfTextAngle And (TheTextGroupData(i).Radius + 0.5 * TheTextGroupData(i).Heigth >= StartDist And TheTextGroupData(i).Radius - 0.5 * TheTextGroupData(i).Heigth <= EndDist) Then
                LocalGapDataIndex = LocalGapDataIndex + 1
                If LocalGapDataIndex > LocalGapDataBoundary Then ReDim Preserve LocalVentGapData(LocalGapDataIndex)
                LocalVentGapData(LocalGapDataIndex).Radius_Mid = TheTextGroupData(i).Radius
                RadialDist = LocalVentGapData(LocalGapDataIndex).Radius_Mid - 0.5 * TheTextGroupData(i).Heigth
                If IsAutoNormalScale Then
                    GetAutoNormalScale(RadialDist, LocalNormalScale)
                End If
                ' The gap opens OffsetDist (scaled) inside the text band and closes the same
                ' amount outside it. For example, radius 50, height 4, offset 1 and scale 1 give a
                ' gap from 47 to 53.
                LocalVentGapData(LocalGapDataIndex).xValue_In = LocalRotCenPt(0) + (RadialDist - LocalNormalScale * TheAirVentLineBaseData.OffsetDist) * UnitVect(0)
                LocalVentGapData(LocalGapDataIndex).yValue_In = LocalRotCenPt(1) + (RadialDist - LocalNormalScale * TheAirVentLineBaseData.OffsetDist) * UnitVect(1)
                RadialDist = LocalVentGapData(LocalGapDataIndex).Radius_Mid + 0.5 * TheTextGroupData(i).Heigth
                If IsAutoNormalScale Then
                    GetAutoNormalScale(RadialDist, LocalNormalScale)
                End If
                LocalVentGapData(LocalGapDataIndex).xValue_Out = LocalRotCenPt(0) + (RadialDist + LocalNormalScale * TheAirVentLineBaseData.OffsetDist) * UnitVect(0)
                LocalVentGapData(LocalGapDataIndex).yValue_Out = LocalRotCenPt(1) + (RadialDist + LocalNormalScale * TheAirVentLineBaseData.OffsetDist) * UnitVect(1)
            End If
        Next
        Dim EndPt1(2), StartPt1(2) As Double
        ' Every trimmed point takes its Z from the rotation centre.
        EndPt1(2) = LocalRotCenPt(2)
        StartPt1(2) = LocalRotCenPt(2)
        ' No text is crossed, so the whole segment becomes one vent line.
        If LocalGapDataIndex < 0 Then '整条线都是齿
            TheAirVentLineIndex = TheAirVentLineIndex + 1
            If TheAirVentLineIndex > VentHoleNumBoundary Then ReDim Preserve TheAirVentLineTag(TheAirVentLineIndex)
            Module_NX_CAM.CreateVentLine(sPt, ePt, TheAirVentLineTag(TheAirVentLineIndex))
        End If
        If LocalGapDataIndex = 0 Then          '只有一个齿
            EndPt1(0) = LocalVentGapData(0).xValue_In
            EndPt1(1) = LocalVentGapData(0).yValue_In
            ' A piece is drawn only if it is more than 0.5 long, so no sliver curves appear next
            ' to a gap.
            If DistOfTwoPt(LocalRotCenPt, sPt) <= DistOfTwoPt(LocalRotCenPt, EndPt1) - 0.5 Then
                TheAirVentLineIndex = TheAirVentLineIndex + 1
                If TheAirVentLineIndex > VentHoleNumBoundary Then ReDim Preserve TheAirVentLineTag(TheAirVentLineIndex)
                Module_NX_CAM.CreateVentLine(sPt, EndPt1, TheAirVentLineTag(TheAirVentLineIndex))
            End If
            EndPt1(0) = LocalVentGapData(0).xValue_Out
            EndPt1(1) = LocalVentGapData(0).yValue_Out
            If DistOfTwoPt(LocalRotCenPt, ePt) > DistOfTwoPt(LocalRotCenPt, EndPt1) + 0.5 Then
                TheAirVentLineIndex = TheAirVentLineIndex + 1
                If TheAirVentLineIndex > VentHoleNumBoundary Then ReDim Preserve TheAirVentLineTag(TheAirVentLineIndex)
                Module_NX_CAM.CreateVentLine(EndPt1, ePt, TheAirVentLineTag(TheAirVentLineIndex))
            End If
        End If
        If LocalGapDataIndex >= 1 Then          '多于一个齿
            ' Cuts the array down to the used entries before sorting. The loop below pairs each
            ' gap's outer point with the next gap's inner point, so it depends on the order that
            ' SortVentLineGapData produces.
            ReDim Preserve LocalVentGapData(LocalGapDataIndex)
            SortVentLineGapData(LocalVentGapData, LocalGapDataIndex, False)
            '开始线段
            EndPt1(0) = LocalVentGapData(0).xValue_In
            EndPt1(1) = LocalVentGapData(0).yValue_In
            If DistOfTwoPt(LocalRotCenPt, sPt) <= DistOfTwoPt(LocalRotCenPt, EndPt1) - 0.5 Then
                TheAirVentLineIndex = TheAirVentLineIndex + 1
                If TheAirVentLineIndex > VentHoleNumBoundary Then ReDim Preserve TheAirVentLineTag(TheAirVentLineIndex)
                Module_NX_CAM.CreateVentLine(sPt, EndPt1, TheAirVentLineTag(TheAirVentLineIndex))
            End If
            '中间线段
            For i = 0 To LocalGapDataIndex
                ' After the last gap, the remaining part runs out to ePt.
                If i = LocalGapDataIndex Then
                    EndPt1(0) = LocalVentGapData(LocalGapDataIndex).xValue_Out
                    EndPt1(1) = LocalVentGapData(LocalGapDataIndex).yValue_Out
                    If DistOfTwoPt(LocalRotCenPt, ePt) > DistOfTwoPt(LocalRotCenPt, EndPt1) + 0.5 Then
                        TheAirVentLineIndex = TheAirVentLineIndex + 1
                        If TheAirVentLineIndex > VentHoleNumBoundary Then ReDim Preserve TheAirVentLineTag(TheAirVentLineIndex)
                        Module_NX_CAM.CreateVentLine(EndPt1, ePt, TheAirVentLineTag(TheAirVentLineIndex))
                    End If
                Else
                    EndPt1(0) = LocalVentGapData(i).xValue_Out
                    EndPt1(1) = LocalVentGapData(i).yValue_Out
                    StartPt1(0) = LocalVentGapData(i + 1).xValue_In
                    StartPt1(1) = LocalVentGapData(i + 1).yValue_In
                    ' Overlapping gaps, or gaps less than 0.5 apart, produce no piece between
                    ' them.
                    If DistOfTwoPt(LocalRotCenPt, StartPt1) > DistOfTwoPt(LocalRotCenPt, EndPt1) + 0.5 Then
                        TheAirVentLineIndex = TheAirVentLineIndex + 1
                        If TheAirVentLineIndex > VentHoleNumBoundary Then ReDim Preserve TheAirVentLineTag(TheAirVentLineIndex)
                        Module_NX_CAM.CreateVentLine(EndPt1, StartPt1, TheAirVentLineTag(TheAirVentLineIndex))
                    End If
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Clears TheVentLineCurveBaseName and then reuses the update button's handler, so the empty
    ''' name is the only thing that separates this path from an update.
    ''' </summary>
    Private Sub BtnNewVentLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNewVentLine.Click
        TheVentLineCurveBaseName = ""
        BtnUpdVentLine_Click(sender, e)
    End Sub

End Class
