Option Compare Text
Option Strict Off
Imports System.IO
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.CAM
Imports NXOpen.Utilities

Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 用【选择对象，关闭其图层】关闭的图层，供【打开上次关闭的图层】恢复。
    ''' </summary>
    Dim LocalClosedLayer As New List(Of Integer)

#Region "创建操作"
    ''' <summary>
    ''' 创建按钮的主体：检查注册，把所选的驱动几何体整理成 CamDriveCurveTag，然后由 BtnOk2_Sub_Again_Sub 创建操作。
    ''' </summary>
    Private Sub BtnOk2_Sub()
        ' The registration check runs only while SerialNumberBeenPassed is False. A failed
        ' LicenceDateControl shows a modal notice and returns before any drive geometry or CAM
        ' state is touched.
        If SerialNumberBeenPassed = False Then
            If LicenceDateControl() = False Then
                MessageBox.Show("试用到期，软件没有注册！只能作为试用版使用，不能进行CAM编程。请联系作者 support@vendor.example", "软件需要注册", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
                Exit Sub
            End If
        End If

        ' 只选了关联文字而没有整理成边界时，先按当前的驱动方式整理。
        If OutDriveCurve Is Nothing And TheSingleOpenCurve Is Nothing And TheTextLinkCurveIndex >= 0 Then
            ' Passing False suppresses the selected-count message, because this conversion happens
            ' quietly just before creation.
            Set_Close_Opened_BoundaryByGivenCurveTag(TheTextLinkCurveTag, TheTextLinkCurveIndex, False)
        End If

        ' In closed mode DriveCurveTwoInOne prepares the drive data, and a False result aborts
        ' creation. Every other mode takes the open-boundary copy below.
        If RdbClose.Checked Then
            If DriveCurveTwoInOne() = False Then Exit Sub
        Else
            Dim LastIndex As Integer = -1
            ' LastIndex stays -1 when no open curves were chosen. That makes ugCurveNum -1, which
            ' triggers the warning below instead of dimensioning empty arrays.
            If TheSingleOpenCurve IsNot Nothing Then LastIndex = TheSingleOpenCurve.Length - 1
            ugCurveNum = LastIndex
            If LastIndex >= 0 Then
                ' OpenDriveCurve and CamDriveCurveTag are rebuilt in step with TheSingleOpenCurve,
                ' so element i of each refers to the same curve. For three curves, LastIndex is 2
                ' and both arrays get indexes 0 to 2.
                ReDim OpenDriveCurve(LastIndex)
                ReDim CamDriveCurveTag(LastIndex)
                For i As Integer = 0 To LastIndex
                    OpenDriveCurve(i) = TheSingleOpenCurve(i)
                    CamDriveCurveTag(i) = TheSingleOpenCurve(i).CurveTag
                Next
            End If
        End If

        ' This guard covers both branches: whatever ugCurveNum and CamDriveCurveTag hold at this
        ' point decides whether there is anything to drive the operation.
        If ugCurveNum < 0 Or CamDriveCurveTag Is Nothing Then
            ShowSingleWarningNXMessage("提示", "还没有选择驱动曲线！")
            Exit Sub
        End If
        ' CurveNC_manu is raised here, as in the other selection handlers of this form, right
        ' before control passes to BtnOk2_Sub_Again_Sub.
        NXCAMSetup.CurveNC_manu = True
        BtnOk2_Sub_Again_Sub()
    End Sub

    ''' <summary>
    ''' 把给定的曲线整理成当前驱动方式的边界：封闭边界分出内、外轮廓(OutDriveCurve/InDriveCurve)；
    ''' 开放边界、曲线驱动和钻孔则全部作为开放边界(TheSingleOpenCurve/OpenDriveCurve)，并以开放边界颜色显示。
    ''' ThisShowMessage 为 True 时提示选中的曲线数量。
    ''' </summary>
    Private Sub Set_Close_Opened_BoundaryByGivenCurveTag(ByVal ThisCurveTag() As Tag, ByVal ThisIndex As Integer, ByVal ThisShowMessage As Boolean)
        ' Both highlight sets are cleared first in either mode. Curves from an earlier selection
        ' therefore lose their boundary colors before the new set is applied.
        If RdbClose.Checked Then
            UnHighLightOpenedBoundary()
            UnHighLightClosedBoundary()
            ' A negative index means nothing was given. The boundaries stay unhighlighted and
            ' TheCurrentSelectedBoundaryOpenState keeps its previous value.
            If ThisIndex < 0 Then Exit Sub
            ' 0.0254 is only the starting value. It is replaced either by TheLineTolearnce when
            ' UseCustomTolearnce is set, or by the modeling distance tolerance asked from the
            ' session.
            Dim LineTolearnce As Double = 0.0254
            If UseCustomTolearnce Then
                LineTolearnce = TheLineTolearnce
            Else
                ufSess.Modl.AskDistanceTolerance(LineTolearnce)
            End If
            ' SetCloseBoubdary_All receives indexes 0 to ThisIndex of ThisCurveTag, together with
            ' the tolerance, the spline division angle and the operation name from TextBox_Oper.
            SetCloseBoubdary_All(ThisCurveTag, ThisIndex, LineTolearnce, MaxSplineDivAngleOfCurve, TextBox_Oper.Text)
            TheCurrentSelectedBoundaryOpenState = False
        Else
            UnHighLightClosedBoundary()
            UnHighLightOpenedBoundary()
            ' OpenDriveCurve and TheSingleOpenCurveIndex are reset before the empty check, so an
            ' empty selection in open mode leaves no stale open boundary behind.
            OpenDriveCurve = Nothing
            TheSingleOpenCurveIndex = ThisIndex
            If ThisIndex < 0 Then Exit Sub
            Dim ThisColorNum As Integer
            ' TheSingleOpenCurve gets ThisIndex+1 entries, one per given curve tag, in the same
            ' order as ThisCurveTag.
            ReDim TheSingleOpenCurve(ThisIndex)
            ' The title is set once before the loop, so each iteration reuses TheAttribInfo and
            ' changes only StringValue.
            TheAttribInfo.Title = THIS_ATTRIB_TITLE
            For i As Integer = 0 To ThisIndex
                Dim ThisCurve As NXObject = NXObjectManager.Get(ThisCurveTag(i))
                TheSingleOpenCurve(i).CurveTag = ThisCurveTag(i)
                ' DisplayProps is read from the curve as it is now. For a curve already recolored
                ' by an earlier selection, its color part is replaced just below by the value
                ' stored in the attribute.
                ufSess.Obj.AskDisplayProperties(ThisCurveTag(i), TheSingleOpenCurve(i).DisplayProps)
                ' 原始颜色记在属性中，重复选择时仍恢复到第一次选择前的颜色。
                If ThisCurve.HasUserAttribute(THIS_ATTRIB_TITLE, NXObject.AttributeType.String, -1) Then
                    ThisColorNum = CInt(ThisCurve.GetUserAttribute(THIS_ATTRIB_TITLE, NXObject.AttributeType.String, -1).StringValue)
                    ' The stored value is clamped to the palette range 1 to 216: an attribute of 0
                    ' becomes 1, and 300 becomes 216.
                    If ThisColorNum < 1 Then ThisColorNum = 1
                    If ThisColorNum > 216 Then ThisColorNum = 216
                    TheSingleOpenCurve(i).DisplayProps.color = ThisColorNum
                Else
                    ' The first time a curve is chosen, its current color number is written to the
                    ' attribute with a deferred update. Later selections and
                    ' DriveIniColorItem_Click both use this same attribute title.
                    TheAttribInfo.StringValue = TheSingleOpenCurve(i).DisplayProps.color.ToString
                    ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                End If
                TheSingleOpenCurve(i).Name = ThisCurve.Name
                ' SelectedColor and the immediate SetColor both use TheOpenColor, so every curve
                ' in this branch shows in the open-boundary color whatever its own color was.
                TheSingleOpenCurve(i).SelectedColor = TheOpenColor
                TheSingleOpenCurve(i).ProjPtNum = 1
                ufSess.Obj.SetColor(ThisCurveTag(i), TheOpenColor)
            Next
            ReDim OpenDriveCurve(ThisIndex)
            ' OpenDriveCurve receives the entries only after names and colors are filled in, which
            ' keeps the two arrays the same length and order.
            TheSingleOpenCurve.CopyTo(OpenDriveCurve, 0)
            TheCurrentSelectedBoundaryOpenState = True
        End If
        ' The count message appears only when the caller asks for it and ShowTempMessageBoolean,
        ' the cleared ThreadShowHasBeenStartID and GiveTheReCreateOperWarning all allow it.
        ' Label_UpdateAuto_Click clears the last flag so batch updates stay quiet. Five curves
        ' give ThisIndex 4 and report 5.
        If ThisShowMessage And ShowTempMessageBoolean And Not ThreadShowHasBeenStartID And GiveTheReCreateOperWarning Then
            ShowTempMessage("已选择驱动曲线：" & (ThisIndex + 1).ToString & " 条")
        End If
    End Sub

    ''' <summary>
    ''' 整曲线优先时，用文本框中的排序中心确定参考线：曲线中点处的切线在WCS的XY平面中的法线指向中心，
    ''' 中心取在这条法线上与排序中心等距的位置。ThisPt 为曲线中点，ThisVect 返回指向中心的单位矢量(WCS)。
    ''' </summary>
    Private Sub SetComputeCenPtByCurveVect(ByVal ThisPt() As Double, ByVal ThisVect() As Double)
        ' Copies are made so the mapping below leaves the caller's point alone. ThisVect is
        ' overwritten at the end; because arrays are reference types, the caller sees that result
        ' despite ByVal.
        Dim MidPt(2), TanVect(2), NormalVect(2) As Double
        For i As Integer = 0 To 2
            MidPt(i) = ThisPt(i)
            TanVect(i) = ThisVect(i)
        Next
        ' Both inputs are mapped from absolute coordinates into the WCS, where the center text
        ' boxes are expressed.
        MapACS_to_WCS(MidPt)
        MapVectACS_to_WCS(TanVect)
        ' Dropping Z before normalizing keeps the tangent in the WCS XY plane. A tangent lying
        ' along ZC has no XY part left to keep.
        TanVect(2) = 0
        UnitVect(TanVect)
        ' Turning the planar tangent by +90 degrees about ZC gives the in-plane normal: tangent
        ' (1,0) becomes (0,1), and (0,1) becomes (-1,0).
        NormalVect(0) = -TanVect(1)
        NormalVect(1) = TanVect(0)
        NormalVect(2) = 0
        ' CenDist is the signed distance of the sorting center from the midpoint, measured along
        ' the normal. Midpoint (10,0), tangent (1,0) and center (5,20) give normal (0,1) and
        ' CenDist 20.
        Dim CenDist As Double = (Val(TextBox_X.Text) - MidPt(0)) * NormalVect(0) + (Val(TextBox_Y.Text) - MidPt(1)) * NormalVect(1)
        ' A negative distance means the center lies on the other side. Flipping both the distance
        ' and the normal keeps CenDist positive and the normal pointing at the center: center
        ' (5,-20) gives normal (0,-1) and CenDist 20.
        If CenDist < 0 Then
            CenDist = -CenDist
            NormalVect(0) = -NormalVect(0)
            NormalVect(1) = -NormalVect(1)
        End If
        ' The result is the foot of the sorting center on the normal line through the midpoint, so
        ' the first example gives (10,20). Z is taken directly from TextBox_Z.
        NXCAMSetup.xCenterPoint = MidPt(0) + CenDist * NormalVect(0)
        NXCAMSetup.yCenterPoint = MidPt(1) + CenDist * NormalVect(1)
        NXCAMSetup.zCenterPoint = Val(TextBox_Z.Text)
        For i As Integer = 0 To 2
            ThisVect(i) = NormalVect(i)
        Next
    End Sub

    ''' <summary>
    ''' 把窗体的全部参数作为字符串属性写到创建的程序组或操作上，GetAttribParamFromCamObject 按同样的名称读回。
    ''' </summary>
    Private Sub SetFormParamDataConfigToCamObject(ByVal ThisObject As CAMObject)
        Dim ThisCamObject As CAMObject = ThisObject
        ' Param starts with the shared list from CommonFormParams, and the lambda appends more
        ' pairs. Values are converted with InvariantCulture, so doubles use a period as the
        ' decimal separator and Booleans become True or False.
        Dim Param As List(Of KeyValuePair(Of String, String)) = CommonFormParams()
        Dim Add = Sub(ThisTitle As String, ThisValue As Object) Param.Add(New KeyValuePair(Of String, String)(ThisTitle, Convert.ToString(ThisValue, System.Globalization.CultureInfo.InvariantCulture)))

        ' These four entries record which program, geometry, tool and method groups were named in
        ' the form when the object was created.
        Add("TextBoxProg", TextBoxProg.Text)
        Add("TextBoxMcs", TextBoxMcs.Text)
        Add("TextBoxTool", TextBoxTool.Text)
        Add("TextBoxMth", TextBoxMth.Text)
        ' Drill entries are stored here as the raw text box contents. SaveInterfaceData writes
        ' their Val results instead.
        Add("DrillDelayTime", TextBoxDrillDelayTime.Text)
        Add("DrillRetractDist", TextBoxDrillRetrc.Text)
        Add("DrillStepDist", TextBoxDrillStep.Text)
        Add("DrillTipDepth", TextBoxDrillDepth.Text)
        Add("DrillToolAxis_i", TextBoxDrillTool_i.Text)
        Add("DrillToolAxis_j", TextBoxDrillTool_j.Text)
        Add("DrillToolAxis_k", TextBoxDrillTool_k.Text)
        Add("DrillToolAxis_X", TextBoxDrillTool_X.Text)
        Add("DrillToolAxis_Y", TextBoxDrillTool_Y.Text)
        Add("DrillToolAxis_Z", TextBoxDrillTool_Z.Text)
        Add("InsertToolAxisAngle", NXCAMSetup.InsertToolAxisAngle)
        Add("InsertToolAxisStepLen", NXCAMSetup.InsertToolAxisStepLen)
        ' For drilling the normal-depth flag is stored as False, whatever the check box shows.
        Add("CheckBoxAddNormalDepth", CheckBoxAddNormalDepth.Checked And Not RdbDrillOper.Checked)
        Add("InsertToolAxisMethod", NXCAMSetup.InsertToolAxisMethod)
        Add("CheckBoxReserveAfterCreate", CheckBoxReserveAfterCreate.Checked)
        Add("CheckBoxAutoGetLine", CheckBoxAutoGetLine.Checked)
        ' 导入上次操作时用这些判断：混合边界，以及关联的文字组。
        Add("MixedDriveMarker", TheMixedDriveMarker)
        ' Link-text groups are written only when some exist: first a count entry holding the last
        ' index, then one name and one main title per index. Index 1 writes the _0 and _1 pairs.
        If TheTextLinkCurveGroupIndex >= 0 Then
            Add("TheTextLinkCurveGroupIndex", TheTextLinkCurveGroupIndex)
            For i As Integer = 0 To TheTextLinkCurveGroupIndex
                Add("TheTextLinkCurveGroupName_" & i.ToString, TheTextLinkCurveGroupNameStruct(i).TextGroupName)
                Add("TheTextLinkCurveGroupMainTitle_" & i.ToString, TheTextLinkCurveGroupNameStruct(i).MainTitle)
            Next
        End If

        ' Each pair becomes a separate write through SetFormParamDataConfigToCamObject_Sub, in
        ' list order.
        For Each ThisParam As KeyValuePair(Of String, String) In Param
            SetFormParamDataConfigToCamObject_Sub(ThisCamObject, ThisParam.Key, ThisParam.Value)
        Next
    End Sub

    ''' <summary>
    ''' These are the codes saved under DriveTypeFlag: 1 for closed boundary, 2 for curve drive, 3
    ''' for drilling, and 0 for any other choice such as RdbOpen.
    ''' </summary>
    Private Function DriveTypeFlagOfForm() As Integer
        If RdbClose.Checked Then Return 1
        If RdbCurve.Checked Then Return 2
        If RdbDrillOper.Checked Then Return 3
        Return 0
    End Function

    ''' <summary>
    ''' These are the codes saved under DriveIndexFlag: 1 for RdbRadFirst, 2 for RdbManulFirst, 0
    ''' otherwise.
    ''' </summary>
    Private Function DriveIndexFlagOfForm() As Integer
        If RdbRadFirst.Checked Then Return 1
        If RdbManulFirst.Checked Then Return 2
        Return 0
    End Function

    ''' <summary>
    ''' 保存和导入时刀轴类型的编号：0 NX刀轴，1 面法向，2 朝向点，3 远离点，4 朝向直线，5 远离直线，6 插补刀轴。
    ''' </summary>
    Private Function ToolAxisTypeOfForm() As Integer
        ' Select Case True takes the first checked button in this order. When none of these is
        ' checked, for example with the NX tool axis button, the result is 0.
        Select Case True
            Case Rdb_NormalFace.Checked : Return 1
            Case Rdb_ToPoint.Checked : Return 2
            Case Rdb_FromPoint.Checked : Return 3
            Case Rdb_TowardLine.Checked : Return 4
            Case Rdb_AwayFromLine.Checked : Return 5
            Case Rdb_InsertToolAxis.Checked : Return 6
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' 把窗体中的程序组、几何体、刀具和方法记到显示部件的属性中(Load 读回)，并标出部件中不存在的组。
    ''' </summary>
    Private Sub UpdateCamInformation()
        ' TheBoxes and TheTitles are parallel, so index i pairs a text box with the part attribute
        ' that stores its text.
        Dim TheBoxes() As TextBox = {TextBoxProg, TextBoxMcs, TextBoxTool, TextBoxMth}
        Dim TheTitles() As String = {ProgGroupNameAttrib, GeomGroupNameAttrib, ToolGroupNameAttrib, MethGroupNameAttrib}
        For i As Integer = 0 To 3
            Dim ThisGroup As NCGroup = Nothing
            Try
                ' FindObject throws for a name that is not in the part. The catch treats that as
                ' not found, and the box turns red; a found group gets the normal text color back.
                ThisGroup = TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(TheBoxes(i).Text)
            Catch ex As Exception
                ThisGroup = Nothing
            End Try
            If ThisGroup Is Nothing Then
                TheBoxes(i).ForeColor = Color.Red
            Else
                TheBoxes(i).ForeColor = SystemColors.WindowText
            End If
            ' The attribute is written even for a missing group, so the typed name is still
            ' remembered. A failure is swallowed separately for each box.
            Try
                TheAttribInfo.Title = TheTitles(i)
                TheAttribInfo.StringValue = TheBoxes(i).Text
                TheSess.Parts.Display.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
            Catch ex As Exception
            End Try
        Next
        ' A failure anywhere in this block skips the remaining writes without any message.
        Try
            TheAttribInfo.Title = SubGroupNameAttrib
            TheAttribInfo.StringValue = TextBoxSubProg.Text
            TheSess.Parts.Display.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
            TheAttribInfo.Title = SubGroupIndexAttrib
            ' The index is normalized through Val and CInt before saving: "3" stays 3, "2.6"
            ' becomes 3, and non-numeric text becomes 0.
            TheAttribInfo.StringValue = CInt(Val(TextBoxSubGroupIndex.Text)).ToString
            TheSess.Parts.Display.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
            ' The six titles and values are parallel: to-point X, Y, Z, then from-point X, Y, Z.
            Dim ThePointTitles() As String = {xToolAxisToPointAttrib, yToolAxisToPointAttrib, zToolAxisToPointAttrib,
                                              xToolAxisFromPointAttrib, yToolAxisFromPointAttrib, zToolAxisFromPointAttrib}
            Dim ThePointValues() As Double = {NXCAMSetup.xToolAxisToPoint, NXCAMSetup.yToolAxisToPoint, NXCAMSetup.zToolAxisToPoint,
                                              NXCAMSetup.xToolAxisFromPoint, NXCAMSetup.yToolAxisFromPoint, NXCAMSetup.zToolAxisFromPoint}
            For i As Integer = 0 To 5
                TheAttribInfo.Title = ThePointTitles(i)
                TheAttribInfo.StringValue = ThePointValues(i).ToString
                TheSess.Parts.Display.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 还没有选择任何驱动几何体时，【驱动边界】闪烁提示；已经选择时停止闪烁。
    ''' </summary>
    Private Sub FlashStartOrStop()
        ' The state counts as nothing selected only when the mixed boundary and link-text indexes
        ' are both negative and neither the outer closed array nor the open array exists.
        Dim NoDriveCurve As Boolean = TheMixedBoundaryClosedAndOpenedCurveIndex < 0 And TheTextLinkCurveIndex < 0 And
                                      OutDriveCurve Is Nothing And TheSingleOpenCurve Is Nothing
        If NoDriveCurve Then
            ' Counting restarts at 0 on each start, and TimerFlash_Tick stops the timer after its
            ' twelfth tick.
            LocalFlashTimeNum = 0
            TimerFlash.Start()
        Else
            TimerFlash.Stop()
            ' LocalFlashTimeNum of -1 and a transparent label mark the idle state. The timer makes
            ' the same reset when it runs out.
            LocalFlashTimeNum = -1
            LocalFlashID = False
            LabelSetupBoundary.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub TimerFlash_Tick(sender As Object, e As EventArgs) Handles TimerFlash.Tick
        ' Each tick flips the label. Starting from LocalFlashID False, odd ticks show yellow and
        ' even ticks clear it, so twelve ticks give six flashes.
        LocalFlashTimeNum += 1
        LocalFlashID = Not LocalFlashID
        If LocalFlashID Then
            LabelSetupBoundary.BackColor = Color.Yellow
        Else
            LabelSetupBoundary.BackColor = Color.Transparent
        End If
        ' At 12 the timer stops itself and resets the flags. The twelfth toggle has already left
        ' the label transparent, and setting it again guarantees that.
        If LocalFlashTimeNum >= 12 Then
            TimerFlash.Stop()
            LocalFlashTimeNum = -1
            LocalFlashID = False
            LabelSetupBoundary.BackColor = Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' 按总深度和每层深度逐层显示刀轨。FromNavigator 为 True 时取导航器中所选的操作和程序组，
    ''' 否则取刚刚创建的操作。操作的刀轨先输出为 CLSF，再由 DisplayMultiToolPath 逐层绘制。
    ''' </summary>
    Private Sub DisplayMulitiToolPath(ByVal FromNavigator As Boolean)
        ' Operations are gathered into one list, either from the navigator or from the last
        ' creation. Null entries are removed before anything is exported.
        Dim TheOperations As New List(Of Operation)
        ' The information table is reset so the depth lookup below finds only entries gathered
        ' during this call.
        TheOperationInformationIndex = -1
        ReDim TheOperationInformation(TheOperationInformationBoundary)
        If FromNavigator Then
            Dim SelectedNum As Integer
            Dim SelectedTag() As Tag = Nothing
            Dim IsGroup As Boolean
            ufSess.UiOnt.AskSelectedNodes(SelectedNum, SelectedTag)
            ' Selected groups are expanded recursively into their operations; any other node is
            ' cast directly to Operation.
            For i As Integer = 0 To SelectedNum - 1
                ufSess.Ncgroup.IsGroup(SelectedTag(i), IsGroup)
                If IsGroup Then
                    CollectOperations(CType(NXObjectManager.Get(SelectedTag(i)), NCGroup), TheOperations)
                Else
                    TheOperations.Add(CType(NXObjectManager.Get(SelectedTag(i)), Operation))
                End If
            Next
        ElseIf TheDrive_3_1_Or_SingleChar_ID And TheTotalCamOperation IsNot Nothing Then
            TheOperations.AddRange(TheTotalCamOperation)
        ElseIf TheAttribCamOperation IsNot Nothing Then
            TheOperations.Add(TheAttribCamOperation)
        End If
        TheOperations.RemoveAll(Function(ThisOper) ThisOper Is Nothing)
        ' An empty list produces a message only in navigator mode. After creation the method
        ' simply returns.
        If TheOperations.Count = 0 Then
            If FromNavigator Then MsgBox("没有选中任何操作或程序组！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        For Each ThisOperation As Operation In TheOperations
            GetOperationInfo_ToolMcsStock(ThisOperation)
        Next

        Dim ClsFile As String = TheSystemTempClsPath & "\tempArcText.cls"
        Dim ShowFile As String = TheSystemTempClsPath & "\ArcTextLayerToolPath.txt"
        ' The old file is deleted first, so the existence check after OutputClsf cannot be
        ' satisfied by a stale file from an earlier run.
        If File.Exists(ClsFile) Then File.Delete(ClsFile)
        Dim TheOperationArray() As Operation = TheOperations.ToArray
        ' All operations go into one CLSF file in metric units. If no file appears, the display is
        ' abandoned without a message.
        TheWorkPart.CAMSetup.OutputClsf(TheOperationArray, "CLSF_STANDARD", ClsFile, CAMSetup.OutputUnits.Metric)
        If Not File.Exists(ClsFile) Then Exit Sub

        ' 每个操作的深度信息写在刀轨之前，每段刀轨结束后加上显示标记。没有深度信息的操作按零深度显示。
        Using ShowWriter As New StreamWriter(ShowFile, False, System.Text.Encoding.Default)
            ' The set writes one depth header per operation name, even when the same operation was
            ' reached both through a selected group and directly.
            Dim WrittenNames As New HashSet(Of String)
            For Each ThisOperation As Operation In TheOperations
                If Not WrittenNames.Add(ThisOperation.Name) Then Continue For
                ' These defaults apply when no information entry matches: depth 0, layer depth
                ' 0.01 and normal offset 0. When several entries share the name, the last one
                ' wins.
                Dim LetterDepth As Double = 0, LetterLayerDepth As Double = 0.01, LetterNormalOffset As Double = 0
                For i As Integer = 0 To TheOperationInformationIndex
                    If TheOperationInformation(i).PathName = ThisOperation.Name Then
                        LetterDepth = TheOperationInformation(i).LetterDepth
                        LetterLayerDepth = TheOperationInformation(i).LetterLayerDepth
                        LetterNormalOffset = TheOperationInformation(i).LetterNormalOffset
                    End If
                Next
                ' The header is the name and three invariant-formatted numbers separated by
                ' slashes, for example LetterDepthInfo/T1/0.3/0.1/0.
                ShowWriter.WriteLine("LetterDepthInfo/" & ThisOperation.Name & "/" & LetterDepth.ToString(System.Globalization.CultureInfo.InvariantCulture) & "/" & LetterLayerDepth.ToString(System.Globalization.CultureInfo.InvariantCulture) & "/" & LetterNormalOffset.ToString(System.Globalization.CultureInfo.InvariantCulture))
            Next
            Using ClsReader As New StreamReader(ClsFile, System.Text.Encoding.Default)
                While Not ClsReader.EndOfStream
                    Dim ThisLine As String = ClsReader.ReadLine
                    ShowWriter.WriteLine(ThisLine)
                    ' The CLSF text is copied unchanged. After each line starting with END-OF-PATH
                    ' a marker line is added, so the reader can tell where each path ends.
                    If ThisLine.StartsWith("END-OF-PATH") Then ShowWriter.WriteLine("MELBETO_END_FOR_SHOW_TOOLPATH")
                End While
            End Using
        End Using
        ' The display is refreshed before drawing, then the combined file is read from its start,
        ' with 0 passed as the second argument.
        ufSess.Disp.Refresh()
        Using ShowReader As New StreamReader(ShowFile, System.Text.Encoding.Default)
            DisplayMultiToolPath(ShowReader, 0)
        End Using
    End Sub

    Private Sub CollectOperations(ByVal ThisGroup As NCGroup, ByVal TheOperations As List(Of Operation))
        Dim IsGroup As Boolean
        ' Every non-group member below ThisGroup is cast to Operation and appended in member
        ' order, with nested groups descended depth first. A group without members adds nothing.
        Dim TheMembers() As CAMObject = ThisGroup.GetMembers()
        If TheMembers Is Nothing Then Exit Sub
        For Each ThisMember As CAMObject In TheMembers
            ufSess.Ncgroup.IsGroup(ThisMember.Tag, IsGroup)
            If IsGroup Then
                CollectOperations(CType(ThisMember, NCGroup), TheOperations)
            Else
                TheOperations.Add(CType(ThisMember, Operation))
            End If
        Next
    End Sub

    ''' <summary>
    ''' 刀具组的刀具号；找不到该刀具时为 -1。
    ''' </summary>
    Private Function GetToolNumberFroomTool(ByVal ThisToolName As String) As Integer
        Try
            Dim ThisTool As NCGroup = Nothing
            ' The tool is searched for under the machine-tool view root, and a Nothing result
            ' gives -1.
            SearchCamGroupByName(ThisToolName, TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineTool), ThisTool)
            If ThisTool Is Nothing Then Return -1
            ' A mill tool builder is opened only to read the tool number and is destroyed
            ' afterwards. Any exception in this block also gives -1.
            Dim ThisToolBuilder As MillToolBuilder = TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillToolBuilder(ThisTool)
            GetToolNumberFroomTool = ThisToolBuilder.TlNumberBuilder.Value
            ThisToolBuilder.Destroy()
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' 刀具库文件每行一把刀："刀具号_进给_主轴转速_每层深度"，按刀具号存入 TheReadCutterLibCollection。
    ''' TheReadCutterLibIndex 为读入的最后一项的序号，没有读到时为 -1。
    ''' </summary>
    Private Sub ReadCutLibFromTxtFile(ByVal ThisFileName As String)
        ' The collection and the last index are reset first, so a file without valid lines leaves
        ' TheReadCutterLibIndex at -1. CheckBoxUseCutterLib_CheckedChanged treats that as no
        ' library.
        TheReadCutterLibCollection.Clear()
        TheReadCutterLibIndex = -1
        Using LibReader As New StreamReader(ThisFileName, System.Text.Encoding.Default)
            While Not LibReader.EndOfStream
                Dim ThisLine As String = LibReader.ReadLine.Trim
                ' Lines with fewer than four underscore-separated fields, including blank lines,
                ' are skipped.
                Dim ThisField() As String = ThisLine.Split("_"c)
                If ThisField.Length < 4 Then Continue While
                ' The key is the tool number rounded to an integer, and the whole line is stored
                ' under it: "12_800_3000_0.2" goes in under key "12". A later line with the same
                ' number replaces the earlier one and moves to the end.
                Dim ThisKey As String = CInt(Val(ThisField(0))).ToString
                If TheReadCutterLibCollection.Contains(ThisKey) Then TheReadCutterLibCollection.Remove(ThisKey)
                TheReadCutterLibCollection.Add(ThisLine, ThisKey)
                ' The index is recomputed from the count, so replacing a duplicate does not raise
                ' it.
                TheReadCutterLibIndex = TheReadCutterLibCollection.Count - 1
            End While
        End Using
    End Sub

    ''' <summary>
    ''' 与 ReadInterfaceData 对应：以 "名称/值" 的行保存窗体和 NXCAMSetup 的参数。
    ''' </summary>
    Private Sub SaveInterfaceData(ByVal ThisFileName As String)
        ' The file is overwritten in the system default encoding, one "name/value" line per entry,
        ' with invariant formatting for numbers.
        Using sw As New StreamWriter(ThisFileName, False, System.Text.Encoding.Default)
            Dim W = Sub(ThisTitle As String, ThisValue As Object) sw.WriteLine(ThisTitle & "/" & Convert.ToString(ThisValue, System.Globalization.CultureInfo.InvariantCulture))
            ' Shared parameters come first, followed by the entries that only the file keeps.
            For Each ThisParam As KeyValuePair(Of String, String) In CommonFormParams()
                W(ThisParam.Key, ThisParam.Value)
            Next
            ' Drill values pass through Val, so empty or non-numeric text is saved as 0 rather
            ' than as text.
            W("DrillDelayTime", Val(TextBoxDrillDelayTime.Text))
            W("DrillRetractDist", Val(TextBoxDrillRetrc.Text))
            W("DrillStepDist", Val(TextBoxDrillStep.Text))
            W("DrillTipDepth", Val(TextBoxDrillDepth.Text))
            W("DrillToolAxis_i", Val(TextBoxDrillTool_i.Text))
            W("DrillToolAxis_j", Val(TextBoxDrillTool_j.Text))
            W("DrillToolAxis_k", Val(TextBoxDrillTool_k.Text))
            W("DrillToolAxis_X", Val(TextBoxDrillTool_X.Text))
            W("DrillToolAxis_Y", Val(TextBoxDrillTool_Y.Text))
            W("DrillToolAxis_Z", Val(TextBoxDrillTool_Z.Text))
            W("CheckBoxAddNormalDepth", CheckBoxAddNormalDepth.Checked)
            W("CheckBoxShowDepthWhenCreated", CheckBoxShowDepthWhenCreated.Checked)
            W("UseOneCutSpeedID", NXCAMSetup.UseOneCutSpeedID)
            W("InsertToolAxisAngle", Val(TextBoxInsertToolAngle.Text))
            ' The step length is saved as raw text, while the angle goes through Val.
            W("InsertToolAxisStepLen", TextBoxInsertToolAxisStepLen.Text)
            W("ReadCutterLibFileID", CheckBoxUseCutterLib.Checked)
            ' 1 is written when the label shows the track-driven text. This matches the value
            ' LabelToolAxisMethod_Click puts in NXCAMSetup.
            W("InsertToolAxisMethod", If(LabelToolAxisMethod.Text = "刀轨驱动", 1, 0))
        End Using
    End Sub

    ''' <summary>
    ''' 程序组或操作的属性与参数文件共同保存的窗体和 NXCAMSetup 参数（名称, 值）。
    ''' </summary>
    Private Function CommonFormParams() As List(Of KeyValuePair(Of String, String))
        ' One list feeds both the CAM object attributes and the parameter file, so adding or
        ' renaming a key here changes both. A renamed key no longer matches values saved earlier
        ' under the old name.
        Dim Param As New List(Of KeyValuePair(Of String, String))
        Dim Add = Sub(ThisTitle As String, ThisValue As Object) Param.Add(New KeyValuePair(Of String, String)(ThisTitle, Convert.ToString(ThisValue, System.Globalization.CultureInfo.InvariantCulture)))
        Add("CheckBoxBufferOper", CheckBoxBufferOper.Checked)
        ' Text box entries keep their raw text, check boxes become True or False, and NXCAMSetup
        ' numbers use invariant formatting.
        Add("TextBoxBufferOper", TextBoxBufferOper.Text)
        Add("CheckBoxSparateChar", CheckBoxSparateChar.Checked)
        Add("TextBoxDivCharFrameSlantAngle", TextBoxDivCharFrameSlantAngle.Text)
        Add("OutPutSingleCurveDrive", OutPutSingleCurveDrive)
        Add("TextBox_Oper", TextBox_Oper.Text)
        Add("DriveTypeFlag", DriveTypeFlagOfForm())
        Add("TextBox_Offset", TextBox_Offset.Text)
        Add("ChkBoundaryOn", ChkBoundaryOn.Checked)
        Add("BoundaryCutMode", NXCAMSetup.BoundaryCutMode)
        Add("PlanMillCutMode", NXCAMSetup.PlanMillCutMode)
        Add("DrillOperType", NXCAMSetup.DrillOperType)
        Add("DrillToolAxisVectType", ComboBox_DrillToolAxis.SelectedIndex)
        Add("RdbDriveManuType", RdbDriveManu.Checked)
        Add("CheckBoxConvenMill", CheckBoxConvenMill.Checked)
        Add("DriveIndexFlag", DriveIndexFlagOfForm())
        Add("CheckBoxShortCurve", CheckBoxShortCurve.Checked)
        Add("TextBoxShortCurve", TextBoxShortCurve.Text)
        Add("Chk_CW", Chk_CW.Checked)
        Add("ChkUpToLow", ChkUpToLow.Checked)
        Add("Chk_Manu", Chk_Manu.Checked)
        Add("CheckBox_ShortPath", CheckBox_ShortPath.Checked)
        Add("CheckBoxWholeCurveFirst", CheckBoxWholeCurveFirst.Checked)
        Add("Chk_RightToLeft", Chk_RightToLeft.Checked)
        Add("TextBox_X", TextBox_X.Text)
        Add("TextBox_Y", TextBox_Y.Text)
        Add("TextBox_Z", TextBox_Z.Text)
        Add("TextBoxReferenceTool", TextBoxReferenceTool.Text)
        Add("TextBoxOverlapDist", TextBoxOverlapDist.Text)
        Add("CheckBoxUseReferenceTool", CheckBoxUseReferenceTool.Checked)
        Add("TextBox_StartAngle", TextBox_StartAngle.Text)
        Add("TextBoxNameCharNum", TextBoxNameCharNum.Text)
        Add("ChkNameDivBySpaceChar", ChkNameDivBySpaceChar.Checked)
        Add("TextBox_WordNum", TextBox_WordNum.Text)
        Add("TextBoxCharNum", TextBoxCharNum.Text)
        Add("ChBDiv", ChBDiv.Checked)
        ' BreakFlag is 1 only when splitting by character. RdbOperType is 1 only for RdbOperType1.
        Add("BreakFlag", If(RdbDivByChar.Checked, 1, 0))
        Add("ChkDivByFontColor", ChkDivByFontColor.Checked)
        Add("CheckBox_CreateProg", CheckBox_CreateProg.Checked)
        Add("CheckBoxSubProgToOper", CheckBoxSubProgToOper.Checked)
        Add("TextBoxSubProg", TextBoxSubProg.Text)
        Add("TextBoxSubGroupIndex", TextBoxSubGroupIndex.Text)
        Add("TextBoxPartStock", TextBoxPartStock.Text)
        Add("TextBoxRotateAngle", TextBoxRotateAngle.Text)
        Add("TextBoxDepth", TextBoxDepth.Text)
        Add("TextBoxLayerDepth", TextBoxLayerDepth.Text)
        Add("TextBoxOperationDepthOffset", TextBoxOperationDepthOffset.Text)
        Add("TextBoxDepthAlongToolOffset", TextBoxDepthAlongToolOffset.Text)
        Add("CheckBoxRotate", CheckBoxRotate.Checked)
        Add("RdbOperType", If(RdbOperType1.Checked, 1, 0))
        Add("ChkAddFixToolAxis", ChkAddFixToolAxis.Checked)
        Add("xToolAxis", NXCAMSetup.xToolAxis)
        Add("yToolAxis", NXCAMSetup.yToolAxis)
        Add("zToolAxis", NXCAMSetup.zToolAxis)
        Add("xToolAxisPt", NXCAMSetup.xToolAxisPt)
        Add("yToolAxisPt", NXCAMSetup.yToolAxisPt)
        Add("zToolAxisPt", NXCAMSetup.zToolAxisPt)
        Add("ChkSelectFaceHilight", ChkSelectFaceHilight.Checked)
        Add("ToolAxisType", ToolAxisTypeOfForm())
        Add("xToolAxisToPoint", NXCAMSetup.xToolAxisToPoint)
        Add("yToolAxisToPoint", NXCAMSetup.yToolAxisToPoint)
        Add("zToolAxisToPoint", NXCAMSetup.zToolAxisToPoint)
        Add("xToolAxisFromPoint", NXCAMSetup.xToolAxisFromPoint)
        Add("yToolAxisFromPoint", NXCAMSetup.yToolAxisFromPoint)
        Add("zToolAxisFromPoint", NXCAMSetup.zToolAxisFromPoint)
        ' Some keys differ from their sources: CheckBoxMoreCutParamSwitch holds RdbMoreCutParam,
        ' ToleranceCurveDrive holds CurveDriveTolearnceValue, and both CutStepValue and
        ' CutStepValue_DiaPercent hold CutStepValue_DiaPercent.
        Add("CheckBoxMoreCutParamSwitch", RdbMoreCutParam.Checked)
        Add("DistRegionDist", NXCAMSetup.DistRegionDist)
        Add("DistFirstLastRapid", NXCAMSetup.DistFirstLastRapid)
        Add("DistRapid", NXCAMSetup.DistRapid)
        Add("DistEnageRetract", NXCAMSetup.DistEnageRetract)
        Add("ApproachFedratRapid", NXCAMSetup.ApproachFedratRapid)
        Add("TraversalFedratRapid", NXCAMSetup.TraversalFedratRapid)
        Add("DepartureFedratRapid", NXCAMSetup.DepartureFedratRapid)
        Add("FedratEnage", NXCAMSetup.FedratEnage)
        Add("FedratRetract", NXCAMSetup.FedratRetract)
        Add("FedratCut", NXCAMSetup.FedratCut)
        Add("FedratFirstCut", NXCAMSetup.FedratFirstCut)
        Add("FedratStepCut", NXCAMSetup.FedratStepCut)
        Add("ToleranceBoundary", NXCAMSetup.ToleranceBoundary)
        Add("CurveDriveTolearnceType", NXCAMSetup.CurveDriveTolearnceType)
        Add("ToleranceCurveDrive", NXCAMSetup.CurveDriveTolearnceValue)
        Add("CurveDriveSegmentNum", NXCAMSetup.CurveDriveSegmentNum)
        Add("FaceProfileTolearnce", NXCAMSetup.FaceProfileTolearnce)
        Add("FaceProfileToolPathTolearnce", NXCAMSetup.FaceProfileToolPathTolearnce)
        Add("CutStepLengthType", NXCAMSetup.CutStepLengthType)
        Add("CutStepNum", NXCAMSetup.CutStepNum)
        Add("CutOutStepNum", NXCAMSetup.CutOutStepNum)
        Add("CutStepPercentDiaValue", NXCAMSetup.CutStepPercentDiaValue)
        Add("CutStepRealLengthValue", NXCAMSetup.CutStepRealLengthValue)
        Add("CutStepValue", NXCAMSetup.CutStepValue_DiaPercent)
        Add("ToolPathCenPtX", NXCAMSetup.ToolPathCenPtX)
        Add("ToolPathCenPtY", NXCAMSetup.ToolPathCenPtY)
        Add("ToolPathCenPtZ", NXCAMSetup.ToolPathCenPtZ)
        Add("ToolPathVectPtX", NXCAMSetup.ToolPathVectPtX)
        Add("ToolPathVectPtY", NXCAMSetup.ToolPathVectPtY)
        Add("ToolPathVectPtZ", NXCAMSetup.ToolPathVectPtZ)
        Add("ToolPathVectX", NXCAMSetup.ToolPathVectX)
        Add("ToolPathVectY", NXCAMSetup.ToolPathVectY)
        Add("ToolPathVectZ", NXCAMSetup.ToolPathVectZ)
        Add("CutAngleType", NXCAMSetup.CutAngleType)
        Add("SideClearType", NXCAMSetup.SideClearType)
        Add("CutAngleToXC", NXCAMSetup.CutAngleToXC)
        Add("RegionConnectionID", NXCAMSetup.RegionConnectionID)
        Add("EndLastProfileID", NXCAMSetup.EndLastProfileID)
        Add("ClearIslandConerID", NXCAMSetup.ClearIslandConerID)
        Add("ClearProfile_OppSide", NXCAMSetup.ClearProfile_OppSide)
        Add("ClearProfile_Opp2Side", NXCAMSetup.ClearProfile_Opp2Side)
        Add("EndLastProfileStock", NXCAMSetup.EndLastProfileStock)
        Add("CutStepValue_Const", NXCAMSetup.CutStepValue_mm_Const)
        Add("CutStepValue_Type", NXCAMSetup.CutStepValue_Const_Type)
        Add("CutStepValue_Percen_Const", NXCAMSetup.CutStepValue_Percen_Const)
        Add("CutStepValue_Scallop", NXCAMSetup.CutStepValue_Scallop)
        Add("CutStepValue_DiaPercent", NXCAMSetup.CutStepValue_DiaPercent)
        Add("OpenToolPathStartEvent", NXCAMSetup.OpenToolPathStartEvent)
        ' ProgramAutoStartAngle stores the CheckBox_AutoStartAngle state, which
        ' LabelInsertBreakPt_Click clears when a start point is picked.
        Add("ProgramAutoStartAngle", CheckBox_AutoStartAngle.Checked)
        Add("OpenToolPathEndEvent", NXCAMSetup.OpenToolPathEndEvent)
        Add("UsePartBoundary", NXCAMSetup.UsePartBoundary)
        Add("ToolPathCutDirection", NXCAMSetup.ToolPathCutDirection)
        Add("ToolPathCenType", NXCAMSetup.ToolPathCenType)
        Add("ToolPathStepType", NXCAMSetup.ToolPathStepType)
        Add("ProjVectType", NXCAMSetup.ProjVectType)
        Add("xProjPt", NXCAMSetup.xProjPt)
        Add("yProjPt", NXCAMSetup.yProjPt)
        Add("zProjPt", NXCAMSetup.zProjPt)
        Add("iProjVect", NXCAMSetup.iProjVect)
        Add("jProjVect", NXCAMSetup.jProjVect)
        Add("kProjVect", NXCAMSetup.kProjVect)
        Add("CheckBoxDivToolPath", CheckBoxDivToolPath.Checked)
        Add("TextBoxToolPathLen", TextBoxToolPathLen.Text)
        Add("TextBoxDivPercent", TextBoxDivPercent.Text)
        Add("RdbLenByTool", RdbLenByTool.Checked)
        Add("CheckBoxOneCharOneOper", CheckBoxOneCharOneOper.Checked)
        Add("CheckBoxInsertAngleAuto", CheckBoxInsertAngleAuto.Checked)
        Return Param
    End Function
#End Region

#Region "程序组、几何体、刀具与方法"
    ''' <summary>
    ''' GroupRadios, GroupTextBoxes and GroupViews are parallel: 0 is program, 1 geometry, 2 tool
    ''' and 3 method. The handlers use one row index for all three.
    ''' </summary>
    Private Function GroupRadios() As RadioButton()
        Return New RadioButton() {RdbProg, RdbMcs, RdbTool, RdbMth}
    End Function

    Private Function GroupTextBoxes() As TextBox()
        Return New TextBox() {TextBoxProg, TextBoxMcs, TextBoxTool, TextBoxMth}
    End Function

    Private Function GroupViews() As UFUiOnt.TreeMode()
        Return New UFUiOnt.TreeMode() {UFUiOnt.TreeMode.OrderView, UFUiOnt.TreeMode.GeometryView, UFUiOnt.TreeMode.MachineView, UFUiOnt.TreeMode.MethodView}
    End Function

    ''' <summary>
    ''' 单击组单选按钮时，导航器切换到相应的视图；导航器中已选中的组名填入该组的文本框。
    ''' 创建操作前从 BtnOk2_Click 调用时不切换视图，只取当前视图中所选的组。
    ''' </summary>
    Private Sub RdbGroup_Click(sender As Object, e As EventArgs) Handles RdbProg.Click, RdbMcs.Click, RdbTool.Click, RdbMth.Click
        ' The row is the sender's position among the group radios. A sender that is none of them
        ' falls back to the navigator's current view.
        Dim Row As Integer = Array.IndexOf(GroupRadios(), sender)
        Dim ThisView As UFUiOnt.TreeMode
        If Row >= 0 Then
            ufSess.UiOnt.SwitchView(GroupViews()(Row))
            ufSess.UiOnt.Refresh()
        Else
            ufSess.UiOnt.AskView(ThisView)
            ' A current view outside the four group views leaves Row at -1 and ends the handler.
            Row = Array.IndexOf(GroupViews(), ThisView)
            If Row < 0 Then Exit Sub
        End If
        Dim SelectedNum As Integer
        Dim SelectedTag() As Tag = Nothing
        Dim IsGroup As Boolean
        ufSess.UiOnt.AskSelectedNodes(SelectedNum, SelectedTag)
        ' Only the first selected node is used, and only when it is a group.
        If SelectedNum < 1 Then Exit Sub
        ufSess.Ncgroup.IsGroup(SelectedTag(0), IsGroup)
        If IsGroup = False Then Exit Sub
        Dim ThisName As String = ""
        ufSess.Obj.AskName(SelectedTag(0), ThisName)
        GroupTextBoxes()(Row).Text = ThisName
        ' Row 2 is the tool row. A newly picked tool reruns SetupEvveTixMouldParam while the
        ' cutter library is in use.
        If Row = 2 And CheckBoxUseCutterLib.Checked Then SetupEvveTixMouldParam()
    End Sub

    Private Sub RdbGroup_CheckedChanged(sender As Object, e As EventArgs) Handles RdbProg.CheckedChanged, RdbMcs.CheckedChanged, RdbTool.CheckedChanged, RdbMth.CheckedChanged
        ' The checked radio's text box is tinted, showing which box a navigator pick will fill.
        Dim TheRadios() As RadioButton = GroupRadios()
        Dim TheBoxes() As TextBox = GroupTextBoxes()
        For i As Integer = 0 To 3
            If TheRadios(i).Checked Then
                TheBoxes(i).BackColor = Color.Wheat
            Else
                TheBoxes(i).BackColor = SystemColors.Window
            End If
        Next
    End Sub

    Private Sub LabelGroup_Click(sender As Object, e As EventArgs) Handles LabelProg.Click, LabelMcs.Click, LabelTool.Click, LabelMth.Click
        ' A label click checks its radio and then runs the same click logic, so labels and radios
        ' behave alike.
        Dim Row As Integer = Array.IndexOf(New Label() {LabelProg, LabelMcs, LabelTool, LabelMth}, sender)
        GroupRadios()(Row).Checked = True
        RdbGroup_Click(GroupRadios()(Row), e)
    End Sub

    Private Sub LabelTool_EnabledChanged(sender As Object, e As EventArgs) Handles LabelTool.EnabledChanged
        TextBoxTool.Enabled = LabelTool.Enabled
    End Sub

    Private Sub LabelCreateProg_Click(sender As Object, e As EventArgs) Handles LabelCreateProg.Click
        ' The program group form is modeless, reparented to the NX window, and starts from the
        ' current program group name.
        Dim ThisForm As New FormCreateProgGroup
        ThisForm.LocalParentProgNcGroupName = TextBoxProg.Text
        ThisForm.Show(Me)
        NXOpenUI.FormUtilities.ReparentForm(ThisForm)
    End Sub

    Private Sub LabelCreateTool_Click(sender As Object, e As EventArgs) Handles LabelCreateTool.Click, LabelCreatTool1.Click
        Dim ThisForm As New FormSelectDalbezoMillTool
        ' The tool dialog is modal. An empty LocalToolName after it closes means no tool was
        ' chosen.
        ThisForm.ShowDialog(Me)
        If ThisForm.LocalToolName = "" Then Exit Sub
        ' LabelCreatTool1 fills only the reference tool box, which leaves the cutter library
        ' alone. The other label fills the main tool box.
        If sender Is LabelCreatTool1 Then
            TextBoxReferenceTool.Text = ThisForm.LocalToolName
        Else
            TextBoxTool.Text = ThisForm.LocalToolName
            If CheckBoxUseCutterLib.Checked Then SetupEvveTixMouldParam()
        End If
    End Sub

    ''' <summary>
    ''' 清理导航器某一视图下的空组：程序组、几何体组、未使用的刀具、方法组。
    ''' </summary>
    Private Sub BtnClean_Click(sender As Object, e As EventArgs) Handles BtnCleanProg.Click, BtnCleanGeo.Click, BtnCleanCut.Click, BtnCleanNth.Click
        ' The button's position selects both the navigator view to clean and the wording of the
        ' confirmation.
        Dim Row As Integer = Array.IndexOf(New Button() {BtnCleanProg, BtnCleanGeo, BtnCleanCut, BtnCleanNth}, sender)
        Dim TheViews() As CAMSetup.View = {CAMSetup.View.ProgramOrder, CAMSetup.View.Geometry, CAMSetup.View.MachineTool, CAMSetup.View.MachineMethod}
        Dim TheNames() As String = {"空的程序组", "空的几何体组", "未使用的刀具", "空的方法组"}
        ' DefaultButton2 makes No the default answer, so pressing Enter alone deletes nothing.
        If MsgBox("确实要删除所有" & TheNames(Row) & "吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.Yes Then Exit Sub
        Try
            ' After cleaning, the navigator is refreshed and UpdateCamInformation rechecks the
            ' four boxes. Any name whose group was removed turns red.
            CleanEmptyCamGroup(TheWorkPart.CAMSetup.GetRoot(TheViews(Row)).Tag)
            Refresh_CAM_UiOnt()
            UpdateCamInformation()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxTool_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBoxTool.MouseDown
        ' Only a right click opens the tool menu, and the combo list is rebuilt from the part
        ' every time.
        If e.Button <> MouseButtons.Right Then Exit Sub
        SelectCutterToolStripComboBox.Items.Clear()
        Try
            ' Failures while walking the tool tree are ignored, so the menu still opens with
            ' whatever names were collected.
            AddToolNames(TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineTool))
        Catch ex As Exception
        End Try
        SelectToolContextMenuStrip.Show(TextBoxTool, e.Location)
    End Sub

    ''' <summary>
    ''' Every group below ThisGroup is descended. Those that are Tool objects add their names in the
    ''' order they are reached.
    ''' </summary>
    Private Sub AddToolNames(ByVal ThisGroup As NCGroup)
        Dim IsGroup As Boolean
        Dim TheMembers() As CAMObject = ThisGroup.GetMembers()
        If TheMembers Is Nothing Then Exit Sub
        For Each ThisMember As CAMObject In TheMembers
            ufSess.Ncgroup.IsGroup(ThisMember.Tag, IsGroup)
            If IsGroup Then
                If TypeOf ThisMember Is Tool Then SelectCutterToolStripComboBox.Items.Add(ThisMember.Name)
                AddToolNames(CType(ThisMember, NCGroup))
            End If
        Next
    End Sub

    Private Sub SelectCutterToolStripComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SelectCutterToolStripComboBox.SelectedIndexChanged
        ' Clearing Items sets SelectedIndex to -1 and raises this event; that case is ignored.
        If SelectCutterToolStripComboBox.SelectedIndex < 0 Then Exit Sub
        TextBoxTool.Text = SelectCutterToolStripComboBox.SelectedItem.ToString
        SelectToolContextMenuStrip.Close()
        If CheckBoxUseCutterLib.Checked Then SetupEvveTixMouldParam()
    End Sub

    Private Sub CheckBoxUseCutterLib_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUseCutterLib.CheckedChanged
        ' Turning the option on reads the file at TheReadCutterLibTxtFile, if that file exists.
        If CheckBoxUseCutterLib.Checked Then
            If File.Exists(TheReadCutterLibTxtFile) Then ReadCutLibFromTxtFile(TheReadCutterLibTxtFile)
            ' 没有读到刀具库时取消勾选，与 Load 中的处理相同；可用【读入刀具库】指定文件。
            If TheReadCutterLibIndex < 0 Then
                ' Unchecking here re-enters this handler with Checked False. That inner call
                ' records False in NXCAMSetup before this call exits.
                CheckBoxUseCutterLib.Checked = False
                Exit Sub
            End If
            SetupEvveTixMouldParam()
        End If
        ' This line is reached when the box is unchecked or after a successful read, so NXCAMSetup
        ' always mirrors the check box on those paths.
        NXCAMSetup.ReadCutterLibFileID = CheckBoxUseCutterLib.Checked
    End Sub

    Private Sub LabelReadCutLib_Click(sender As Object, e As EventArgs) Handles LabelReadCutLib.Click
        Using ThisDialog As New OpenFileDialog
            ThisDialog.Filter = "刀具库 (*.txt)|*.txt|所有文件 (*.*)|*.*"
            ' The dialog starts on the last library file. Cancelling leaves both the path and the
            ' loaded library unchanged.
            ThisDialog.FileName = TheReadCutterLibTxtFile
            If ThisDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            TheReadCutterLibTxtFile = ThisDialog.FileName
        End Using
        ReadCutLibFromTxtFile(TheReadCutterLibTxtFile)
        ' The reported count is the last index plus one, so a file without valid lines reports 0.
        MsgBox("已读入刀具：" & (TheReadCutterLibIndex + 1).ToString & " 把", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "刀具库")
        If CheckBoxUseCutterLib.Checked Then SetupEvveTixMouldParam()
    End Sub
#End Region

#Region "操作名称与样板"
    ''' <summary>
    ''' Returns the first selected navigator node's name and hands back its tag through ThisTag.
    ''' With nothing selected, it warns and returns an empty name with a null tag.
    ''' </summary>
    Private Function SelectedNavigatorName(ByRef ThisTag As Tag) As String
        Dim SelectedNum As Integer
        Dim SelectedTag() As Tag = Nothing
        Dim ThisName As String = ""
        ufSess.UiOnt.AskSelectedNodes(SelectedNum, SelectedTag)
        If SelectedNum < 1 Then
            MsgBox("没有选中任何程序组或者操作！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
            ThisTag = NXOpen.Tag.Null
            Return ""
        End If
        ThisTag = SelectedTag(0)
        ufSess.Obj.AskName(ThisTag, ThisName)
        Return ThisName
    End Function

    Private Sub LabelOper_Click(sender As Object, e As EventArgs) Handles LabelOper.Click
        Dim ThisTag As Tag
        Dim ThisName As String = SelectedNavigatorName(ThisTag)
        ' An empty name means nothing was selected, so the current operation name is kept.
        If ThisName <> "" Then TextBox_Oper.Text = ThisName
    End Sub

    ''' <summary>
    ''' 导航器中所选的操作作为样板；【样板及组】同时取其程序组、几何体、刀具和方法。
    ''' </summary>
    Private Sub LabelBufferOper_Click(sender As Object, e As EventArgs) Handles LabelBufferOper.Click, LabelBufferOperAndGroup.Click
        Dim ThisTag As Tag
        Dim ThisName As String = SelectedNavigatorName(ThisTag)
        If ThisName = "" Then Exit Sub
        Dim IsGroup As Boolean
        ' Groups are rejected because the template must be a single operation.
        ufSess.Ncgroup.IsGroup(ThisTag, IsGroup)
        If IsGroup Then
            MsgBox("样板必须是操作，不能是程序组！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        TextBoxBufferOper.Text = ThisName
        CheckBoxBufferOper.Checked = True
        ' With LabelBufferOperAndGroup, the four group boxes are filled from the template's
        ' parents in the program, geometry, machine tool and method views.
        If sender Is LabelBufferOperAndGroup Then
            Dim ThisOperation As Operation = NXObjectManager.Get(ThisTag)
            TextBoxProg.Text = ThisOperation.GetParent(CAMSetup.View.ProgramOrder).Name
            TextBoxMcs.Text = ThisOperation.GetParent(CAMSetup.View.Geometry).Name
            TextBoxTool.Text = ThisOperation.GetParent(CAMSetup.View.MachineTool).Name
            TextBoxMth.Text = ThisOperation.GetParent(CAMSetup.View.MachineMethod).Name
        End If
    End Sub

    Private Sub CheckBoxBufferOper_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxBufferOper.CheckedChanged
        ' The template box and both pick labels are usable only while a template is enabled.
        TextBoxBufferOper.Enabled = CheckBoxBufferOper.Checked
        LabelBufferOper.Enabled = CheckBoxBufferOper.Checked
        LabelBufferOperAndGroup.Enabled = CheckBoxBufferOper.Checked
    End Sub

    Private Sub CheckBox_CreateProg_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_CreateProg.CheckedChanged
        ' The sub-group name, start index, Label16 and CheckBoxSubProgToOper are usable only while
        ' program groups are being created.
        TextBoxSubProg.Enabled = CheckBox_CreateProg.Checked
        TextBoxSubGroupIndex.Enabled = CheckBox_CreateProg.Checked
        Label16.Enabled = CheckBox_CreateProg.Checked
        CheckBoxSubProgToOper.Enabled = CheckBox_CreateProg.Checked
    End Sub
#End Region

#Region "驱动边界"
    Private Sub RdbDriveManu_CheckedChanged(sender As Object, e As EventArgs) Handles RdbDriveManu.CheckedChanged, RdbDriveAuto.CheckedChanged
        ' Manual mode shows the manual boundary panel and open-curve selection. Auto mode shows
        ' text selection and the name-splitting settings.
        Dim ManuID As Boolean = RdbDriveManu.Checked
        PanelManuSetBoundary.Visible = ManuID
        PanelAutoSetBoundary.Visible = Not ManuID
        BtnSelectOpenCurve.Enabled = ManuID
        BtnSelectText.Enabled = Not ManuID
        Label19.Enabled = Not ManuID
        TextBoxNameCharNum.Enabled = Not ManuID
        ChkNameDivBySpaceChar.Enabled = Not ManuID
    End Sub

    ''' <summary>
    ''' 选择关联文字：从所选曲线找到其文字组，收集这些组中同一主标题的全部曲线作为驱动几何体。
    ''' </summary>
    Private Sub BtnSelectLinkTextCurve_Click(sender As Object, e As EventArgs) Handles BtnSelectLinkTextCurve.Click
        Dim MaskArr(5) As Selection.MaskTriple
        Dim TheTypes() As Integer = {UFConstants.UF_line_type, UFConstants.UF_circle_type, UFConstants.UF_spline_type,
                                     UFConstants.UF_conic_type, UFConstants.UF_conic_type, UFConstants.UF_conic_type}
        Dim TheSubtypes() As Integer = {0, 2, 0, 2, 4, 3}
        For i As Integer = 0 To 5
            MaskArr(i).Type = TheTypes(i)
            MaskArr(i).Subtype = TheSubtypes(i)
            MaskArr(i).SolidBodySubtype = 0
        Next
        Dim SelectedArr() As NXObject = Nothing
        Try
            Me.Enabled = False
            ' The form is disabled and hidden while curves are picked. The Finally block restores
            ' it on every exit path, including a cancelled pick or an exception.
            Me.Visible = False
            If SelectNXObjects("选择关联文字曲线", False, MaskArr, SelectedArr) = False Then Exit Sub
            Dim TheKeys As New List(Of String)
            ' The link-group list is rebuilt from scratch for every pick.
            TheTextLinkCurveGroupIndex = -1
            For Each ThisCurve As NXObject In SelectedArr
                ' Curves without the main-title string attribute, or not belonging to any group,
                ' are skipped.
                If ThisCurve.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1) = False Then Continue For
                Dim ThisGroupTag As Tag = NXOpen.Tag.Null
                ufSess.Group.AskGroupOfTag(ThisCurve.Tag, ThisGroupTag)
                If ThisGroupTag = NXOpen.Tag.Null Then Continue For
                Dim ThisGroupName As String = ""
                ufSess.Obj.AskName(ThisGroupTag, ThisGroupName)
                Dim ThisTitle As String = ThisCurve.GetUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1).StringValue
                ' Each group-name and main-title pair is recorded once. Three curves of one text
                ' in one group add one entry, while the same title found in two groups adds two.
                If TheKeys.Contains(ThisGroupName & "/" & ThisTitle) Then Continue For
                TheKeys.Add(ThisGroupName & "/" & ThisTitle)
                TheTextLinkCurveGroupIndex += 1
                TheTextLinkCurveGroupNameStruct(TheTextLinkCurveGroupIndex).TextGroupName = ThisGroupName
                TheTextLinkCurveGroupNameStruct(TheTextLinkCurveGroupIndex).MainTitle = ThisTitle
            Next
            ' When no picked curve qualifies, TheTextLinkCurveGroupIndex stays -1 and only a
            ' warning is shown.
            If TheTextLinkCurveGroupIndex < 0 Then
                ShowSingleWarningNXMessage("提示", "所选曲线不是带有关联信息的文字曲线！")
                Exit Sub
            End If
            ' The mixed boundary is dropped before the link curves are collected, so the two
            ' sources are never combined.
            TheMixedBoundaryClosedAndOpenedCurveIndex = -1
            GetLinkTextCurveBoundary()
            ' The link-text tag array and index are arranged for the current drive mode, with the
            ' count message enabled.
            Set_Close_Opened_BoundaryByGivenCurveTag(TheTextLinkCurveTag, TheTextLinkCurveIndex, True)
            NXCAMSetup.CurveNC_manu = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
            ' FlashStartOrStop runs after every exit path, so the boundary label stops flashing
            ' once something is selected.
            FlashStartOrStop()
        End Try
    End Sub

    ''' <summary>
    ''' 按导航器中所选的操作或程序组记录的关联文字，逐个重新导入参数并重新创建操作。
    ''' </summary>
    Private Sub Label_UpdateAuto_Click(sender As Object, e As EventArgs) Handles Label_UpdateAuto.Click
        Dim SelectedNum As Integer
        Dim SelectedTag() As Tag = Nothing
        ufSess.UiOnt.AskSelectedNodes(SelectedNum, SelectedTag)
        If SelectedNum < 1 Then
            MsgBox("没有选中任何程序组或者操作！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        ' The warning flag is saved and cleared for the batch. It is restored in Finally even if a
        ' recreation throws.
        Dim WarningSave As Boolean = GiveTheReCreateOperWarning
        Dim UpdatedNum As Integer = 0
        ' LocalAutoUpdateErrorIndex is set to zero once per batch.
        LocalAutoUpdateErrorIndex = 0
        Try
            GiveTheReCreateOperWarning = False
            For i As Integer = 0 To SelectedNum - 1
                Dim ThisName As String = ""
                Dim ThisContinue As Boolean = True
                ufSess.Obj.AskName(SelectedTag(i), ThisName)
                ' Each node's name goes into TextBox_Oper, and the previous drive curves are
                ' cleared before that node's parameters are imported.
                TextBox_Oper.Text = ThisName
                ClearLastSelectDriveCurve()
                ImportCAMParamToMainFormAuto(True, SelectedTag(i), ThisContinue)
                ' ImportCAMParamToMainFormAuto decides through ThisContinue whether this node is
                ' recreated. A node counts as updated once BtnOk2_Sub returns for it.
                If ThisContinue Then
                    BtnOk2_Sub()
                    UpdatedNum += 1
                End If
            Next
        Finally
            GiveTheReCreateOperWarning = WarningSave
        End Try
        ' Every selected node that did not reach the update count is reported as a failure.
        MsgBox("已更新：" & UpdatedNum.ToString & " 个，失败：" & (SelectedNum - UpdatedNum).ToString & " 个", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "自动更新")
    End Sub

    ''' <summary>
    ''' 逐个单选封闭边界曲线，从外、内边界以及混合边界中移除，并恢复其原始颜色。
    ''' </summary>
    Private Sub BtnRemoveManuClosedBoundary_Click(sender As Object, e As EventArgs) Handles BtnRemoveManuClosedBoundary.Click
        Dim MaskArr(5) As Selection.MaskTriple
        Dim TheTypes() As Integer = {UFConstants.UF_line_type, UFConstants.UF_circle_type, UFConstants.UF_spline_type,
                                     UFConstants.UF_conic_type, UFConstants.UF_conic_type, UFConstants.UF_conic_type}
        Dim TheSubtypes() As Integer = {0, 2, 0, 2, 4, 3}
        For i As Integer = 0 To 5
            MaskArr(i).Type = TheTypes(i)
            MaskArr(i).Subtype = TheSubtypes(i)
            MaskArr(i).SolidBodySubtype = 0
        Next
        Dim SelectedObj As TaggedObject = Nothing
        Try
            Me.Enabled = False
            Me.Visible = False
            ' The open-state flag is set to False because only closed boundaries are edited here.
            TheCurrentSelectedBoundaryOpenState = False
            ' Selection repeats one curve at a time until the dialog returns anything other than a
            ' selected object.
            Do While SelectSingleObj("选择曲线对话框", "移除封闭边界", False, MaskArr, SelectedObj) = Selection.Response.ObjectSelected
                Dim ThisCurveTag As Tag = SelectedObj.Tag
                ' The same tag is removed from the outer, inner and mixed arrays, whichever of
                ' them contain it.
                RemoveFoundCurveInGroup(ThisCurveTag, OutDriveCurve)
                RemoveFoundCurveInGroup(ThisCurveTag, InDriveCurve)
                RemoveFoundCurveInGroup(ThisCurveTag, TheMixedBoundaryClosedAndOpenedCurveTag)
            Loop
            ' The mixed index is recomputed from the array: Nothing gives -1, and a remaining
            ' array of 4 tags gives 3.
            If TheMixedBoundaryClosedAndOpenedCurveTag Is Nothing Then
                TheMixedBoundaryClosedAndOpenedCurveIndex = -1
            Else
                TheMixedBoundaryClosedAndOpenedCurveIndex = TheMixedBoundaryClosedAndOpenedCurveTag.Length - 1
            End If
            NXCAMSetup.CurveNC_manu = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    Private Sub CheckBoxFromOutToIn_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxFromOutToIn.CheckedChanged
        ' NXCAMSetup mirrors the outside-to-inside option as soon as it changes.
        NXCAMSetup.DivFromOutToIn = CheckBoxFromOutToIn.Checked
    End Sub

    Private Sub ChkBoundaryOn_EnabledChanged(sender As Object, e As EventArgs) Handles ChkBoundaryOn.EnabledChanged
        Label21.Enabled = ChkBoundaryOn.Enabled
    End Sub

    Private Sub LabelSetupDriceColor_MouseDown(sender As Object, e As MouseEventArgs) Handles LabelSetupDriceColor.MouseDown
        ' The color menu opens at the click position for any mouse button.
        SetDriveCurveColorContextMenuStrip.Show(LabelSetupDriceColor, e.Location)
    End Sub

    ''' <summary>
    ''' 把当前所选驱动曲线的原始颜色改为所选颜色(NX 调色板 1-15 号)，并立即以该颜色显示。
    ''' 之后清除选择时，曲线恢复为这个颜色。
    ''' </summary>
    Private Sub DriveIniColorItem_Click(sender As Object, e As EventArgs) Handles BlueToolStripMenuItem.Click, GreenToolStripMenuItem.Click,
            CyanToolStripMenuItem.Click, RedToolStripMenuItem.Click, MagentToolStripMenuItem.Click, YellowToolStripMenuItem.Click,
            WhiteToolStripMenuItem.Click, OliveToolStripMenuItem.Click, PinkToolStripMenuItem.Click, BrownToolStripMenuItem.Click,
            OrangeToolStripMenuItem.Click, PurpleToolStripMenuItem.Click, DarkredToolStripMenuItem.Click, AquamrToolStripMenuItem.Click,
            GrayToolStripMenuItem.Click
        ' The color number is the item's position in ContextMenuStripBndColor plus one, so the
        ' first item gives 1.
        Dim ThisColor As Integer = ContextMenuStripBndColor.Items.IndexOf(CType(sender, ToolStripItem)) + 1
        ' This is the same attribute title that Set_Close_Opened_BoundaryByGivenCurveTag reads, so
        ' a later reselection restores this color rather than the curve's earlier one.
        TheAttribInfo.Title = THIS_ATTRIB_TITLE
        TheAttribInfo.StringValue = ThisColor.ToString
        ' The outer, inner and open arrays are treated alike, and any array that is Nothing is
        ' skipped.
        For Each TheCurves() As DriveCurve_Structure In New DriveCurve_Structure()() {OutDriveCurve, InDriveCurve, TheSingleOpenCurve}
            If TheCurves Is Nothing Then Continue For
            For i As Integer = 0 To TheCurves.Length - 1
                ' Setting DisplayProps.color changes the color each curve returns to when the
                ' selection is cleared. SetColor shows the new color at once.
                TheCurves(i).DisplayProps.color = ThisColor
                ufSess.Obj.SetColor(TheCurves(i).CurveTag, ThisColor)
                NXObjectManager.Get(TheCurves(i).CurveTag).SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
            Next
        Next
    End Sub

    ''' <summary>
    ''' 外边界、内边界和开放边界的颜色在设置窗口中修改，关闭后按新颜色显示已选的边界。
    ''' </summary>
    Private Sub SetDriverTypeColorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetDriverTypeColorToolStripMenuItem.Click
        Dim ThisFormSetUp As New FormSetUp
        ThisFormSetUp.ShowDialog(Me)
        ' After the settings dialog closes, each RGB setting is mapped to the nearest palette
        ' color index.
        ufSess.Disp.AskClosestColor(0, TextOutSideColorRgb, 1, TheOutSideColor)
        ufSess.Disp.AskClosestColor(0, TextInsideColorRgb, 1, TheInSideColor)
        ufSess.Disp.AskClosestColor(0, TextOpenColorRgb, 1, TheOpenColor)
        OutDriveCurveColor = TheOutSideColor
        InDriveCurveColor = TheInSideColor
        OpenDriveCurveColor = TheOpenColor
        ' Reference identity picks each array's color: OutDriveCurve gets the outside color,
        ' InDriveCurve the inside color, and the open array keeps the open color.
        For Each TheCurves() As DriveCurve_Structure In New DriveCurve_Structure()() {OutDriveCurve, InDriveCurve, TheSingleOpenCurve}
            If TheCurves Is Nothing Then Continue For
            Dim ThisColor As Integer = TheOpenColor
            If TheCurves Is OutDriveCurve Then ThisColor = TheOutSideColor
            If TheCurves Is InDriveCurve Then ThisColor = TheInSideColor
            For i As Integer = 0 To TheCurves.Length - 1
                TheCurves(i).SelectedColor = ThisColor
            Next
        Next
        ' Redrawing both highlights applies the new SelectedColor values to the curves.
        HighLightClosedBoundary()
        HighLightOpenedBoundary()
    End Sub

    Private Sub BtnCreateSingleCurveOper_Click(sender As Object, e As EventArgs) Handles BtnCreateSingleCurveOper.Click
        ' OutPutSingleCurveDrive is True only while BtnOk2_Click runs, so parameters saved during
        ' that creation record it. The Finally resets it even on an exception.
        OutPutSingleCurveDrive = True
        Try
            BtnOk2_Click(sender, e)
        Finally
            OutPutSingleCurveDrive = False
        End Try
    End Sub
#End Region

#Region "排序、中心与刀轴"
    Private Sub LabelSpecifyIndexCenPt_Click(sender As Object, e As EventArgs) Handles LabelSpecifyIndexCenPt.Click
        Dim ThisPoint(2) As Double
        ' The current center is passed in as the starting point for the pick.
        ThisPoint(0) = Val(TextBox_X.Text)
        ThisPoint(1) = Val(TextBox_Y.Text)
        ThisPoint(2) = Val(TextBox_Z.Text)
        Try
            Me.Visible = False
            If SelectWcsPosition("指定排序中心点", ThisPoint) Then
                ' Picked coordinates are rounded to 9 decimals before they are shown.
                TextBox_X.Text = Math.Round(ThisPoint(0), 9).ToString
                TextBox_Y.Text = Math.Round(ThisPoint(1), 9).ToString
                TextBox_Z.Text = Math.Round(ThisPoint(2), 9).ToString
            End If
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click
        ' The sorting center typed in the main form is copied over.
        TextBox_X.Text = TheMainForm.TextBox_X.Text
        TextBox_Y.Text = TheMainForm.TextBox_Y.Text
        TextBox_Z.Text = TheMainForm.TextBox_Z.Text
    End Sub

    ''' <summary>
    ''' 拾取一点，以它相对排序中心的方位角作为排序的起始角。
    ''' </summary>
    Private Sub LabelInsertBreakPt_Click(sender As Object, e As EventArgs) Handles LabelInsertBreakPt.Click
        Dim ThisPoint(2) As Double
        ThisPoint(0) = Val(TextBox_X.Text)
        ThisPoint(1) = Val(TextBox_Y.Text)
        ThisPoint(2) = Val(TextBox_Z.Text)
        Try
            Me.Visible = False
            If SelectWcsPosition("拾取排序的起始点", ThisPoint) Then
                ' The start angle is the direction from the sorting center to the picked point, in
                ' degrees. Atan2 returns -180 to 180, so a point straight below the center gives
                ' -90, which is shifted to 270.
                Dim ThisAngle As Double = Comput.RadianToDegree * Math.Atan2(ThisPoint(1) - Val(TextBox_Y.Text), ThisPoint(0) - Val(TextBox_X.Text))
                If ThisAngle < 0 Then ThisAngle += 360
                ' The automatic start angle is switched off so the picked angle is the one used.
                CheckBox_AutoStartAngle.Checked = False
                TextBox_StartAngle.Text = Math.Round(ThisAngle, 6).ToString
            End If
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Sub

    Private Sub CheckBoxAddNormalDepth_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAddNormalDepth.CheckedChanged
        CheckBoxShowDepthWhenCreated.Enabled = CheckBoxAddNormalDepth.Checked
        TextBoxDepthAlongToolOffset.Enabled = CheckBoxAddNormalDepth.Checked
        Label3.Enabled = CheckBoxAddNormalDepth.Checked
    End Sub

    Private Sub CheckBoxRotate_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxRotate.CheckedChanged
        TextBoxRotateAngle.Enabled = CheckBoxRotate.Checked
        Label41.Enabled = CheckBoxRotate.Checked
    End Sub

    ''' <summary>
    ''' 啄钻、断屑钻才使用步进距离和回退距离。
    ''' </summary>
    Private Sub RdbDrillType_CheckedChanged(sender As Object, e As EventArgs) Handles RdbDrillType0.CheckedChanged, RdbDrillType1.CheckedChanged,
            RdbDrillType2.CheckedChanged, RdbDrillType3.CheckedChanged, RdbDrillType4.CheckedChanged
        ' Only drill types 1 and 2 enable the step and retract fields.
        Dim StepID As Boolean = RdbDrillType1.Checked Or RdbDrillType2.Checked
        TextBoxDrillStep.Enabled = StepID
        Label28.Enabled = StepID
        TextBoxDrillRetrc.Enabled = StepID
        Label29.Enabled = StepID
        ' DrillOperType becomes the position of the checked button, 0 to 4. The event for the
        ' button being unchecked finds the same checked button, so it sets the same value.
        Dim TheRadios() As RadioButton = {RdbDrillType0, RdbDrillType1, RdbDrillType2, RdbDrillType3, RdbDrillType4}
        For i As Integer = 0 To 4
            If TheRadios(i).Checked Then NXCAMSetup.DrillOperType = i
        Next
    End Sub

    Private Sub Rdb_ToolAxis_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_NormalFace.CheckedChanged, Rdb_NXToolAxis.CheckedChanged,
            Rdb_ToPoint.CheckedChanged, Rdb_FromPoint.CheckedChanged, Rdb_TowardLine.CheckedChanged, Rdb_AwayFromLine.CheckedChanged,
            Rdb_InsertToolAxis.CheckedChanged
        ' Each point label is enabled only for its own axis type. The auto-angle check box is
        ' enabled only for the interpolated axis.
        LabelToPoint.Enabled = Rdb_ToPoint.Checked
        LabelDisplayToPoint.Enabled = Rdb_ToPoint.Checked
        LabelFromPoint.Enabled = Rdb_FromPoint.Checked
        LabelDisplayFromPoint.Enabled = Rdb_FromPoint.Checked
        CheckBoxInsertAngleAuto.Enabled = Rdb_InsertToolAxis.Checked
        ' Calling CheckBoxInsertAngleAuto_CheckedChanged reapplies the states that depend on both
        ' that check box and the axis type.
        CheckBoxInsertAngleAuto_CheckedChanged(sender, e)
    End Sub

    Private Sub LabelToolAxisMethod_Click(sender As Object, e As EventArgs) Handles LabelToolAxisMethod.Click
        ' The label toggles between two texts, and InsertToolAxisMethod follows: 1 for the
        ' track-driven text and 0 for interpolation. SaveInterfaceData uses the same mapping.
        If LabelToolAxisMethod.Text = "刀轴插补" Then
            LabelToolAxisMethod.Text = "刀轨驱动"
            NXCAMSetup.InsertToolAxisMethod = 1
        Else
            LabelToolAxisMethod.Text = "刀轴插补"
            NXCAMSetup.InsertToolAxisMethod = 0
        End If
        CheckBoxInsertAngleAuto_CheckedChanged(sender, e)
    End Sub

    Private Sub LabelPoint_Click(sender As Object, e As EventArgs) Handles LabelToPoint.Click, LabelFromPoint.Click
        Dim ThisPoint(2) As Double
        ' One handler serves both points. The sender decides which stored point is edited and
        ' which prompt is shown.
        Dim ToPointID As Boolean = sender Is LabelToPoint
        If ToPointID Then
            ThisPoint(0) = NXCAMSetup.xToolAxisToPoint : ThisPoint(1) = NXCAMSetup.yToolAxisToPoint : ThisPoint(2) = NXCAMSetup.zToolAxisToPoint
        Else
            ThisPoint(0) = NXCAMSetup.xToolAxisFromPoint : ThisPoint(1) = NXCAMSetup.yToolAxisFromPoint : ThisPoint(2) = NXCAMSetup.zToolAxisFromPoint
        End If
        Try
            Me.Visible = False
            ' Cancelling leaves the stored point unchanged. Exit Sub inside Try still runs
            ' Finally, so the form reappears.
            If SelectWcsPosition(If(ToPointID, "指定刀轴朝向的点", "指定刀轴远离的点"), ThisPoint) = False Then Exit Sub
            If ToPointID Then
                NXCAMSetup.xToolAxisToPoint = ThisPoint(0) : NXCAMSetup.yToolAxisToPoint = ThisPoint(1) : NXCAMSetup.zToolAxisToPoint = ThisPoint(2)
            Else
                NXCAMSetup.xToolAxisFromPoint = ThisPoint(0) : NXCAMSetup.yToolAxisFromPoint = ThisPoint(1) : NXCAMSetup.zToolAxisFromPoint = ThisPoint(2)
            End If
            ' UpdateCamInformation also saves the six point coordinates to display-part
            ' attributes.
            UpdateCamInformation()
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Sub

    Private Sub LabelDisplayPoint_Click(sender As Object, e As EventArgs) Handles LabelDisplayToPoint.Click, LabelDisplayFromPoint.Click
        Dim ThisPoint(2), ThisVect(2) As Double
        If sender Is LabelDisplayToPoint Then
            ThisPoint(0) = NXCAMSetup.xToolAxisToPoint : ThisPoint(1) = NXCAMSetup.yToolAxisToPoint : ThisPoint(2) = NXCAMSetup.zToolAxisToPoint
        Else
            ThisPoint(0) = NXCAMSetup.xToolAxisFromPoint : ThisPoint(1) = NXCAMSetup.yToolAxisFromPoint : ThisPoint(2) = NXCAMSetup.zToolAxisFromPoint
        End If
        ' Stored points are WCS values. Both the point and the WCS Z direction are mapped to
        ' absolute coordinates before the cone is drawn.
        MapWCS_to_ACS(ThisPoint)
        ThisVect(2) = 1
        MapVectWCS_to_ACS(ThisVect)
        ' The refresh clears earlier temporary display, so only the new cone shows.
        ufSess.Disp.Refresh()
        ufSess.Disp.Conehead(-1, ThisPoint, ThisVect, 0)
    End Sub

    Private Sub LabelSpecifyToolAxis_Click(sender As Object, e As EventArgs) Handles LabelSpecifyToolAxis.Click
        Dim ThisVect(2), ThisPoint(2) As Double
        ThisVect(0) = NXCAMSetup.xToolAxis : ThisVect(1) = NXCAMSetup.yToolAxis : ThisVect(2) = NXCAMSetup.zToolAxis
        ThisPoint(0) = NXCAMSetup.xToolAxisPt : ThisPoint(1) = NXCAMSetup.yToolAxisPt : ThisPoint(2) = NXCAMSetup.zToolAxisPt
        Try
            Me.Enabled = False
            Me.Visible = False
            ' GetToolVectBySelectedLine starts from the stored axis and point. Whatever it returns
            ' is stored, and the fixed-axis option is switched on.
            GetToolVectBySelectedLine(ThisVect, ThisPoint)
            NXCAMSetup.xToolAxis = ThisVect(0) : NXCAMSetup.yToolAxis = ThisVect(1) : NXCAMSetup.zToolAxis = ThisVect(2)
            NXCAMSetup.xToolAxisPt = ThisPoint(0) : NXCAMSetup.yToolAxisPt = ThisPoint(1) : NXCAMSetup.zToolAxisPt = ThisPoint(2)
            ChkAddFixToolAxis.Checked = True
        Finally
            Me.Visible = True
            Me.BringToFront()
            Me.Enabled = True
        End Try
    End Sub

    Private Sub LabelDisplayToolAxis_Click(sender As Object, e As EventArgs) Handles LabelDisplayToolAxis.Click
        Dim ThisVect(2), ThisPoint(2) As Double
        ThisVect(0) = NXCAMSetup.xToolAxis : ThisVect(1) = NXCAMSetup.yToolAxis : ThisVect(2) = NXCAMSetup.zToolAxis
        ThisPoint(0) = NXCAMSetup.xToolAxisPt : ThisPoint(1) = NXCAMSetup.yToolAxisPt : ThisPoint(2) = NXCAMSetup.zToolAxisPt
        ' The stored axis and point are drawn as they are, without the WCS mapping used for the to
        ' and from points.
        ufSess.Disp.Refresh()
        ufSess.Disp.Conehead(-1, ThisPoint, ThisVect, 0)
    End Sub

    ''' <summary>
    ''' 把总深度、每层深度和深度偏置写到导航器中所选的操作上(注释和属性)。
    ''' </summary>
    Private Sub LabelWriteLayerDepthToOperation_Click(sender As Object, e As EventArgs) Handles LabelWriteLayerDepthToOperation.Click
        Dim SelectedNum As Integer
        Dim SelectedTag() As Tag = Nothing
        Dim TheOperations As New List(Of Operation)
        Dim IsGroup As Boolean
        ufSess.UiOnt.AskSelectedNodes(SelectedNum, SelectedTag)
        ' Selected groups are expanded recursively into their operations, as in
        ' DisplayMulitiToolPath.
        For i As Integer = 0 To SelectedNum - 1
            ufSess.Ncgroup.IsGroup(SelectedTag(i), IsGroup)
            If IsGroup Then
                CollectOperations(CType(NXObjectManager.Get(SelectedTag(i)), NCGroup), TheOperations)
            Else
                TheOperations.Add(CType(NXObjectManager.Get(SelectedTag(i)), Operation))
            End If
        Next
        If TheOperations.Count = 0 Then
            MsgBox("没有选中任何操作！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        For Each ThisOperation As Operation In TheOperations
            ' Val turns empty or non-numeric depth text into 0 for the remark, while the three
            ' attributes keep the raw text.
            SetCamOperationLayerDepthRem(ThisOperation, Val(TextBoxDepth.Text), Val(TextBoxLayerDepth.Text), Val(TextBoxOperationDepthOffset.Text))
            Dim ThisCamObject As CAMObject = ThisOperation
            SetFormParamDataConfigToCamObject_Sub(ThisCamObject, "TextBoxDepth", TextBoxDepth.Text)
            SetFormParamDataConfigToCamObject_Sub(ThisCamObject, "TextBoxLayerDepth", TextBoxLayerDepth.Text)
            SetFormParamDataConfigToCamObject_Sub(ThisCamObject, "TextBoxOperationDepthOffset", TextBoxOperationDepthOffset.Text)
        Next
    End Sub
#End Region

#Region "图层"
    Private Sub LabelLayerManage_MouseDown(sender As Object, e As MouseEventArgs) Handles LabelLayerManage.MouseDown
        ContextMenuStrip_LayerManage.Show(LabelLayerManage, e.Location)
    End Sub

    Private Sub PickObjCloseLayerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PickObjCloseLayerToolStripMenuItem.Click
        Dim MaskArr(5) As Selection.MaskTriple
        ' This mask adds points and solids to the curve types, all with subtype 0.
        Dim TheTypes() As Integer = {UFConstants.UF_line_type, UFConstants.UF_circle_type, UFConstants.UF_spline_type,
                                     UFConstants.UF_conic_type, UFConstants.UF_point_type, UFConstants.UF_solid_type}
        For i As Integer = 0 To 5
            MaskArr(i).Type = TheTypes(i)
            MaskArr(i).Subtype = 0
            MaskArr(i).SolidBodySubtype = 0
        Next
        Dim SelectedArr() As NXObject = Nothing
        Try
            Me.Visible = False
            If SelectNXObjects("选择对象，关闭其图层", False, MaskArr, SelectedArr) = False Then Exit Sub
            Dim TheWorkLayer As Integer
            ' Objects on the work layer are never collected, so the work layer is never closed
            ' here.
            ufSess.Layer.AskWorkLayer(TheWorkLayer)
            ' The list is cleared on each pick, so OpenLastLayerToolStripMenuItem_Click reopens
            ' only the layers closed by the latest pick.
            LocalClosedLayer.Clear()
            For Each ThisObj As NXObject In SelectedArr
                Dim ThisProps As UFObj.DispProps = Nothing
                ufSess.Obj.AskDisplayProperties(ThisObj.Tag, ThisProps)
                ' Each layer is recorded and set to status 4 once, however many selected objects
                ' lie on it.
                If ThisProps.layer <> TheWorkLayer And Not LocalClosedLayer.Contains(ThisProps.layer) Then
                    LocalClosedLayer.Add(ThisProps.layer)
                    ufSess.Layer.SetStatus(ThisProps.layer, 4)
                End If
            Next
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Sub

    Private Sub OpenLastLayerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenLastLayerToolStripMenuItem.Click
        For Each ThisLayer As Integer In LocalClosedLayer
            ' Every recorded layer gets status 2, then the list is emptied, so a second click does
            ' nothing.
            ufSess.Layer.SetStatus(ThisLayer, 2)
        Next
        LocalClosedLayer.Clear()
    End Sub

    Private Sub SetSelectLayerToWorkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetSelectLayerToWorkToolStripMenuItem.Click
        ' Non-numeric text gives 0, so any entry that does not parse to a layer of at least 1 is
        ' ignored.
        Dim ThisLayer As Integer = CInt(Val(ComboBoxSetLayer.Text))
        If ThisLayer < 1 Then Exit Sub
        ufSess.Layer.SetStatus(ThisLayer, 1)
    End Sub
#End Region

#Region "参数文件、更多设置与退出"
    Private Sub LabelOpen_Click(sender As Object, e As EventArgs) Handles LabelOpen.Click
        OpenFileDialog.InitialDirectory = TheVBtoGripPathName
        If OpenFileDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ' After loading, the radio handlers run so that panel visibility and enabled states match
        ' the loaded values.
        ReadInterfaceData(OpenFileDialog.FileName)
        RdbClose_CheckedChanged(sender, e)
        RdbDriveManu_CheckedChanged(sender, e)
    End Sub

    Private Sub LabelSave_Click(sender As Object, e As EventArgs) Handles LabelSave.Click
        ' An open more-cut window is applied and NXCAMSetup refreshed first, so the file holds the
        ' current edits.
        If MoreCutParamFormShowID = 1 Then ThisMoreCutForm.Apply_Sub()
        GetNXCAMSetupValue()
        SaveFileDialog.InitialDirectory = TheVBtoGripPathName
        ' The operation name is offered as the file name.
        SaveFileDialog.FileName = TextBox_Oper.Text
        If SaveFileDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        SaveInterfaceData(SaveFileDialog.FileName)
    End Sub

    ''' <summary>
    ''' 当前设置作为下次打开时的默认值：写入 NXCAMSetup 并保存 LastCam.ini。
    ''' </summary>
    Private Sub LabelSaveSetup_Click(sender As Object, e As EventArgs) Handles LabelSaveSetup.Click
        ' CreatAtonce is cleared before OkButn_Sub runs. The settings are then written to the ini
        ' file, and any error is shown as a message.
        NXCAMSetup.CreatAtonce = False
        OkButn_Sub()
        Try
            SaveCamIniFile()
            ShowTempMessage("当前设置已保存为默认设置")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub LabelLocalSetup_Click(sender As Object, e As EventArgs) Handles LabelLocalSetup.Click
        ' Only one more-cut window is allowed; MoreCutParamFormShowID 1 means it is already open.
        If MoreCutParamFormShowID = 1 Then Exit Sub
        ' The boundary offset is taken from the text box before the window opens. The window's
        ' drive group is usable only for closed or open boundaries.
        NXCAMSetup.OffsetBoundary = Val(TextBox_Offset.Text)
        MoreCutParamFormShowType = 0
        ThisMoreCutForm = New FormMoreCutParm
        ThisMoreCutForm.GroupBox_Drive.Enabled = RdbClose.Checked Or RdbOpen.Checked
        ThisMoreCutForm.Show(Me)
        NXOpenUI.FormUtilities.ReparentForm(ThisMoreCutForm)
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 关闭时恢复主窗口和建模的曲线优化设置(Load 中修改)，记下窗口位置并保存 LastCam.ini。
    ''' </summary>
    Private Sub FormAddNXOper_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The flash timer is stopped and the more-cut window closed before the window position is
        ' recorded.
        TimerFlash.Stop()
        CloseMoreCutForm()
        TheWindowLocation.NC_Form_Left = Me.Left
        TheWindowLocation.NC_Form_Top = Me.Top
        Try
            ' Modeling curve optimization is restored from the saved values. Errors here and in
            ' saving the ini file are ignored, so closing always finishes.
            TheWorkPart.Preferences.Modeling.OptimizeCurve = TheModlOptimize
            TheWorkPart.Preferences.Modeling.OptimizeCurveDistanceToleranceFactor = TheModlOptimizeDistTolearnce
            TheWorkPart.Preferences.Modeling.OptimizeCurveAngleToleranceFactor = TheModlOptimizeAngleTolearnce
        Catch ex As Exception
        End Try
        Try
            SaveCamIniFile()
        Catch ex As Exception
        End Try
        ' The global reference is released only if it still points to this form. The main window
        ' is then enabled and shown again.
        If TheCreateCamOperation_Form Is Me Then TheCreateCamOperation_Form = Nothing
        If TheMainForm IsNot Nothing Then
            TheMainForm.Enabled = True
            TheMainForm.Visible = True
            TheMainForm.BringToFront()
        End If
    End Sub
#End Region

#Region "说明"
    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        ' These help labels only show text and change no state.
        MsgBox("角度优先：按各曲线相对排序中心的方位角排序，方位角相同再按半径。" + vbCrLf + vbCrLf +
               "半径优先：先按半径，再按方位角。" + vbCrLf + vbCrLf +
               "按选择顺序：不排序，按曲线被选择的先后。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "排序说明")
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        MsgBox("顺时针：沿排序中心顺时针方向依次加工；不选则逆时针。" + vbCrLf + vbCrLf +
               "由上到下：分层加工的顺序。右上开始：开放曲线从右上端开始。" + vbCrLf + vbCrLf +
               "修铣余量：保留修铣所需的余量。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "加工方向说明")
    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click
        MsgBox("排序中心为工作坐标系(WCS)中的坐标，一般取文字的排布中心。" + vbCrLf + vbCrLf +
               "起始角：排序从该方位角开始；选择【自动】时由所选曲线的位置自动计算。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "排序中心说明")
    End Sub

    Private Sub Label13_Click_1(sender As Object, e As EventArgs) Handles Label13.Click
        MsgBox("总深度：文字的加工深度；每层深度：分层加工时每层的切深。" + vbCrLf + vbCrLf +
               "部件余量：侧面与底面留下的余量。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "深度说明")
    End Sub

    Private Sub Label15_Click(sender As Object, e As EventArgs) Handles Label15.Click
        MsgBox("起始角在工作坐标系的XY平面中度量，0度为+XC方向，逆时针为正。" + vbCrLf + vbCrLf +
               "可用【拾取起始点】在图形中指定。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "起始角说明")
    End Sub

    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click
        MsgBox("子程序组的名称为【子程序组名+序号】，序号从起始号开始；每创建一个子程序组，序号加1。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "子程序组说明")
    End Sub

    Private Sub Label30_Click(sender As Object, e As EventArgs) Handles Label30.Click
        MsgBox("默认参数：使用模板操作中的切削参数、进给和转速。" + vbCrLf + vbCrLf +
               "自定义参数：使用【设置】或【展开】窗口中设置的切削模式、进给和转速。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "切削参数说明")
    End Sub

    Private Sub Label35_Click(sender As Object, e As EventArgs) Handles Label35.Click
        MsgBox("深度偏置：在总深度的基础上，整个操作沿深度方向再偏移的距离。" + vbCrLf + vbCrLf +
               "刀轴偏置：沿法向加深时，沿刀轴方向附加的偏置量。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "偏置说明")
    End Sub

    Private Sub LabelBoundaryRem_Click(sender As Object, e As EventArgs) Handles LabelBoundaryRem.Click
        MsgBox("封闭边界：刀具与边界对中时，刀具中心沿边界走刀；不对中时，刀具位于边界内侧。" + vbCrLf + vbCrLf +
               "边界余量：刀具与边界之间留下的距离，加工凸字时可用负值。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "边界说明")
    End Sub
#End Region
End Class
