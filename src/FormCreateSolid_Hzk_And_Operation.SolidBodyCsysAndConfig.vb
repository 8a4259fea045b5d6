Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports System.Math

Partial Public Class FormCreateSolid_Hzk_And_Operation
    Inherits System.Windows.Forms.Form

#Region "活字块实体"

    ''' <summary>
    ''' 创建活字块的非关联实体。活字块底面在厚度度量位置(中部/薄处/厚处/里/外)以下"活字块厚"处，轮廓沿WCS的Z向拉伸，
    ''' 再由CreateSolidHzkExtrusion按侧模曲面修剪：M1 配合面带、M2 导向斜面带(导向角大于0时)、R1 侧面空刀后的下部、
    ''' R2 板料毛坯、K1 铣空刀实体、K2 第二次开粗实体。实体的句柄记在第一条轮廓曲线上，
    ''' 供GetLastHzkBodyFromBoundary重新调入。
    ''' </summary>
    Private Sub CreateSolidHzk()
        ' A negative index or a missing curve array stops the method before any old body is
        ' deleted or any new geometry is made.
        If LocalHzkBoundaryIndex < 0 OrElse LocalHzkBoubdaryCurve Is Nothing Then
            MsgBox("还没有选择活字块轮廓曲线！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        ' A negative side-face index means no side-mold face has been chosen, so no extrusion is
        ' attempted.
        If TheTireSideFaceIndex < 0 Then
            MsgBox("还没有选择侧模曲面！请返回主界面选取", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        Dim OutPt(2), MidPt(2), InsPt(2) As Double
        ' GetHzk3D_CordValue fills the three point arrays in WCS. The third argument tells it
        ' whether a width line has been picked. When it returns False, nothing has been deleted
        ' yet, so the previous bodies stay.
        If Not GetHzk3D_CordValue(LocalHzkBoubdaryCurve, LocalHzkBoundaryIndex, LocalHzkLineForWidth IsNot Nothing, OutPt, MidPt, InsPt) Then
            Exit Sub
        End If

        ' MinZ and MaxZ bound the contour's top surface heights. MinZ drives the thickness check
        ' and the hole depth, and MaxZ drives the top mill point and the extrusion height.
        Dim MinZ As Double = Min(Min(OutPt(2), MidPt(2)), InsPt(2))
        Dim MaxZ As Double = Max(Max(OutPt(2), MidPt(2)), InsPt(2))
        Dim TopZ As Double = MidPt(2)
        ' Select Case True takes the first checked radio button. If none of the four is checked,
        ' TopZ keeps the middle point's Z. Example: heights out 10, mid 12, ins 11 with Rdb_OnThin
        ' give TopZ 10.
        Select Case True
            Case Rdb_OnThin.Checked
                TopZ = MinZ
            Case Rdb_OnThick.Checked
                TopZ = MaxZ
            Case Rdb_OnInside.Checked
                TopZ = InsPt(2)
            Case Rdb_OnOutSide.Checked
                TopZ = OutPt(2)
        End Select
        ' Val gives 0 for non-numeric text, which puts BotZ at TopZ. Example: TopZ 10 and depth 25
        ' give BotZ -15.
        Dim BotZ As Double = TopZ - Val(TextBoxDepth.Text)
        ' This only warns; creation goes on. Example: MinZ 10 and BotZ -15 give a thinnest part of
        ' 25, which is compared with the minimum thickness box.
        If MinZ - BotZ < Val(TextBoxHzkMinThick.Text) Then
            MsgBox("活字块最薄处厚度为" & Round(MinZ - BotZ, 3).ToString & "，小于最小厚度" & TextBoxHzkMinThick.Text & "！", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, "警告")
        End If

        ' 加工用的点(WCS)：顶面最高点、底面中心，钻孔从底面(背面)开始
        LocalMillHzkPt_Top(0) = MidPt(0) : LocalMillHzkPt_Top(1) = MidPt(1) : LocalMillHzkPt_Top(2) = MaxZ
        ' All three machining points share the middle point's X and Y, so milling and drilling use
        ' one vertical axis. The drill starts at BotZ because it works from the back.
        LocalMillHzkPt_Bot(0) = MidPt(0) : LocalMillHzkPt_Bot(1) = MidPt(1) : LocalMillHzkPt_Bot(2) = BotZ
        LocalDrillHzkPt_Top(0) = MidPt(0) : LocalDrillHzkPt_Top(1) = MidPt(1) : LocalDrillHzkPt_Top(2) = BotZ
        ' 螺纹底孔的最大安全深度：到曲面最低处还要留出最小距离
        LocalHzkMidHoleDepth = Round(MinZ - BotZ - Val(TextBoxMinDistToolTip.Text), 3)
        ' Example: MinZ 10, BotZ -15 and a tool-tip distance of 2 give a hole depth of 23, which
        ' is echoed in the hole-depth box.
        TextBoxHoleDepth.Text = LocalHzkMidHoleDepth.ToString

        Try
            ' Old bodies are removed when a field still holds one, or when the first contour curve
            ' still carries the M1 index attribute written below. This lets bodies recorded on the
            ' curve be replaced even if the fields are empty. Any exception from the check or the
            ' deletion is ignored.
            If LocalBody_Hzk_M1 IsNot Nothing OrElse LocalHzkBoubdaryCurve(0).HasUserAttribute("LocalBody_Hzk_M1_Index", NXObject.AttributeType.String, -1) Then
                DeleteLastHzkSolidBody()
            End If
        Catch ex As Exception
        End Try
        ' After deletion all six body/face pairs are cleared, so a body whose creation is skipped,
        ' such as M2 with a zero taper, is left as Nothing rather than pointing at a deleted body.
        LocalBody_Hzk_M1 = Nothing : LocalSideFace_Hzk_M1 = Nothing
        LocalBody_Hzk_M2 = Nothing : LocalSideFace_Hzk_M2 = Nothing
        LocalBody_Hzk_R1 = Nothing : LocalSideFace_Hzk_R1 = Nothing
        LocalBody_Hzk_R2 = Nothing : LocalSideFace_Hzk_R2 = Nothing
        LocalBody_Hzk_K1 = Nothing : LocalSideFace_Hzk_K1 = Nothing
        LocalBody_Hzk_K2 = Nothing : LocalSideFace_Hzk_K2 = Nothing

        ' These defaults are used only if the modeling tolerance queries throw.
        Dim DistTol As Double = 0.01
        Dim AngTol As Double = 0.5
        Try
            ufSess.Modl.AskDistanceTolerance(DistTol)
            ufSess.Modl.AskAngleTolerance(AngTol)
        Catch ex As Exception
        End Try
        ' The extrusion starts at the bottom centre and runs along WCS +Z. Both the point and the
        ' vector are mapped from WCS to ACS before being passed on.
        Dim ExtrudePt() As Double = {MidPt(0), MidPt(1), BotZ}
        Dim ExtrudeVect() As Double = {0.0, 0.0, 1.0}
        MapWCS_to_ACS(ExtrudePt)
        MapVectWCS_to_ACS(ExtrudeVect)
        ' HeightToTop reaches from the bottom to the highest top point, and each body adds its own
        ' extra length to it. Example: MaxZ 12 and BotZ -15 give 27.
        Dim HeightToTop As Double = MaxZ - BotZ
        Dim MateWidth As Double = Val(TextBoxMateWidth.Text)
        Dim SideOffset As Double = Val(TextBoxSideOffsetValue.Text)
        Dim TaperAngle As Double = Val(TextBoxSingleTaperAngle.Text)
        ' The same CreateM2 flag goes to every extrusion call, not only to the M2 call.
        Dim CreateM2 As Boolean = TaperAngle > 0.0
        LocalClosedKongDaoOffset = Val(TextBox_OffsetKongDao.Text)

        ' The integer after MateWidth selects the body kind: 2 for M1, 3 for M2, 1 for R1, 5 for
        ' R2, 4 for K1 and 6 for K2. M1 gets the text face colour, R1 and K1 the fill colour, and
        ' R2 and K2 the boundary colour.
        CreateSolidHzkExtrusion(LocalHzkBoubdaryCurve, LocalHzkBoundaryIndex, 0.0, HeightToTop + LocalM1_Len, DistTol, AngTol, ExtrudePt, ExtrudeVect, The3DFaceTextColor, MateWidth, 2, SideOffset, TaperAngle, LocalBody_Hzk_M1, LocalSideFace_Hzk_M1, CreateM2, LocalClosedKongDaoID)
        ' Only M1's side faces are recomputed here, by the angle test, replacing what the
        ' extrusion call returned.
        LocalSideFace_Hzk_M1 = GetHzkBodySideFace(LocalBody_Hzk_M1, ExtrudeVect)
        If CreateM2 Then
            CreateSolidHzkExtrusion(LocalHzkBoubdaryCurve, LocalHzkBoundaryIndex, 0.0, HeightToTop + LocalM2_Len, DistTol, AngTol, ExtrudePt, ExtrudeVect, The3DFaceTextColor, MateWidth, 3, SideOffset, TaperAngle, LocalBody_Hzk_M2, LocalSideFace_Hzk_M2, CreateM2, LocalClosedKongDaoID)
        End If
        CreateSolidHzkExtrusion(LocalHzkBoubdaryCurve, LocalHzkBoundaryIndex, 0.0, HeightToTop + LocalM1_Len, DistTol, AngTol, ExtrudePt, ExtrudeVect, TheFillColor, MateWidth, 1, SideOffset, TaperAngle, LocalBody_Hzk_R1, LocalSideFace_Hzk_R1, CreateM2, LocalClosedKongDaoID)
        ' R2 adds no extra length; it uses the larger of the blank thickness and HeightToTop.
        ' Example: blank 30 and height 27 give 30.
        CreateSolidHzkExtrusion(LocalHzkBoubdaryCurve, LocalHzkBoundaryIndex, 0.0, Max(Val(TextBoxHzkBlankThick.Text), HeightToTop), DistTol, AngTol, ExtrudePt, ExtrudeVect, TheBoundaryColor, MateWidth, 5, SideOffset, TaperAngle, LocalBody_Hzk_R2, LocalSideFace_Hzk_R2, CreateM2, LocalClosedKongDaoID)
        CreateSolidHzkExtrusion(LocalHzkBoubdaryCurve, LocalHzkBoundaryIndex, 0.0, HeightToTop + LocalK1_Len, DistTol, AngTol, ExtrudePt, ExtrudeVect, TheFillColor, MateWidth, 4, SideOffset, TaperAngle, LocalBody_Hzk_K1, LocalSideFace_Hzk_K1, CreateM2, LocalClosedKongDaoID)
        CreateSolidHzkExtrusion(LocalHzkBoubdaryCurve, LocalHzkBoundaryIndex, 0.0, HeightToTop + LocalK2_Len, DistTol, AngTol, ExtrudePt, ExtrudeVect, TheBoundaryColor, MateWidth, 6, SideOffset, TaperAngle, LocalBody_Hzk_K2, LocalSideFace_Hzk_K2, CreateM2, LocalClosedKongDaoID)

        Try
            ' Each title becomes the attribute key prefix on the first contour curve, so a reader
            ' must use the same titles. The K1 and K2 keys start with ThisBody_ rather than
            ' LocalBody_.
            WriteHzkBodyHandles(LocalBody_Hzk_M1, "LocalBody_Hzk_M1")
            WriteHzkBodyHandles(LocalBody_Hzk_M2, "LocalBody_Hzk_M2")
            WriteHzkBodyHandles(LocalBody_Hzk_R1, "LocalBody_Hzk_R1")
            WriteHzkBodyHandles(LocalBody_Hzk_R2, "LocalBody_Hzk_R2")
            WriteHzkBodyHandles(LocalBody_Hzk_K1, "ThisBody_Hzk_K1")
            WriteHzkBodyHandles(LocalBody_Hzk_K2, "ThisBody_Hzk_K2")
            ' The bottom face tag is stored only when that face object exists. Any failure while
            ' writing handles is ignored.
            If CM_BotFaceObj IsNot Nothing Then WriteOneHandleStringInfo_To_NXObject(LocalHzkBoubdaryCurve(0), CM_BotFaceObj.Tag, "CM_BotFaceObj")
        Catch ex As Exception
        End Try
        ' Called with Nothing arguments so that the current checkbox state is applied to the newly
        ' created R2 and K2 bodies.
        CheckBoxHzkBlankBody_CheckedChanged(Nothing, Nothing)
        SetContorlFaceColor()
    End Sub

    ''' <summary>
    ''' 实体上法向与拉伸方向成75°到105°的面(侧面)，与CreateSolidHzkExtrusion的判断相同。
    ''' </summary>
    Private Function GetHzkBodySideFace(ByVal ThisBody() As Body, ByVal ThisExtrudeVect() As Double) As Face()
        ' A Nothing body array returns Nothing, but bodies with no side faces give an empty array,
        ' so callers must handle both.
        Dim SideFace As New List(Of Face)
        If ThisBody Is Nothing Then Return Nothing
        ' Each face's normal is sampled at the middle of its parameter range (0.5, 0.5), so on a
        ' curved face only that point decides. Both bounds are inclusive: a normal 80° or 100°
        ' from the extrusion direction is included, and a top face at 0° is not.
        Dim Pdim() As Double = {0.5, 0.5}
        Dim VertPt(2), U1(2), V1(2), U2(2), V2(2), FaceNorm(2), Radii(1) As Double
        For Each OneBody As Body In ThisBody
            If OneBody Is Nothing Then Continue For
            Dim BodyFaces() As Tag = Nothing
            ufSess.Modl.AskBodyFaces(OneBody.Tag, BodyFaces)
            If BodyFaces Is Nothing Then Continue For
            For Each FaceTag As Tag In BodyFaces
                ufSess.Modl.AskFaceProps(FaceTag, Pdim, VertPt, U1, V1, U2, V2, FaceNorm, Radii)
                Dim AngleValue As Double = Comput.RadianToDegree * VectAngle(FaceNorm, ThisExtrudeVect)
                If AngleValue >= 75.0 And AngleValue <= 105.0 Then SideFace.Add(CType(NXObjectManager.Get(FaceTag), Face))
            Next
        Next
        Return SideFace.ToArray()
    End Function

    Private Sub WriteHzkBodyHandles(ByVal ThisBody() As Body, ByVal ThisTitle As String)
        ' The count is stored as a last index. Three bodies give "2" and keys _0, _1 and _2; a
        ' Nothing array stores "-1" and writes no handles.
        Dim LastIndex As Integer = If(ThisBody Is Nothing, -1, ThisBody.Length - 1)
        SetDataFromGroupAttrib_Sub(LocalHzkBoubdaryCurve(0), ThisTitle & "_Index", LastIndex.ToString)
        For i As Integer = 0 To LastIndex
            WriteOneHandleStringInfo_To_NXObject(LocalHzkBoubdaryCurve(0), ThisBody(i).Tag, ThisTitle & "_" & i.ToString)
        Next
    End Sub

    ''' <summary>
    ''' 隐藏(勾选)或显示活字块的毛坯实体(R2板料与K2开粗实体)。
    ''' </summary>
    Private Sub CheckBoxHzkBlankBody_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxHzkBlankBody.CheckedChanged
        ' UF_OBJ_BLANKED hides a body and 0 shows it again.
        Dim BlankStatus As Integer = If(CheckBoxHzkBlankBody.Checked, UFConstants.UF_OBJ_BLANKED, 0)
        ' Nothing arrays are skipped, and errors are caught per body, so one failure does not stop
        ' the rest.
        For Each BlankBodies() As Body In New Body()() {LocalBody_Hzk_R2, LocalBody_Hzk_K2}
            If BlankBodies Is Nothing Then Continue For
            For Each OneBody As Body In BlankBodies
                Try
                    If OneBody IsNot Nothing Then ufSess.Obj.SetBlankStatus(OneBody.Tag, BlankStatus)
                Catch ex As Exception
                End Try
            Next
        Next
    End Sub

#End Region

#Region "坐标系、螺纹"

    ''' <summary>
    ''' 让用户选择一个坐标系，得到它的原点和X、Y轴方向(绝对坐标)。取消时三个数组不变。
    ''' </summary>
    Private Sub GetPtAndVectFromCsys(ByVal ThisMessage As String, ByRef OriPt() As Double, ByRef xVect() As Double, ByRef yVect() As Double)
        Dim CsysMask(0) As NXOpen.Selection.MaskTriple
        CsysMask(0).Type = 45
        CsysMask(0).Subtype = 0
        Dim ThisCsys As TaggedObject = Nothing
        ' The form is disabled and hidden during selection so the NX window can be used. The
        ' Finally block restores the form even after an error.
        Me.Enabled = False
        Me.Visible = False
        Try
            If SelectSingleObj(ThisMessage, ThisMessage, False, CsysMask, ThisCsys) = NXOpen.Selection.Response.ObjectSelected AndAlso ThisCsys IsNot Nothing Then
                Dim MatrixTag As Tag = NXOpen.Tag.Null
                Dim Origin(2) As Double
                Dim MatrixValue(8) As Double
                ufSess.Csys.AskCsysInfo(ThisCsys.Tag, MatrixTag, Origin)
                ' The nine matrix values hold the X axis in the first three and the Y axis in the
                ' next three. The last three are not used. The ByRef arrays must already hold at
                ' least three elements.
                ufSess.Csys.AskMatrixValues(MatrixTag, MatrixValue)
                For i As Integer = 0 To 2
                    OriPt(i) = Origin(i)
                    xVect(i) = MatrixValue(i)
                    yVect(i) = MatrixValue(3 + i)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        Finally
            Me.Visible = True
            Me.Enabled = True
            Me.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' 普通粗牙公制螺纹：公称直径与螺距。攻丝底孔直径约为公称直径减螺距。
    ''' </summary>
    Private Shared ReadOnly HzkMetricThread(,) As Double = {{3, 0.5}, {4, 0.7}, {5, 0.8}, {6, 1.0}, {8, 1.25}, {10, 1.5}, {12, 1.75}, {14, 2.0}, {16, 2.0}, {18, 2.5}, {20, 2.5}, {22, 2.5}, {24, 3.0}}

    ''' <summary>
    ''' 由螺纹底孔直径得到螺纹规格(公称直径，如"10"表示M10)和螺距：取底孔直径(公称直径-螺距)最接近的粗牙螺纹。
    ''' 例如底孔8.5得到M10、螺距1.5。
    ''' </summary>
    Private Sub GetThreadPitchByBottomHoleDia(ByVal BottomHoleDia As Double, ByRef ThreadName As String, ByRef ThreadPitch As Double)
        ' The search starts from the first entry, and only a strictly smaller difference replaces
        ' the best. Ties keep the smaller size: a bottom hole of 13 is 1 from both M14 (14-2=12)
        ' and M16 (14), so M14 is kept. Sizes outside the table snap to an end: 30 gives M24.
        Dim BestIndex As Integer = 0
        For i As Integer = 1 To HzkMetricThread.GetUpperBound(0)
            If Abs(HzkMetricThread(i, 0) - HzkMetricThread(i, 1) - BottomHoleDia) < Abs(HzkMetricThread(BestIndex, 0) - HzkMetricThread(BestIndex, 1) - BottomHoleDia) Then
                BestIndex = i
            End If
        Next
        ' A whole Double such as 10.0 converts to the text "10".
        ThreadName = HzkMetricThread(BestIndex, 0).ToString
        ThreadPitch = HzkMetricThread(BestIndex, 1)
    End Sub

#End Region

#Region "配置"

    ''' <summary>
    ''' 窗体上所有文本框、复选框、单选按钮和下拉框(含各页面中的)，以控件名为关键字。
    ''' </summary>
    Private Sub CollectHzkConfigControls(ByVal ThisParent As Control, ByVal ThisList As List(Of Control))
        ' The recursion enters every control that has children, so boxes inside panels, group
        ' boxes and tab pages are collected too. The list follows the order of each Controls
        ' collection.
        For Each OneControl As Control In ThisParent.Controls
            If TypeOf OneControl Is TextBox OrElse TypeOf OneControl Is CheckBox OrElse TypeOf OneControl Is RadioButton OrElse TypeOf OneControl Is ComboBox Then
                ThisList.Add(OneControl)
            End If
            If OneControl.HasChildren Then CollectHzkConfigControls(OneControl, ThisList)
        Next
    End Sub

    ''' <summary>
    ''' 保存窗体设置，每行为"关键字/值"：文本框为文本，复选框和单选按钮为True/False，下拉框为序号。
    ''' </summary>
    Private Sub SaveHzkConfigFile(ByVal ThisFileName As String)
        Dim sw As System.IO.StreamWriter = Nothing
        Try
            Dim ConfigControls As New List(Of Control)
            CollectHzkConfigControls(Me, ConfigControls)
            ' False overwrites any existing file. The system default encoding matches the one
            ' ReadHzkConfigFile uses. Errors are swallowed, and the Finally block closes the
            ' writer, so a partly written file can remain.
            sw = New System.IO.StreamWriter(ThisFileName, False, System.Text.Encoding.Default)
            For Each OneControl As Control In ConfigControls
                If TypeOf OneControl Is TextBox Then
                    sw.WriteLine(OneControl.Name & "/" & OneControl.Text)
                ElseIf TypeOf OneControl Is CheckBox Then
                    sw.WriteLine(OneControl.Name & "/" & CType(OneControl, CheckBox).Checked.ToString)
                ElseIf TypeOf OneControl Is RadioButton Then
                    sw.WriteLine(OneControl.Name & "/" & CType(OneControl, RadioButton).Checked.ToString)
                ElseIf TypeOf OneControl Is ComboBox Then
                    sw.WriteLine(OneControl.Name & "/" & CType(OneControl, ComboBox).SelectedIndex.ToString)
                End If
            Next
            ' This flag belongs to no control and is written as one extra line after all the
            ' control lines.
            sw.WriteLine("LocalClosedKongDaoID/" & LocalClosedKongDaoID.ToString)
        Catch ex As Exception
        Finally
            If sw IsNot Nothing Then sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' 读取SaveHzkConfigFile保存的设置。关键字找不到对应控件的行忽略；文件不存在时什么也不做。
    ''' </summary>
    Private Sub ReadHzkConfigFile(ByVal ThisFileName As String)
        If Not System.IO.File.Exists(ThisFileName) Then Exit Sub
        Dim ConfigControls As New List(Of Control)
        CollectHzkConfigControls(Me, ConfigControls)
        Dim ControlByName As New Dictionary(Of String, Control)
        For Each OneControl As Control In ConfigControls
            ' If two controls share a name, the last one collected wins.
            ControlByName(OneControl.Name) = OneControl
        Next
        For Each OneLineText As String In System.IO.File.ReadAllLines(ThisFileName, System.Text.Encoding.Default)
            ' The key ends at the first "/", so values may contain "/". Lines with no "/" or an
            ' empty key are skipped.
            Dim KeyEnd As Integer = OneLineText.IndexOf("/"c)
            If KeyEnd <= 0 Then Continue For
            Dim KeyText As String = OneLineText.Substring(0, KeyEnd)
            Dim ValueText As String = OneLineText.Substring(KeyEnd + 1)
            Try
                If KeyText = "LocalClosedKongDaoID" Then
                    ' Any value containing "true" in any letter case reads as True.
                    ' SaveHzkConfigFile writes True/False.
                    LocalClosedKongDaoID = ValueText.ToLower.Contains("true")
                    Panel_KongDao.Visible = LocalClosedKongDaoID
                    Continue For
                End If
                Dim OneControl As Control = Nothing
                If Not ControlByName.TryGetValue(KeyText, OneControl) Then Continue For
                If TypeOf OneControl Is TextBox Then
                    OneControl.Text = ValueText
                ElseIf TypeOf OneControl Is CheckBox Then
                    CType(OneControl, CheckBox).Checked = ValueText.ToLower.Contains("true")
                ElseIf TypeOf OneControl Is RadioButton Then
                    CType(OneControl, RadioButton).Checked = ValueText.ToLower.Contains("true")
                ElseIf TypeOf OneControl Is ComboBox Then
                    ' Setting Text, Checked or SelectedIndex raises the controls' change handlers,
                    ' just as user input would. An out-of-range index throws and is caught, and
                    ' that control keeps its value.
                    CType(OneControl, ComboBox).SelectedIndex = CInt(Val(ValueText))
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' 把程序组、工艺组和刀具名称记到工作部件的属性上，GetSomeCamParamFromPart下次读回。
    ''' </summary>
    Private Sub SetSomeCamParamForPart()
        Try
            ' Every write sits in one Try, so a failure stops the writes that follow it. The value
            ' stored under the title TextBoxTool_MillFinished comes from
            ' TextBoxTool_MillHalfFinished.
            SetPartStringAttrib("TextBoxProg", TextBoxProg.Text)
            SetPartStringAttrib("TextBoxMth", TextBoxMth.Text)
            SetPartStringAttrib("TextBoxTool_Top_R", TextBoxTool_Top_R.Text)
            SetPartStringAttrib("TextBoxTool_Side_R", TextBoxTool_Side_R.Text)
            SetPartStringAttrib("TextBoxTool_MillFinished", TextBoxTool_MillHalfFinished.Text)
            SetPartStringAttrib("TextBoxTool_QiCao", TextBoxTool_QiCao.Text)
            SetPartStringAttrib("TextBox_FinishedMill", TextBox_FinishedMill.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetPartStringAttrib(ByVal ThisTitle As String, ByVal ThisStrValue As String)
        ' TheAttribInfo is one shared structure; only Title and StringValue are set here, and its
        ' other fields keep whatever they held before.
        TheAttribInfo.Title = ThisTitle
        TheAttribInfo.StringValue = ThisStrValue
        gate.TheWorkPart.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
    End Sub

    ''' <summary>
    ''' 合并铣空刀和铣导向时，面板盖住铣加工参数表中"铣导向"一行的参数。
    ''' </summary>
    Private Sub SetPanel_KongDaoLocation()
        ' TextBoxStock_Chmf lies inside TableLayoutPanel1, so its position is added to the table's
        ' to place the panel in form coordinates. The -2 lifts the panel slightly, and the width
        ' reaches the table's right edge.
        Panel_KongDao.Left = TableLayoutPanel1.Left + TextBoxStock_Chmf.Left
        Panel_KongDao.Top = TableLayoutPanel1.Top + TextBoxStock_Chmf.Top - 2
        Panel_KongDao.Width = TableLayoutPanel1.Width - TextBoxStock_Chmf.Left
        ' BringToFront puts the panel above the table's controls so it covers them.
        Panel_KongDao.BringToFront()
    End Sub

#End Region

End Class
