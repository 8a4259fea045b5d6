' Rebuilds parametric 3D solid text on the selected tire side faces and records what it built in
' an NX group, so the text can be picked and rebuilt later. BtnUpdateSolidText_Click loads the
' chosen faces into the shared face arrays and picks a build path, which is
' UpdateOnlyOpenCurveSolid or UpdateSolidText_Sub through UpdateSolidTextTypeSub. It then calls
' SaveDataToGroup, which groups every created object and stores the source curve handles and
' settings as attributes. LabelPickLastText_Click reverses this: it reloads a picked group into
' TheDeleteObj, the face arrays and the source curve tags, so the next update first deletes the
' earlier result. TheDeleteObj with TheDeleteIndex is the shared list of created objects, and an
' index of -1 means the list is empty.
Imports NXOpen.UF
Imports NXOpen
Imports NXOpen.Utilities
Partial Public Class FormManuFill3DCreate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the form inputs into shared fields and deletes the previous result. For each
    ''' classified character it then splits the curves into chains, moves the WCS to that
    ''' character's stored frame, extrudes the closed chains into one solid and sends the open
    ''' chains to the open-curve builders. AllToOpenedCurve sends every chain down the open path,
    ''' and ThisExtrudeByZcVect is only passed on to UpdateArcCurveText.
    ''' </summary>
    Private Sub UpdateSolidText_Sub(ByVal AllToOpenedCurve As Boolean, ByVal ThisExtrudeByZcVect As Boolean)

        '        主要是从输入的值更新本窗口上面的一些全局变量
        TheManuCloseSolidHeight = Val(Me.TextBoxCloseSolidHeigth.Text)   '确定关闭实体的高度
        TheManuCloseSolidDoubleAngle = Val(Me.TextBoxCloseSolidTaper.Text)  '确定关闭实体的侧边拔模锥角（双侧）
        TheManuCloseSolidToolRadius = Val(Me.TextBoxToolRadius.Text)  '确定关闭实体的铣刀刀杆处的倒角半径值
        TheManuCloseSolidRadius_ID = Me.CheckBoxUseToolRad.Checked   '确定关闭实体的底部的倒角处是使用圆弧半径还是铣刀刀杆处的倒角半径值
        TheManuSolidFillHeight = Val(Me.TextBoxFillSolidHeight.Text)  '实心字体的高度
        TheManuSolidFillTopWidth = Val(Me.TextBoxSolidFillWidth.Text)  '实心字体顶面的线的宽度
        TheManuSolidFillDoubleAngle = Val(Me.TextBoxSolidFillTaper.Text)   '实心字体的侧边拔模锥角（双侧）
        TheManuCloseSolidTextRadius_ID = Me.CheckBoxTextRadius.Checked   '确定关闭的文字实体的底部的倒角大小是否完全使用文字曲线中的已有半径值
        TheManuCloseSolidTextRadiusValue = Val(Me.TextBoxTextRadius.Text)    '确定手动输入关闭的文字实体的底部的倒角大小
        TheManuSolidFillTopDia = Val(Me.TextBoxSolidFillDia.Text)   '实心字体外端点的最大直径，-1 使用文字宽度
        DrawToolAxisLine = Me.CheckBoxDrawTextToolAxis.Checked    '是否绘制刀具轴向矢量

        ' Select Case True takes the first checked radio button; if neither is checked,
        ' TheManuSolidFillSectionShape keeps its earlier value.
        Select Case True
            Case Me.Rdb_Trapezoid_Shape.Checked
                TheManuSolidFillSectionShape = 0

            Case Me.Rdb_U_Shape.Checked
                TheManuSolidFillSectionShape = 1

        End Select

        ' The form stays hidden and disabled during the build; the early exit below and the
        ' Finally block at the end both make it visible and enabled again.
        Me.Enabled = False         '本窗口灰掉，当处理下面的指令的时候
        Me.Visible = False         '当处理下面的指令的时候，本窗口隐藏起来

        ' TheTireSideFaceIndex holds the face count minus one, so -1 means no side face has been
        ' chosen.
        If TheTireSideFaceIndex < 0 Then
            MsgBox("还没有选择胎侧曲面！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Me.Visible = True
            Me.Enabled = True
            Me.BringToFront()
            Me.Focus()
            Exit Sub
        End If

        Dim AllCurveSoildModelInfo As Boolean = CheckBoxSolidSinkText.Checked    '确定实心的文字实体是否与附近的胎侧曲面相交

        ' The current WCS is saved here because SetWcsByTwoVect moves it for each character; the
        ' Finally block puts it back.
        Dim TheInitCsys As NXOpen.Tag : ufSess.Csys.AskWcs(TheInitCsys)
        Dim TheLineTol As Double = 0.0254              '确定距离公差
        Dim TheAngleTol As Double = 0.5              '确定角度公差
        ' When custom tolerances are off, the part's current modelling distance and angle
        ' tolerances replace the defaults 0.0254 and 0.5.
        If UseCustomTolearnce Then    '使用自定义公差设置
            TheLineTol = TheLineTolearnce    '确定直线的距离公差
            TheAngleTol = TheAngleTolearnce    '确定弧的角度公差
        Else
            ufSess.Modl.AskDistanceTolerance(TheLineTol)              '确定当前建模的距离公差
            ufSess.Modl.AskAngleTolerance(TheAngleTol)              '确定当前建模的角度公差
        End If

        ' When not registered, the message is shown three times and must be dismissed each time;
        ' the build then goes on as normal.
        If SerialNumberBeenPassed = False Then
            Dim KK As Integer = 0
            Do While KK < 3
                KK += 1
                MessageBox.Show("软件还没有注册！需要点击本对话框3次！（第" + KK.ToString() + "次）", _
                                "软件需要注册", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation, _
                                MessageBoxDefaultButton.Button1, _
                                MessageBoxOptions.DefaultDesktopOnly, _
                                False)
            Loop

        End If


'   本子程序的主要功能就是综合前面设计的各种子程序，得到在3d空间有确定位置的文字数据

        PreViewSeparation()

        Try
            ' Deletes the objects from the last run, which were collected by the previous build or
            ' loaded from a picked group, and updates against LocalUndoMarkId_SolidText. ReDim
            ' Preserve trims the array to exactly TheDeleteIndex+1 entries first. Exceptions are
            ' swallowed so that a failed delete does not stop the rebuild.
            If TheDeleteIndex >= 0 Then
                ReDim Preserve TheDeleteObj(TheDeleteIndex)
                TheSess.UpdateManager.AddObjectsToDeleteList(TheDeleteObj)
                TheSess.UpdateManager.DoUpdate(LocalUndoMarkId_SolidText)
                TheDeleteIndex = -1
                TheSolidTextBodyIndex = -1
                TheSolidSinkTextIndex = -1
            End If
        Catch ex As Exception

        End Try
        ' Resets the bookkeeping whether or not the delete succeeded. TheDeleteObj gets
        ' TheDeleteCurveCount+1 slots, both body arrays get 65536 slots, and every index starts at
        ' -1.
        TheDeleteIndex = -1    '保存要删除的对象重新从0开始
        ReDim TheDeleteObj(TheDeleteCurveCount)
        ReDim TheSolidSinkTextBody(65535)           '与以上类似
        TheSolidSinkTextIndex = -1
        ReDim TheSolidTextBodyTag(65535)    '保存的文字的实体的TAG数组
        TheSolidTextBodyIndex = -1

        ' This call must come before the character loop and is the only place ThisExtrudeByZcVect
        ' is used.
        Call UpdateArcCurveText(ThisExtrudeByZcVect)

        Dim xVect(2) As Double
        Dim yVect(2) As Double
        Dim zVect(2) As Double
        Dim cPoint(2) As Double
        Dim ClassifyTextCurve() As CurveObject_Structure = Nothing    '保存一个文字或封闭曲线中的所有曲线
        Dim ClassIndex As Integer
        Dim K1, K2, K3, K4 As Integer, Llength As Double
        Dim TempBodyIndex1 As Integer = -1
        Dim TempBodyIndex2 As Integer = -1
        ' The UF line structure needs its start and end point arrays sized to three coordinates
        ' before CreateLine can fill them.
        Dim LineUfObj As New UFCurve.Line : ReDim LineUfObj.start_point(2) : ReDim LineUfObj.end_point(2)
        Dim lineTag As NXOpen.Tag = 0

        NXCAMSetup.DriveTypeFlag = 1    '由于指令后的矢量在1中，所以需要对NXCAM设置一下，这点很重要。m10
        Try   '分离接近的曲线，识别和连接成不同的组，每个组内部的点是封闭的、相互衔接的，组和组之间的线点分开，可以找到许多线点，比如100个点。而且没有一点重复的。
            ' Entries whose CurveIndex is below 0 have no curves and are skipped.
            For K1 = 0 To LocalClassifyCharIndex
                If LocalClassifyCharCurve(K1).CurveIndex >= 0 Then    '保存用于生成实体的曲线
                    ' Llength is the character's y extent. It sets both the axis line length and
                    ' the extrusion limits -Llength to +Llength. Example: yrMin 2 and yrMax 12
                    ' give 10, so the extrusion runs from -10 to 10 along zVect.
                    Llength = LocalClassifyCharCurve(K1).yrMax - LocalClassifyCharCurve(K1).yrMin
                    ' ClassifyCurveObject fills ClassifyTextCurve with chains of connected curves
                    ' for this character; ClassIndex is the last chain index, and -1 means no
                    ' chain was found.
                    Call ClassifyCurveObject(ClassifyTextCurve, ClassIndex, LocalClassifyCharCurve(K1).CurveTag, LocalClassifyCharCurve(K1).CurveIndex, TheLineTol, TheAngleTol)  'ClassIndex 从0开始
                    If ClassIndex >= 0 Then   '大于0说明有多个封闭曲线，如果是等于0，说明只有本身封闭，没有其他封闭的单链了
                        ' Both buffers get CurveIndex+1 slots. TempTag collects closed-chain
                        ' curves and TempFinalTag collects open-chain curves, and each has its own
                        ' counter.
                        Dim TempTag(LocalClassifyCharCurve(K1).CurveIndex) As NXOpen.Tag
                        Dim TempFinalTag(LocalClassifyCharCurve(K1).CurveIndex) As NXOpen.Tag
                        Dim TempCIndex As Integer = -1
                        Dim TempFinalIndex As Integer = -1
                        xVect(0) = LocalClassifyCharCurve(K1).Final_xVect_X : xVect(1) = LocalClassifyCharCurve(K1).Final_xVect_Y : xVect(2) = LocalClassifyCharCurve(K1).Final_xVect_Z
                        yVect(0) = LocalClassifyCharCurve(K1).Final_yVect_X : yVect(1) = LocalClassifyCharCurve(K1).Final_yVect_Y : yVect(2) = LocalClassifyCharCurve(K1).Final_yVect_Z
                        cPoint(0) = LocalClassifyCharCurve(K1).Final_cPt_x : cPoint(1) = LocalClassifyCharCurve(K1).Final_cPt_y : cPoint(2) = LocalClassifyCharCurve(K1).Final_cPt_z
                        ' zVect is derived from xVect and yVect and scaled to unit length. It is
                        ' the extrusion direction, the axis line direction and the axis stored in
                        ' the attribute below.
                        Call Vect1XtoVect2(xVect, yVect, zVect) : Call UnitVect(zVect)
                        Call SetWcsByTwoVect(xVect, yVect, cPoint)   '用计算得到的新的Z坐标轴及定义另外一轴，同时定位坐标系到曲面某一点
                        ' The optional axis line runs from cPoint for Llength along zVect. It is
                        ' registered for deletion, so it is removed and rebuilt along with the
                        ' solids.
                        If DrawToolAxisLine = True Then   '绘制一条细线表示刀具轴线，和中心点重合
                            LineUfObj.start_point(0) = cPoint(0) : LineUfObj.start_point(1) = cPoint(1) : LineUfObj.start_point(2) = cPoint(2)
                            LineUfObj.end_point(0) = cPoint(0) + Llength * zVect(0) : LineUfObj.end_point(1) = cPoint(1) + Llength * zVect(1) : LineUfObj.end_point(2) = cPoint(2) + Llength * zVect(2)
                            ufSess.Curve.CreateLine(LineUfObj, lineTag) : Call CollectDeleteObj(lineTag)
                            ufSess.Obj.SetLineWidth(lineTag, 2)
                            ufSess.Obj.SetFont(lineTag, 4)    '同样是实线，但是线宽是粗的
                            ufSess.Obj.SetColor(lineTag, TheCenterLineColor)
                            ufSess.Obj.SetName(lineTag, "Char3DCenterNormal_LINE")
                            ufSess.Obj.SetLayer(lineTag, ObjLayer)   '绘制到所定的层上面去
                        End If
                        For K2 = 0 To ClassIndex
                            ' A chain counts as open when its end points are more than TheLineTol
                            ' apart. With a tolerance of 0.0254, a gap of 0.1 is open and a gap of
                            ' 0.01 is closed. AllToOpenedCurve = True sends every chain to the
                            ' open branch.
                            If DistOfTwoPt(ClassifyTextCurve(K2).StartPoint, ClassifyTextCurve(K2).EndPoint) > TheLineTol Or AllToOpenedCurve = True Then   '假如一个曲线是单线，但不是封闭曲线，构造一个实体
                                For K3 = 0 To ClassifyTextCurve(K2).CurveIndex     ' 这种情况没有显示，注意
                                    TempFinalIndex += 1
                                    TempFinalTag(TempFinalIndex) = ClassifyTextCurve(K2).CurvTag(K3)
                                Next
                            Else
                                For K3 = 0 To ClassifyTextCurve(K2).CurveIndex
                                    TempCIndex += 1
                                    TempTag(TempCIndex) = ClassifyTextCurve(K2).CurvTag(K3)
                                    ' Each closed-chain curve is tagged with the chain number, the
                                    ' centre point rounded to 10 places and the axis rounded to 8
                                    ' places, joined by underscores, for example
                                    ' "0_1.5_2_3_0_0_1".
                                    TheAttribInfo.Title = "SelbelixWrapChar_CenPt_AxisVect" : TheAttribInfo.StringValue = K2.ToString + "_" + Math.Round(cPoint(0), 10).ToString() + "_" + Math.Round(cPoint(1), 10).ToString() + "_" + Math.Round(cPoint(2), 10).ToString() + "_" + Math.Round(zVect(0), 8).ToString() + "_" + Math.Round(zVect(1), 8).ToString() + "_" + Math.Round(zVect(2), 8).ToString()
                                    Call CType(NXObjectManager.Get(TempTag(TempCIndex)), NXObject).SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                                Next
                            End If
                        Next
                        ' All closed chains of the character are extruded together as one call. A
                        ' False return shows the closed, single-chain requirement message, and an
                        ' exception shows its text instead of ending the loop.
                        If TempCIndex >= 0 Then
                            ReDim Preserve TempTag(TempCIndex)
                            Try
                                If Not CreateSolidTextByExtrusion(TempTag, TempCIndex, -Llength, Llength, TheLineTol, TheAngleTol, cPoint, zVect, TheManuCloseSolidDoubleAngle, TheManuCloseSolidHeight, _
                                                                TheTextColor, TempBodyIndex1, TempBodyIndex2, True, TheManuCloseSolidToolRadius, TheManuCloseSolidRadius_ID, False, 180, AllCurveSoildModelInfo) Then
                                    MsgBox("创建实体字体失败！所选的曲线必须封闭、成单链，不能出现多条曲线重合、相互交叉、间隙等情况", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
                                End If
                            Catch ex As Exception
                                MsgBox(ex.ToString())
                            End Try
                        End If
                        ' The open chains of the character are merged into one set. They go to the
                        ' combined single-curve extrusion when AllToOpenedCurve is set, and
                        ' otherwise to CreateOpenCurveSolidText.
                        If TempFinalIndex >= 0 Then   '生成用于轮廓铣削的3D曲面,这里我们需要合并所有曲线，对所有的曲线进行更新
                            ReDim Preserve TempFinalTag(TempFinalIndex)
                            If AllToOpenedCurve Then
                                Call CreateCombinSingleCurveSolidTextByExtrusion(TempFinalTag, TempFinalIndex, -Llength, Llength, TheLineTol, TheAngleTol, cPoint, zVect, TheManuSolidFillDoubleAngle, TheManuSolidFillHeight, TheManuCloseSolidHeight, _
                                                                    ObjColor, TheManuSolidFillTopWidth, TempBodyIndex1, TempBodyIndex2, AllCurveSoildModelInfo, Rdb_SingleLineToSolid.Checked)
                            Else
                                Call CreateOpenCurveSolidText(TempFinalTag, TempFinalIndex, zVect, TheLineTol, TheAngleTol)
                            End If
                        End If
                        ' The builders record their bodies in TheSolidSinkTextBody and
                        ' TheSolidTextBodyTag; copying them into the delete list lets the next
                        ' update remove them.
                        For K4 = 0 To TheSolidSinkTextIndex     '这里是例外的一些情况，否则就不能在这里删除，只在最后删除
                            Call CollectDeleteObj(TheSolidSinkTextBody(K4).Tag)    '这里是例外的一种情况
                        Next    '实际上还有一些情况是在最后删除，主要是为了日后的图价，比如实心字体，最后完成以后才能删除所有半成品的曲线，则不能在这里删除
                        For K4 = 0 To TheSolidTextBodyIndex   '最后的封闭曲线的实体的TAG加入删除组
                            Call CollectDeleteObj(TheSolidTextBodyTag(K4))
                        Next
                    End If
                End If
            Next
            ' Trims the list to the used entries; SaveDataToGroup relies on TheDeleteObj having
            ' exactly TheDeleteIndex+1 items.
            ReDim Preserve TheDeleteObj(TheDeleteIndex)    '用于图价的参数信息
        Catch ex As Exception
            MsgBox(ex.ToString())
        Finally
            ' Runs on success and on error, so the user's WCS and the form are always restored.
            Call ufSess.Csys.SetWcs(TheInitCsys)
            Me.Visible = True
            Me.Enabled = True
            Me.BringToFront()
        End Try

    End Sub

    ''' <summary>
    ''' Builds a group from every object in TheDeleteObj and names it. It stores a marker attribute,
    ''' each source curve handle, the last handle index, the form settings and the tire face data on
    ''' the group. LabelPickLastText_Click and GetIniTextCurveByGroupObj read these attributes back,
    ''' so their titles must stay in step.
    ''' </summary>
    Private Sub SaveDataToGroup()

        Dim SelGrouptag As NXOpen.Tag = 0

        Dim TheGroupTagArr(TheDeleteIndex) As NXOpen.Tag
        For K1 = 0 To TheDeleteIndex
            TheGroupTagArr(K1) = TheDeleteObj(K1).Tag
        Next
        ' The count passed is TheDeleteIndex+1, because TheDeleteIndex is the last index and not a
        ' count.
        ufSess.Group.CreateGroup(TheGroupTagArr, TheDeleteIndex + 1, SelGrouptag)
        Dim TheNxGroupx As NXOpen.Group
        TheNxGroupx = CType(NXOpen.Utilities.NXObjectManager.Get(SelGrouptag), Group)
        TheNxGroupx.SetName("Telvizo1990SolidTextGroup")

        ' LabelPickLastText_Click checks for this attribute to accept a group as rebuildable solid
        ' text.
        TheAttribInfo.Title = "TheTelvizo1990SolidTextGroup_ID" : TheAttribInfo.StringValue = "This is SolidText Group"
        TheNxGroupx.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        Dim Str3DTextIni As String = ""
        ' Each handle is stored under The3DTextHandleStr_K with the current display part name
        ' replaced by a fixed file name, and "_AllIndex" holds the last K.
        For K1 = 0 To LocalIniTextCurveIndex
            ufSess.Tag.AskHandleFromTag(LocalIniSelectedNXObjTag(K1), Str3DTextIni)
            Str3DTextIni = Str3DTextIni.Replace(TheDisplayPartName, "MelbetoZcyZcpTemp.prt")
            TheAttribInfo.Title = "The3DTextHandleStr_" + K1.ToString() : TheAttribInfo.StringValue = Str3DTextIni
            TheNxGroupx.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        Next
        TheAttribInfo.Title = "The3DTextHandleStr_AllIndex" : TheAttribInfo.StringValue = LocalIniTextCurveIndex.ToString()
        TheNxGroupx.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        Call SaveInterfaceDataToGroup(TheNxGroupx)

        Call SaveNowTireFaceAttribStringToGroup(TheNxGroupx, LocalNowTireFaceTag, LocalNowTireFaceIndex)    '将目标胎面的属性保存到组

    End Sub

    ''' <summary>
    ''' Lets the user pick a saved solid text group and loads its objects, settings, faces and
    ''' source curves, so the update button rebuilds it in place.
    ''' </summary>
    Private Sub LabelPickLastText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelPickLastText.Click
        Dim IsNXGroup As Boolean = True    '完整选择到整个组，不要分开单独的独立对象

        Dim PinSetObjMask(0) As Selection.MaskTriple
        Dim selobj As TaggedObject = Nothing
        Dim thegroup As Group = Nothing

        Dim thegrouptag As NXOpen.Tag = 0 : selobj = Nothing
        ' The selection mask allows only group objects of subtype 15.
        PinSetObjMask(0).Type = UFConstants.UF_group_type
        PinSetObjMask(0).Subtype = 15
        PinSetObjMask(0).SolidBodySubtype = 0

        Me.Enabled = False         '本窗口灰掉，当处理下面的指令的时候
        Me.Visible = False         '当处理下面的指令的时候，本窗口隐藏起来

        Try
            If SelectSingleObj("选择实体文字对话框", "选择实体文字", IsNXGroup, PinSetObjMask, selobj) = Selection.Response.ObjectSelected Then
                TheDeleteIndex = -1
                LocalIniTextCurveIndex = -1
                Call CloseObjHilight()
                Dim txtstyle As Integer, sbtypr As Integer
                ' If a member object was picked instead of the group itself, AskGroupOfTag finds
                ' the group that owns it.
                ufSess.Obj.AskTypeAndSubtype(selobj.Tag, txtstyle, sbtypr)

                If txtstyle = UFConstants.UF_group_type Then
                    thegroup = CType(selobj, Group)
                Else
                    thegrouptag = 0 : ufSess.Group.AskGroupOfTag(selobj.Tag, thegrouptag)
                    thegroup = CType(NXObjectManager.Get(thegrouptag), NXOpen.Group)
                End If
                ' A group without the marker was not made by SaveDataToGroup, so it is rejected
                ' and the form is restored before exiting.
                If thegroup.HasUserAttribute("TheTelvizo1990SolidTextGroup_ID", NXObject.AttributeType.String, -1) = False Then     '看看是否存在这个标记了没有
                    MsgBox("选择的不是参数化的实体文字，请选择由本软件创建的参数化实体文字！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
                    Me.Visible = True
                    Me.Enabled = True
                    Me.BringToFront()
                    Exit Sub
                End If

                Dim tempNXObjectTag() As NXOpen.Tag = Nothing
                ' AskGroupData returns the member count in TheDeleteIndex, and the decrement turns
                ' it into a last index. Example: 5 members give 4, and TheDeleteObj then holds
                ' slots 0 to 4, which the next update deletes.
                ufSess.Group.AskGroupData(thegroup.Tag, tempNXObjectTag, TheDeleteIndex)
                TheDeleteIndex -= 1
                ReDim TheDeleteObj(TheDeleteIndex)  '保存要删除的对象重新从0开始
                For N4 = 0 To TheDeleteIndex     '需要更新一下，下面描述的是上一轮计算的参数数据，用于更新和设置新的参数
                    TheDeleteObj(N4) = NXObjectManager.Get(tempNXObjectTag(N4))
                Next
                Call GetInterfaceDataToGroup(thegroup)

                Call GetNowTireFaceAttribStringToGroup(thegroup, LocalNowTireFaceTag, LocalNowTireFaceIndex)    '读取目标胎面的属性

                ' Faces saved on the group replace the current face arrays; an index of -1 leaves
                ' the current faces as they are.
                If LocalNowTireFaceIndex >= 0 Then    '如果选择了曲面就优先使用
                    ReDim TheTireSideFace(LocalNowTireFaceIndex)   '要进行修饰的目标胎面的NX对象
                    ReDim TheTireSideFaceTag(LocalNowTireFaceIndex) '要进行的目标胎面的TAG
                    TheTireSideFaceIndex = LocalNowTireFaceIndex    '要进行的目标胎面的数量-1
                    For N3 = 0 To TheTireSideFaceIndex
                        TheTireSideFaceTag(N3) = LocalNowTireFaceTag(N3)
                        TheTireSideFace(N3) = NXObjectManager.Get(TheTireSideFaceTag(N3))
                    Next
                    Call SetFaceNameForGrip(TheTireSideFaceTag, TheTireSideFaceIndex)
                End If

                ' Restores LocalIniSelectedNXObjTag and LocalIniTextCurveIndex so that
                ' BtnUpdateSolidText_Click has source curves to rebuild from.
                Call GetIniTextCurveByGroupObj(thegroup, "The3DTextHandleStr", LocalIniSelectedNXObjTag, LocalIniTextCurveIndex)
                If RdbTextAndClosedProfile.Checked Then
                    Call PreViewSeparation()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
        Me.Visible = True
        Me.Enabled = True
        Me.BringToFront()

    End Sub

    ''' <summary>
    ''' Rebuilds a tag array from the handle attributes written by SaveDataToGroup. Handles that
    ''' resolve to tag 0 are skipped, so the array is compacted and ThisCurveIndex can end below
    ''' AllIndex. Example: AllIndex 3 with entry 1 unresolved gives the tags of entries 0, 2 and 3
    ''' in slots 0 to 2, with index 2. A missing attribute leaves the index at -1.
    ''' </summary>
    Private Sub GetIniTextCurveByGroupObj(ByVal ThisNXObject As NXObject, ByVal ThisMainTitle As String, ByRef ThisCurveTag() As NXOpen.Tag, ByRef ThisCurveIndex As Integer)

        Dim K1 As Integer, AllIndex As Integer = -1
        Dim TempInfo5 As NXOpen.Tag = 0
        ThisCurveIndex = -1
        If ThisNXObject.HasUserAttribute(ThisMainTitle + "_AllIndex", NXObject.AttributeType.String, -1) Then
            ' CType throws when the stored string is not an integer, and the exception goes up to
            ' the caller's handler.
            AllIndex = CType(ThisNXObject.GetUserAttribute(ThisMainTitle + "_AllIndex", NXObject.AttributeType.String, -1).StringValue, Integer)
            If AllIndex >= 0 Then
                ReDim ThisCurveTag(AllIndex)
                For K1 = 0 To AllIndex
                    Call ModuleCreateInsideLib.ReadOneHandleStringInfo_From_NXObject(ThisNXObject, TempInfo5, ThisMainTitle + "_" + K1.ToString())
                    If TempInfo5 <> 0 Then
                        ThisCurveIndex += 1
                        ThisCurveTag(ThisCurveIndex) = TempInfo5
                    End If
                Next
                ' With no resolved handles, ThisCurveIndex is -1 and this gives an empty array.
                ReDim Preserve ThisCurveTag(ThisCurveIndex)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Needs source curves from an earlier selection or a picked group. It puts the saved faces in
    ''' place, builds, and then saves the result as a group.
    ''' </summary>
    Private Sub BtnUpdateSolidText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnUpdateSolidText.Click
        Dim K1 As Integer
        Try
            If LocalIniTextCurveIndex < 0 Then
                MsgBox("还没有选择文字曲线！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
                Exit Sub
            End If
            If LocalNowTireFaceIndex >= 0 Then    '如果选择了曲面就优先使用
                ReDim TheTireSideFace(LocalNowTireFaceIndex)   '要进行修饰的目标胎面的NX对象
                ReDim TheTireSideFaceTag(LocalNowTireFaceIndex) '要进行的目标胎面的TAG
                TheTireSideFaceIndex = LocalNowTireFaceIndex    '要进行的目标胎面的数量-1
                For K1 = 0 To TheTireSideFaceIndex
                    TheTireSideFaceTag(K1) = LocalNowTireFaceTag(K1)
                    TheTireSideFace(K1) = NXObjectManager.Get(TheTireSideFaceTag(K1))
                Next
                Call SetFaceNameForGrip(TheTireSideFaceTag, TheTireSideFaceIndex)
            End If
            ' The single-line mode copies the source curve tags into LocalForSolidFillCurveTag,
            ' which UpdateOnlyOpenCurveSolid uses.
            If Me.RdbOnlySingleLine.Checked Then
                LocalForSolidFillCurveIndex = LocalIniTextCurveIndex    '保存本子程序所需要的参数
                ReDim LocalForSolidFillCurveTag(LocalForSolidFillCurveIndex)
                For K1 = 0 To LocalIniTextCurveIndex
                    LocalForSolidFillCurveTag(K1) = LocalIniSelectedNXObjTag(K1)
                Next
                UpdateOnlyOpenCurveSolid()
            Else
                ' GetSolidTextType sets LocalSolidTextType, which chooses the flag pair in
                ' UpdateSolidTextTypeSub.
                Call GetSolidTextType()   '确定生成实体字体的模式，0全部是封闭曲线形式，1全部是开放的曲线，2-全部是封闭曲线含直径，3全部是开放曲线含直径
                Call UpdateSolidTextTypeSub(LocalSolidTextType)
            End If
            ' This runs after either build path, so the group holds what that path added to
            ' TheDeleteObj.
            Call SaveDataToGroup()   '保存相关信息到组里面
        Catch ex As Exception
            MsgBox(ex.ToString())
            Me.Visible = True
            Me.Enabled = True
            Me.BringToFront()
        Finally
            ' Puts back the face set captured before the 3D separation, so faces loaded from a
            ' group do not carry over to later operations.
            If TheIniTireSideFaceIndex >= 0 Then    '在结束的时候设置需要还原文字的3D分离以前的要构建实体的面
                ReDim TheTireSideFace(TheIniTireSideFaceIndex)   '要进行修饰的目标胎面的NX对象
                ReDim TheTireSideFaceTag(TheIniTireSideFaceIndex) '要进行的目标胎面的TAG
                TheTireSideFaceIndex = TheIniTireSideFaceIndex    '要进行的目标胎面的数量-1
                For K1 = 0 To TheTireSideFaceIndex
                    TheTireSideFaceTag(K1) = TheIniTireSideFaceTag(K1)
                    TheTireSideFace(K1) = TheIniTireSideFace(K1)
                Next
                Call SetFaceNameForGrip(TheTireSideFaceTag, TheTireSideFaceIndex)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Maps the mode to UpdateSolidText_Sub flags. Modes 0 and 2 pass AllToOpenedCurve = True, and
    ''' modes 2 and 3 pass ThisExtrudeByZcVect = True. Any other value builds nothing.
    ''' </summary>
    Private Sub UpdateSolidTextTypeSub(ByVal ThisType As Integer)
        Select Case ThisType
            Case 0   '全部是封闭曲线形式
                Call UpdateSolidText_Sub(True, False)
            Case 1   '全部是开放的曲线
                Call UpdateSolidText_Sub(False, False)
            Case 2   '全部是封闭曲线含直径
                Call UpdateSolidText_Sub(True, True)
            Case 3   '3全部是开放曲线含直径
                Call UpdateSolidText_Sub(False, True)
            Case Else

        End Select
    End Sub


End Class
