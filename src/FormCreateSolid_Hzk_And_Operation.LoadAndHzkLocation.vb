' Manages the form that builds type-block solids and their machining setup, and finds where a type
' block sits on the tire side face. Loading hides and disables the main form, restores the window
' position, picks the drawing layer and reads settings from an ini file and from the part. Closing
' reverses this, writes the settings back and saves the window position. Each time the form is
' activated it checks that the displayed part is still the one the tool started from.
' GetHzk3D_CordValue turns a boundary, or a picked width line, into outer, middle and inner points
' projected onto TheTireSideFace, using AutoGetHzkWidthAndCenPt when no line was picked;
' DeleteLastHzkSolidBody removes the previous run's bodies in one update.
Imports NXOpen
Imports NXOpen.UserDefinedObjects
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports NXOpen.Drawings
Imports System.Math

Imports System.DirectoryServices


Partial Public Class FormCreateSolid_Hzk_And_Operation
    Inherits System.Windows.Forms.Form

    '-----------------------------------------
    '-----------------------------------------
    '-----------------------------------------
    '------------------------------------
    ''' <summary>
    ''' 主窗体激活
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormCreateSolid_Hzk_And_Operation_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This runs on every activation, so closing or switching parts in NX while the form is
        ' open shuts down both this form and TheFlagForm. Any exception here is swallowed and the
        ' form stays open.
        Try
            If TheSess.Parts.Display Is Nothing Then
                TheFlagForm.Close()
                Me.Close()
                Exit Sub
            End If
            If ufSess.Part.AskNumParts() <= 0 Then
                TheFlagForm.Dispose()
                Me.Close()
                Exit Sub
            End If
            ' Parts are compared by tag, not by name. Any displayed part other than
            ' TheStartPartTag brings up the error and closes both forms.
            If ufSess.Part.AskDisplayPart <> TheStartPartTag Then
                TheNXOpen_UI.NXMessageBox.Show("报警信息", NXOpen.NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" & TheDisplayPartName & "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                TheFlagForm.Close()
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FormCreateSolid_Hzk_And_Operation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim Treestyle As UF.UFUiOnt.TreeMode
        Me.BringToFront()
        ' The main form stays hidden and disabled while this form is open, and only FormClosed
        ' restores it, so the two handlers must stay paired.
        TheMainForm.Enabled = False
        TheMainForm.Visible = False
        ' Clearing the picked width line makes GetHzk3D_CordValue use the automatic width and
        ' centre search until a line is chosen again.
        LocalHzkLineForWidth = Nothing
        Me.Left = TheWindowLocation.HZK_CerateMill_Left
        Me.Top = TheWindowLocation.HZK_CerateMill_Top
        '----------------
        Select Case DrawToLayerType
            Case 0
                ObjLayer = NX_OBJ_Work_Layer
            Case 1
                ObjLayer = CustomLayerToDraw
            Case 2
                ObjLayer = ObjOwnerLayer
        End Select
        '------------------
        Try
            ' The tab follows the current operation navigator view: program order, geometry,
            ' machine tool and method select tabs 0 to 3. Other modes, or a failed query, leave
            ' the tab as it is.
            ufSess.UiOnt.Refresh()
            ufSess.UiOnt.AskView(Treestyle)
            Select Case Treestyle
                Case UFUiOnt.TreeMode.ProgramOrder
                    TabControlGroupSetup.SelectedIndex = 0
                Case UFUiOnt.TreeMode.Geometry
                    TabControlGroupSetup.SelectedIndex = 1
                Case UFUiOnt.TreeMode.MachineTool
                    TabControlGroupSetup.SelectedIndex = 2
                Case UFUiOnt.TreeMode.MachineMethod
                    TabControlGroupSetup.SelectedIndex = 3
            End Select
        Catch ex As Exception

        End Try
        Panel_KongDao.Visible = False
        SetPanel_KongDaoLocation()
        '----------------------------------------------------
        LocalTransFormIniPt(0) = 0.0 : LocalTransFormIniPt(1) = 0.0 : LocalTransFormIniPt(2) = 0.0
        LocalTransFormVectX(0) = 1.0 : LocalTransFormVectX(1) = 0.0 : LocalTransFormVectX(2) = 0.0
        LocalTransFormVectY(0) = 0.0 : LocalTransFormVectY(1) = 1.0 : LocalTransFormVectY(2) = 0.0
        '----------------------------------------------------
        ComboBoxToolCompPosition.SelectedIndex = 0
        ComboBoxToolCompUnit.SelectedIndex = 0
        TextBoxToolCompMinDist.Text = "2.5"
        TextBoxToolCompMinAngle.Text = "10.0"
        TextBoxToolCompAddressNum.Text = "0"
        '
        Try
            ComboBoxSpindleType.SelectedIndex = 0 '机床旋转轴类型

            '新定制活字排版自动定制用的模板文件
            ReadHzkConfigFile(TheVBtoGripPathName & "\" & LocalIniFileName)
            GetSomeCamParamFromPart()

        Catch ex As Exception

        End Try
        '
        TextBoxMainToolDia.Text = HzkMainToolDia.ToString
        TextBox_FloorSideWidth.Text = HzkDalbezoFloorSideWidth.ToString '胎侧顶板宽度
        SetContorlFaceColor()
    End Sub

    Private Sub FormCreateSolid_Hzk_And_Operation_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        TheMainForm.Enabled = True
        TheMainForm.Visible = True
        TheMainForm.BringToFront()
        ' Val reads only the leading numeric text, so an empty or non-numeric entry is stored as
        ' 0. The values are stored before SaveHzkConfigFile runs, so the ini receives the edited
        ' numbers.
        HzkMainToolDia = Val(TextBoxMainToolDia.Text)
        ' The slotting tool diameter is reset to 0.0 on every close instead of being read from the
        ' form.
        HzkDalbezoQiCaoToolDia = 0.0
        HzkDalbezoFloorSideWidth = Val(TextBox_FloorSideWidth.Text)
        SaveHzkConfigFile(TheVBtoGripPathName & "\" & LocalIniFileName)
        SetSomeCamParamForPart()
        CheckBoxHzkBlankBody.Checked = False
        ' The position is kept in TheWindowLocation so the next Load reopens the form in the same
        ' place.
        TheWindowLocation.HZK_CerateMill_Left = Me.Left
        TheWindowLocation.HZK_CerateMill_Top = Me.Top
    End Sub

    ''' <summary>
    ''' 自动获取活字字块曲线的边框宽度和中心点坐标
    ''' </summary>
    ''' <param name="ThisBoundaryCurveObj"></param>
    ''' <param name="ThisBoundaryIndex"></param>
    ''' <param name="OutSidePt"></param>
    ''' <param name="MidPt"></param>
    ''' <param name="InSidePt"></param>
    ''' <remarks></remarks>
    Private Sub AutoGetHzkWidthAndCenPt(ByVal ThisBoundaryCurveObj() As Curve, _
                                        ByVal ThisBoundaryIndex As Integer, _
                                        ByRef OutSidePt() As Double, _
                                        ByRef MidPt() As Double, _
                                        ByRef InSidePt() As Double)
        ' Samples five points on each curve from 0 to ThisBoundaryIndex. The points are summed in
        ' ACS to find an average centre, while GetHzkMaxMinDistPointCenPt updates the outer and
        ' inner values. dpdis and dndis hold squared XY distances from the WCS origin until the
        ' square roots after the loop. The three output arrays must already have three elements,
        ' because they are filled by index.
        Dim a1 As Integer
        Dim dpdis, dndis As Double
        Dim dpAngle, dnAngle As Double
        Dim tmpdpt(2), tmpdpt1, dParam, dp1 As Double
        Dim CenPtStatistical(2) As Double
        Dim TotalCenPt As Integer
        Dim MidAngle As Double
        '
        TotalCenPt = 5 * (ThisBoundaryIndex + 1)
        '
        For a1 = 0 To ThisBoundaryIndex
            ' dParam is always 0 and dp1 always 1, so the calls below sample at 0, 0.25, 0.5, 0.75
            ' and 1.
            dParam = 0.0
            dp1 = 1 - dParam
            Call AskCurvePt(ThisBoundaryCurveObj(a1).Tag, dParam, tmpdpt, tmpdpt1)
            ' The first sample of the first curve seeds both the centre sum and the tracked
            ' values, so the outer and inner radii start out equal.
            If a1 = 0 Then
                ' The point is added to the sum before MapACS_to_WCS changes tmpdpt. The centre is
                ' therefore summed in ACS, while the seed radius and angle are measured in WCS.
                CenPtStatistical(0) = tmpdpt(0)
                CenPtStatistical(1) = tmpdpt(1)
                CenPtStatistical(2) = tmpdpt(2)
                '
                MapACS_to_WCS(tmpdpt)
                dpdis = tmpdpt(0) * tmpdpt(0) + tmpdpt(1) * tmpdpt(1)
                dpAngle = Atan2(tmpdpt(1), tmpdpt(0))
                '
                dndis = dpdis
                dnAngle = dpAngle
            Else
                Call GetHzkMaxMinDistPointCenPt(dpdis, dndis, dpAngle, dnAngle, tmpdpt)
                CenPtStatistical(0) = CenPtStatistical(0) + tmpdpt(0)
                CenPtStatistical(1) = CenPtStatistical(1) + tmpdpt(1)
                CenPtStatistical(2) = CenPtStatistical(2) + tmpdpt(2)
            End If
            '
            Call AskCurvePt(ThisBoundaryCurveObj(a1).Tag, dParam + 0.25 * dp1, tmpdpt, tmpdpt1)
            Call GetHzkMaxMinDistPointCenPt(dpdis, dndis, dpAngle, dnAngle, tmpdpt)
            CenPtStatistical(0) = CenPtStatistical(0) + tmpdpt(0)
            CenPtStatistical(1) = CenPtStatistical(1) + tmpdpt(1)
            CenPtStatistical(2) = CenPtStatistical(2) + tmpdpt(2)
            '
            Call AskCurvePt(ThisBoundaryCurveObj(a1).Tag, dParam + 0.5 * dp1, tmpdpt, tmpdpt1)
            Call GetHzkMaxMinDistPointCenPt(dpdis, dndis, dpAngle, dnAngle, tmpdpt)
            CenPtStatistical(0) = CenPtStatistical(0) + tmpdpt(0)
            CenPtStatistical(1) = CenPtStatistical(1) + tmpdpt(1)
            CenPtStatistical(2) = CenPtStatistical(2) + tmpdpt(2)
            '
            Call AskCurvePt(ThisBoundaryCurveObj(a1).Tag, dParam + 0.75 * dp1, tmpdpt, tmpdpt1)
            Call GetHzkMaxMinDistPointCenPt(dpdis, dndis, dpAngle, dnAngle, tmpdpt)
            CenPtStatistical(0) = CenPtStatistical(0) + tmpdpt(0)
            CenPtStatistical(1) = CenPtStatistical(1) + tmpdpt(1)
            CenPtStatistical(2) = CenPtStatistical(2) + tmpdpt(2)
            '
            Call AskCurvePt(ThisBoundaryCurveObj(a1).Tag, dParam + dp1, tmpdpt, tmpdpt1)
            Call GetHzkMaxMinDistPointCenPt(dpdis, dndis, dpAngle, dnAngle, tmpdpt)
            CenPtStatistical(0) = CenPtStatistical(0) + tmpdpt(0)
            CenPtStatistical(1) = CenPtStatistical(1) + tmpdpt(1)
            CenPtStatistical(2) = CenPtStatistical(2) + tmpdpt(2)
        Next
        '
        dpdis = Sqrt(dpdis)
        dndis = Sqrt(dndis)
        '
        CenPtStatistical(0) = CenPtStatistical(0) / TotalCenPt
        CenPtStatistical(1) = CenPtStatistical(1) / TotalCenPt
        CenPtStatistical(2) = CenPtStatistical(2) / TotalCenPt
        MapACS_to_WCS(CenPtStatistical)
        MidAngle = Atan2(CenPtStatistical(1), CenPtStatistical(0))
        '
        OutSidePt(0) = dpdis * Cos(MidAngle)
        OutSidePt(1) = dpdis * Sin(MidAngle)
        OutSidePt(2) = CenPtStatistical(2)
        '
        InSidePt(0) = dndis * Cos(MidAngle)
        InSidePt(1) = dndis * Sin(MidAngle)
        InSidePt(2) = CenPtStatistical(2)
        MapWCS_to_ACS(OutSidePt)
        MapWCS_to_ACS(InSidePt)
        ' MidPt is averaged after both points are back in ACS, so all three outputs are in ACS
        ' coordinates.
        MidPt(0) = 0.5 * (OutSidePt(0) + InSidePt(0))
        MidPt(1) = 0.5 * (OutSidePt(1) + InSidePt(1))
        MidPt(2) = 0.5 * (OutSidePt(2) + InSidePt(2))
    End Sub

    ''' <summary>
    ''' 获取活字字块的空间定位坐标
    ''' </summary>
    ''' <param name="ThisBoundaryCurve">活字字块边框曲线</param>
    ''' <param name="ThisBoundaryIndex">活字字块边框最外圈曲线(外法线方向)的索引号,可通过搜索最大弧度的控制边框得到</param>
    ''' <param name="UseWidthLine">是否使用选择的方向直线来确定坐标</param>
    ''' <param name="OutPt_Wcs">活字字块在WCS下的外侧坐标点</param>
    ''' <param name="MidPt_Wcs">活字字块在WCS下的中间坐标点</param>
    ''' <param name="InsPt_Wcs">活字字块在WCS下的内侧坐标点</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetHzk3D_CordValue(ByVal ThisBoundaryCurve() As Curve, ByVal ThisBoundaryIndex As Integer, ByVal UseWidthLine As Boolean, ByRef OutPt_Wcs() As Double, ByRef MidPt_Wcs() As Double, ByRef InsPt_Wcs() As Double) As Boolean
        Dim tmpText_Csys() As Double = New Double(2) {}
        Dim tmpText_01() As Double = New Double(2) {}
        Dim tmpText_02() As Double = New Double(2) {}
        Dim tmpText_03() As Double = New Double(2) {}
        Dim tmpPtProj(2, 2) As Double
        Dim tmpPtStartEnd(2, 2) As Double
        Dim tmpIsOk As Boolean
        Try
            GetHzk3D_CordValue = False
            '-------------------------------------------------------------
            If LocalHzkLineForWidth Is Nothing Then
                AutoGetHzkWidthAndCenPt(ThisBoundaryCurve, ThisBoundaryIndex, tmpText_02, tmpText_01, tmpText_03)
            Else
                AskCurvePt(LocalHzkLineForWidth.Tag, 0.0, tmpText_02)
                AskCurvePt(LocalHzkLineForWidth.Tag, 0.5, tmpText_01)
                AskCurvePt(LocalHzkLineForWidth.Tag, 1.0, tmpText_03)
            End If
            ' The width is measured before projection, from the planar points. In the automatic
            ' case it is the radial difference, for example 10 - 8 = 2. It is set even if the
            ' projection below fails.
            LocalHzkWidth = DistOfTwoPt(tmpText_02, tmpText_03)
            '
            MapACS_to_WCS(tmpText_02)
            MapACS_to_WCS(tmpText_01)
            MapACS_to_WCS(tmpText_03)
            tmpText_Csys(0) = 0.0 : tmpText_Csys(1) = 0.0 : tmpText_Csys(2) = 0.0
            ' Uses the WCS origin as the centre. If the first point is closer to it than
            ' DalbezoInsidePt_2D, the ends are swapped so that tmpText_02 is always the outer point
            ' and tmpText_03 the inner one.
            If DistOfTwoPt(tmpText_02, tmpText_Csys) < DistOfTwoPt(DalbezoInsidePt_2D, tmpText_Csys) Then
                Dim tmpPtIns(2) As Double
                tmpPtIns(0) = tmpText_02(0) : tmpPtIns(1) = tmpText_02(1) : tmpPtIns(2) = tmpText_02(2)
                '
                tmpText_02(0) = tmpText_03(0) : tmpText_02(1) = tmpText_03(1) : tmpText_02(2) = tmpText_03(2)
                tmpText_03(0) = tmpPtIns(0) : tmpText_03(1) = tmpPtIns(1) : tmpText_03(2) = tmpPtIns(2)
            End If
            MapWCS_to_ACS(tmpText_03)
            MapWCS_to_ACS(tmpText_01)
            MapWCS_to_ACS(tmpText_02)
            '
            tmpPtStartEnd(0, 0) = tmpText_03(0) : tmpPtStartEnd(0, 1) = tmpText_03(1) : tmpPtStartEnd(0, 2) = tmpText_03(2)
            tmpPtStartEnd(1, 0) = tmpText_01(0) : tmpPtStartEnd(1, 1) = tmpText_01(1) : tmpPtStartEnd(1, 2) = tmpText_01(2)
            tmpPtStartEnd(2, 0) = tmpText_02(0) : tmpPtStartEnd(2, 1) = tmpText_02(1) : tmpPtStartEnd(2, 2) = tmpText_02(2)
            tmpIsOk = False
            ' Projects the three points onto TheTireSideFace. If tmpIsOk comes back False, the
            ' function shows the message and returns False without writing the outputs.
            Call CreateProjectPoint(tmpPtStartEnd, 2, TheTireSideFace, tmpPtProj, tmpIsOk)
            If tmpIsOk = True Then
                InsPt_Wcs(0) = tmpPtProj(0, 0) : InsPt_Wcs(1) = tmpPtProj(0, 1) : InsPt_Wcs(2) = tmpPtProj(0, 2)
                MidPt_Wcs(0) = tmpPtProj(1, 0) : MidPt_Wcs(1) = tmpPtProj(1, 1) : MidPt_Wcs(2) = tmpPtProj(1, 2)
                OutPt_Wcs(0) = tmpPtProj(2, 0) : OutPt_Wcs(1) = tmpPtProj(2, 1) : OutPt_Wcs(2) = tmpPtProj(2, 2)
            Else
                MsgBox("活字块无法创建！注意是否漏选了曲面，或者活字块已经超出了曲面范围！", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
                GetHzk3D_CordValue = False
                Exit Function
            End If
            '------------------------------------------------------------------
            MapACS_to_WCS(OutPt_Wcs)
            MapACS_to_WCS(MidPt_Wcs)
            MapACS_to_WCS(InsPt_Wcs)
            LocalHzkCenPtOnFace_Wcs(0) = MidPt_Wcs(0)
            LocalHzkCenPtOnFace_Wcs(1) = MidPt_Wcs(1)
            LocalHzkCenPtOnFace_Wcs(2) = MidPt_Wcs(2)
            '
            GetHzk3D_CordValue = True
        Catch ex As Exception
            MsgBox("胎侧曲面轮廓错误！" & vbCrLf & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            GetHzk3D_CordValue = False
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' 删除上次生成的活字字块实体
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteLastHzkSolidBody()
        ' LocalHzkBoubdaryCurve(0) must be set before this is called, because it is read outside
        ' any Try.
        Dim nErrs As Integer
        ' The string attribute serves as a marker: GetHzkLastHzkBodyFromBoundary is called to look
        ' up the earlier bodies only when the first boundary curve carries it.
        If LocalHzkBoubdaryCurve(0).HasUserAttribute("LocalBody_Hzk_M1_Index", (NXOpen.NXObject.AttributeType.String), -1) Then
            Call GetLastHzkBodyFromBoundary(LocalHzkBoubdaryCurve(0))
        End If
        '
        Dim markId As NXOpen.Session.UndoMarkId
        ' An invisible undo mark groups the deletion. Clearing the lists first ensures that
        ' DoUpdate acts only on the bodies queued below.
        markId = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Invisible, "删除上次活字块实体")
        TheSess.UpdateManager.ClearErrorList()
        TheSess.UpdateManager.ClearDeleteList()
        TheSess.UpdateManager.InterpartDelay = True
        ' Each body is queued in its own Try, so a failure on one does not stop the rest from
        ' being queued; fields that are Nothing are skipped.
        Try
            If Not LocalBody_Hzk_M1 Is Nothing Then
                TheSess.UpdateManager.AddObjectsToDeleteList(LocalBody_Hzk_M1)
            End If
        Catch ex As Exception
        End Try
        Try
            If Not LocalBody_Hzk_M2 Is Nothing Then
                TheSess.UpdateManager.AddObjectsToDeleteList(LocalBody_Hzk_M2)
            End If
        Catch ex As Exception
        End Try
        Try
            If Not LocalBody_Hzk_R1 Is Nothing Then
                TheSess.UpdateManager.AddObjectsToDeleteList(LocalBody_Hzk_R1)
            End If
        Catch ex As Exception
        End Try
        Try
            If Not LocalBody_Hzk_R2 Is Nothing Then
                TheSess.UpdateManager.AddObjectsToDeleteList(LocalBody_Hzk_R2)
            End If
        Catch ex As Exception
        End Try
        Try
            If Not LocalBody_Hzk_K1 Is Nothing Then
                TheSess.UpdateManager.AddObjectsToDeleteList(LocalBody_Hzk_K1)
            End If
        Catch ex As Exception
        End Try
        Try
            If Not LocalBody_Hzk_K2 Is Nothing Then
                TheSess.UpdateManager.AddObjectsToDeleteList(LocalBody_Hzk_K2)
            End If
        Catch ex As Exception
        End Try
        ' DoUpdate against the mark performs all queued deletions in one step and returns the
        ' error count.
        nErrs = TheSess.UpdateManager.DoUpdate(markId)
    End Sub

End Class
