' Runs the text-drawing command behind the NX button and restores the form afterwards. BtnNX_Click
' first confirms registration, either by the licence date or by a USB lock check. It then caches
' the work part's layer, colour and line font, disables the form and hands off to
' TakeOutOfBtnNX_Click. That routine copies the UI options into shared fields, sizes the point
' buffers and runs StartUpdateArcText. For a circular centre arc, it also stores the arc's
' geometry on the arc as user attributes. The Finally block always runs, even when registration
' fails, and puts the form, selections and focus back.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Public Sub BtnNX_Click(sender As Object, e As EventArgs) Handles BtnNX.Click
        ' CurrentBox is captured before any work so the Finally block can give focus back to the
        ' same rich text box, even if drawing changes CurrentBox.
        Dim TheLastFoucsType As Integer = CurrentBox
        SetNowTimeString()
        TheLastFoucsBoxNum = CurrentBox
        UpdateAllText_ID = False
        LocalDeleteUndoMarkID = True
        Try
            Try
                ShowLicenseCharNumWarningTimes = 0
                ' Registration is retried only while it has not yet passed. A valid licence date
                ' sets the flag directly. Otherwise the CPU number is read and the lock is queried
                ' through the environment.
                If SerialNumberBeenPassed = False Then
                    If LicenceDateControl() = False Then
                        Get_CPU_Num()
                    Else
                        SerialNumberBeenPassed = True
                    End If
                    If SerialNumberBeenPassed = False Then Sense_5_SetVerifyNumByEnv()
                End If
                Try
                    ' For a lock-based pass (type 2), a window whose name ends in the CPU string
                    ' is looked up. If none is found, the user is warned and the lock is queried
                    ' again. Errors in this recheck are swallowed, so they never clear the
                    ' registration flag.
                    If SerialNumberBeenPassed And SerialPassedType = 2 Then
                        If FindExistFormByName("usr000000000000000000_for_Sense5_id" & TheGetComputerCPUString) <= 0 Then
                            MsgBox("加密锁出现异常！重新查找加密锁", MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "请插上加密锁")
                            Sense_5_SetVerifyNumByEnv()
                        End If
                    End If
                Catch ex As Exception

                End Try
            Catch ex As Exception
                ' Any other failure in the registration block counts as not registered.
                SerialNumberBeenPassed = False
            End Try

            If SerialNumberBeenPassed = False Then
                MessageBox.Show("软件还没有注册！无法使用。建议立即注册，或者插入USB软件锁", "软件需要注册", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
                ' Exit Sub still runs the Finally block, so an unregistered click also re-enables
                ' the form, resets the start flags and restores focus.
                Exit Sub
            End If
            ' These part defaults are cached before drawing. TakeOutOfBtnNX_Click uses
            ' NX_OBJ_Work_Layer when layer option 0 is chosen.
            NX_OBJ_Work_Layer = theWorkPart.Layers.WorkLayer
            NX_OBJ_DefaultColor = theWorkPart.Preferences.ObjectPreferences.GetColor(Preferences.PartObject.ObjectType.General)
            NX_OBJ_DefaultFont = theWorkPart.Preferences.ObjectPreferences.GetLineFont(Preferences.PartObject.ObjectType.Line)
            '确保窗口在最前端.
            Me.BringToFront()
            ' The form stays disabled while drawing so the user cannot edit text or options
            ' mid-run. Finally re-enables it on every path.
            Me.Enabled = False
            ' Paired with ExpandToolStripButton_Click in Finally, which runs whether drawing
            ' succeeds or not.
            CloseToolStripButton_Click(sender, e)
            If RadialScaleOpen = True And DrawTextToIni = True Then
                ' In original-text mode with the radial scale open, the parameter dialog is shown
                ' modally, unless the command was started with StartWidthIniText set.
                If StartWidthIniText = False Then
                    Dim FormIniTextParam1 As New FormIniTextParam
                    FormIniTextParam1.ShowDialog(Me)
                End If
            End If
            TakeOutOfBtnNX_Click()

            '根据需求决定要不要重新渲染
            If AutoFitCurrentView = True Then
                RotateViewToolStripButton_Click(sender, e)
            End If

        Catch ex As Exception
            ' Any exception from drawing, including a non-numeric custom layer text, ends up here
            ' as a message box rather than escaping the click handler.
            MsgBox(ex.ToString)
        Finally
            ' These start flags are reset on every exit path, so they apply to one command run
            ' only.
            StartWithProjectText = False
            StartWidthTransform = False
            StartWidthWrap = False
            Me.Visible = True
            Me.Enabled = True
            Me.BringToFront()
            Try
                ExpandToolStripButton_Click(sender, e)
            Catch ex As Exception

            End Try

            ' Clears the selection in each box whose part was drawn, leaving the caret in place.
            If DrawPart1 Then RtBox1.SelectionLength = 0
            If DrawPart2 Then RtBox2.SelectionLength = 0
            If DrawPart3 Then RtBox3.SelectionLength = 0
            If DrawPart4 Then RtBox4.SelectionLength = 0
            If DrawPart5 Then RtBox5.SelectionLength = 0
            If DrawPart6 Then RtBox6.SelectionLength = 0
            If DrawPart7 Then RtBox7.SelectionLength = 0
            If DrawPart8 Then RtBox8.SelectionLength = 0
            If DrawPart9 Then RtBox9.SelectionLength = 0
            If DrawPart10 Then RtBox10.SelectionLength = 0

            ' Cases 2 to 10 go back to the matching box. Case Else covers box 1 and any other
            ' value. The GotFocus handler is also called directly after Focus().
            Select Case TheLastFoucsType
                Case 2
                    RtBox2.Focus()
                    RtBox2_GotFocus(sender, e)
                Case 3
                    RtBox3.Focus()
                    RtBox3_GotFocus(sender, e)
                Case 4
                    RtBox4.Focus()
                    RtBox4_GotFocus(sender, e)
                Case 5
                    RtBox5.Focus()
                    RtBox5_GotFocus(sender, e)
                Case 6
                    RtBox6.Focus()
                    RtBox6_GotFocus(sender, e)
                Case 7
                    RtBox7.Focus()
                    RtBox7_GotFocus(sender, e)
                Case 8
                    RtBox8.Focus()
                    RtBox8_GotFocus(sender, e)
                Case 9
                    RtBox9.Focus()
                    RtBox9_GotFocus(sender, e)
                Case 10
                    RtBox10.Focus()
                    RtBox10_GotFocus(sender, e)
                Case Else
                    RtBox1.Focus()
                    RtBox1_GotFocus(sender, e)
            End Select
        End Try
    End Sub
    ''' <summary>
    ''' Does the drawing work for BtnNX_Click. It validates the update type against the text mode,
    ''' fixes tolerances, tire faces and target layer, then runs StartUpdateArcText once or twice.
    ''' Finally it records the centre arc's frame on the arc.
    ''' </summary>
    Private Sub TakeOutOfBtnNX_Click()
        DrawBoundary = ChkPartOneBoundary.Checked
        DrawTextToCylinder = CheckBoxCylinder.Checked
        DrawTextToLine = RdB_Line.Checked
        DrawTextToArc = RdB_Arc.Checked
        DrawTextToIni = Rdb_Ini.Checked

        ' Update types above zero are refused for original text and for line text on a cylinder.
        ' Type 2 is also refused for plain line text. For example, type 2 with line checked and
        ' cylinder unchecked shows the warning and returns before anything is drawn.
        If TheArcTextUpdateType > 0 Then
            If DrawTextToIni Or (DrawTextToLine And DrawTextToCylinder) Then
                ShowSingleWarningNXMessage("提示", "原始文字或者柱面文字，无法进行此类更新！")
                Exit Sub
            End If
            If TheArcTextUpdateType = 2 And DrawTextToLine And Not DrawTextToCylinder Then
                ShowSingleWarningNXMessage("提示", "直线文字，不支持贴合功能！")
                Exit Sub
            End If
        End If

        ' The tolerances come from the form's custom values or from the session's modeling
        ' tolerances, and are used for the rest of this run.
        If UseCustomTolearnce = True Then
            TheUsedLineTolearnce = TheLineTolearnce
            TheUsedAngleTolearnce = TheAngleTolearnce
        Else
            ufSess.Modl.AskDistanceTolerance(TheUsedLineTolearnce)
            ufSess.Modl.AskAngleTolerance(TheUsedAngleTolearnce)
        End If

        ' The index is an inclusive upper bound, so index 2 copies three faces. Each tag is
        ' resolved to a Face object for use by the drawing pass.
        If TheNowTireSideFaceIndex >= 0 Then
            TheTireSideFaceIndex = TheNowTireSideFaceIndex
            ReDim TheTireSideFace(0 To TheTireSideFaceIndex)
            ReDim TheTireSideFaceTag(0 To TheTireSideFaceIndex)
            Dim imo As Integer = 0
            While imo <= TheTireSideFaceIndex
                TheTireSideFaceTag(imo) = TheNowTireSideFaceTag(imo)
                TheTireSideFace(imo) = DirectCast(NXOpen.Utilities.NXObjectManager.Get(TheTireSideFaceTag(imo)), Face)
                imo += 1
            End While
        End If

        ExpressionRightID = True
        ' CInt throws on non-numeric text. Out-of-range values are clamped and written back to the
        ' box, so 0 becomes 1 and 300 becomes 256.
        CustomLayerToDraw = CInt(TextBoxCustomLayer.Text)
        If CustomLayerToDraw < 1 Then CustomLayerToDraw = 1 : TextBoxCustomLayer.Text = "1"
        If CustomLayerToDraw > 256 Then CustomLayerToDraw = 256 : TextBoxCustomLayer.Text = "256"
        DrawToLayerType = CmbLayer.SelectedIndex
        Select Case DrawToLayerType
            Case 0
                ObjLayer = NX_OBJ_Work_Layer
            Case 1
                ObjLayer = CustomLayerToDraw
            ' Option 2 takes the layer of TheFirstCurveTag, but only when the centre arc is alive.
            ' Otherwise ObjLayer keeps whatever value it already held.
            Case 2
                If ufSess.Obj.AskStatus(TheTextCenterArcTag) = UFConstants.UF_OBJ_ALIVE Then
                    Dim TheDispProps As UFObj.DispProps
                    Call ufSess.Obj.AskDisplayProperties(TheFirstCurveTag, TheDispProps)
                    ObjOwnerLayer = TheDispProps.layer
                    ObjLayer = ObjOwnerLayer
                End If
        End Select

        ' A VB array bound is the upper index, so a value of 50 gives 51 elements, indices 0 to
        ' 50. Fresh arrays are allocated on every run.
        xTemp = New Double(TheSplinePtNumBoundary) {}
        yTemp = New Double(TheSplinePtNumBoundary) {}
        zTemp = New Double(TheSplinePtNumBoundary) {}
        VectX = New Double(TheSplinePtNumBoundary) {}
        VectY = New Double(TheSplinePtNumBoundary) {}
        VectZ = New Double(TheSplinePtNumBoundary) {}

        ' A linked arc or a link expression needs an extra pass first. It runs with profile-only
        ' drawing forced on and LocalThisIsLinkArcAddComput set. The user's checkbox state is
        ' restored afterwards.
        If TheLinkedArcIndex >= 0 Or CreateLinkExpress = True Then
            '需要调用别的代码
            Dim sender1 As Object = Nothing
            Dim e1 As EventArgs = Nothing
            Dim LastText As Boolean = CheckBoxOnlyDrawProfile.Checked
            DrawOnlyUsePartProfile = True
            CheckBoxOnlyDrawProfile.Checked = True

            LocalThisIsLinkArcAddComput = True

            StartUpdateArcText()
            ' The checkbox is read before it is restored; restoring it then sets DrawOnlyUsePartProfile
            ' back to the user's choice through CheckBoxOnlyDrawProfile_CheckedChanged.
            DrawOnlyUsePartProfile = CheckBoxOnlyDrawProfile.Checked
            CheckBoxOnlyDrawProfile.Checked = LastText
            ' Called with Nothing sender and args, so the handler must not rely on them.
            RtBox1_GotFocus(sender1, e1)
        End If
        ' The main pass always runs with the link flag cleared, whether or not the extra pass ran.
        LocalThisIsLinkArcAddComput = False
        ExpressionRightID = True
        StartUpdateArcText()

        ' After drawing, the working face set is replaced by the initial set, or cleared to index
        ' -1 when there is none. The faces copied from the current selection therefore apply only
        ' to this run.
        If TheIniTireSideFaceIndex >= 0 Then
            TheTireSideFaceIndex = TheIniTireSideFaceIndex
            ReDim TheTireSideFace(0 To TheTireSideFaceIndex)
            ReDim TheTireSideFaceTag(0 To TheTireSideFaceIndex)
            Dim imo As Integer = 0
            While imo <= TheTireSideFaceIndex
                TheTireSideFaceTag(imo) = TheIniTireSideFaceTag(imo)
                TheTireSideFace(imo) = TheIniTireSideFace(imo)
                imo += 1
            End While
        Else
            TheTireSideFaceIndex = -1
            TheTireSideFace = Nothing
            TheTireSideFaceTag = Nothing
        End If


        ' The frame is recorded only for an alive, unlinked centre curve, and only if it is a
        ' circle.
        If ufSess.Obj.AskStatus(TheTextCenterArcTag) = UFConstants.UF_OBJ_ALIVE And TheLinkedArcIndex < 0 Then
            Dim TheObjType As Integer
            Dim TheObjSubType As Integer
            Call ufSess.Obj.AskTypeAndSubtype(TheTextCenterArcTag, TheObjType, TheObjSubType)
            If TheObjType = UFConstants.UF_circle_type Then
                '设置这个圆弧上面的自定义参数
                Dim TypeStartPoint(0 To 2) As Double
                Dim TypeMiddlePoint(0 To 2) As Double
                Dim TypeEndPoint(0 To 2) As Double
                Dim TypeCentrePoint(0 To 2) As Double
                ' The curve is sampled at parameters 0, 0.5 and 1, and the centre is found from
                ' those three points.
                AskCurvePt(TheTextCenterArcTag, 0, TypeStartPoint)
                AskCurvePt(TheTextCenterArcTag, 0.5, TypeMiddlePoint)
                AskCurvePt(TheTextCenterArcTag, 1, TypeEndPoint)
                ComputCircLeCenPointByThreePoint(TypeStartPoint, TypeMiddlePoint, TypeEndPoint, TypeCentrePoint)

                Dim TheNewXVect(0 To 2) As Double
                Dim TheNewYVect(0 To 2) As Double
                ' X runs along the chord from end to start, and Y runs from the centre to the mid
                ' point. For a circular arc these are perpendicular. Example: start (10,0,0), end
                ' (-10,0,0), mid (0,10,0) and centre (0,0,0) give unit X (1,0,0) and unit Y
                ' (0,1,0).
                TheNewXVect(0) = TypeStartPoint(0) - TypeEndPoint(0)
                TheNewXVect(1) = TypeStartPoint(1) - TypeEndPoint(1)
                TheNewXVect(2) = TypeStartPoint(2) - TypeEndPoint(2)
                TheNewYVect(0) = TypeMiddlePoint(0) - TypeCentrePoint(0)
                TheNewYVect(1) = TypeMiddlePoint(1) - TypeCentrePoint(1)
                TheNewYVect(2) = TypeMiddlePoint(2) - TypeCentrePoint(2)


                Dim TempX1(0 To 2) As Double
                Dim TempY1(0 To 2) As Double
                Dim TempO1(0 To 2) As Double

                ' Three reference points: 100 along X, 100 along Y and the origin, given in the
                ' current WCS.
                TempX1(0) = 100
                TempX1(1) = 0
                TempX1(2) = 0

                TempY1(0) = 0
                TempY1(1) = 100
                TempY1(2) = 0

                TempO1(0) = 0
                TempO1(1) = 0
                TempO1(2) = 0

                ' The points must leave the current WCS before it is moved. They are brought back
                ' in only after the WCS is placed on the arc, so the result expresses them in the
                ' arc's frame.
                MapWCS_to_ACS(TempX1)
                MapWCS_to_ACS(TempY1)
                MapWCS_to_ACS(TempO1)

                UnitVect(TheNewXVect)
                UnitVect(TheNewYVect)
                SetWcsByTwoVect(TheNewXVect, TheNewYVect, TypeCentrePoint)

                MapACS_to_WCS(TempX1)
                MapACS_to_WCS(TempY1)
                MapACS_to_WCS(TempO1)

                ' The WCS is put back to the initial one once the arc-frame coordinates are taken.
                Call ufSess.Csys.SetWcs(TheIniWcsTag)

                Dim TheObject As Curve = DirectCast(NXObjectManager.Get(TheTextCenterArcTag), Curve)

                ' Values are stored as strings under fixed titles, so anything reading them later
                ' must use the same titles. They are written with the invariant culture, so Val
                ' reads them back.
                TheAttribInfo.Title = "TheTextCenterArcLast_sPt_x"
                ' TheAttribInfo is a shared object reused for all 21 attributes, so Title and
                ' StringValue are set afresh before each call. Update.Option.Later defers the
                ' update rather than running it per attribute.
                TheAttribInfo.StringValue = TypeStartPoint(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TheTextCenterArcLast_sPt_y"
                TheAttribInfo.StringValue = TypeStartPoint(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TheTextCenterArcLast_sPt_z"
                TheAttribInfo.StringValue = TypeStartPoint(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "TheTextCenterArcLast_mPt_x"
                TheAttribInfo.StringValue = TypeMiddlePoint(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TheTextCenterArcLast_mPt_y"
                TheAttribInfo.StringValue = TypeMiddlePoint(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TheTextCenterArcLast_mPt_z"
                TheAttribInfo.StringValue = TypeMiddlePoint(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "TheTextCenterArcLast_ePt_x"
                TheAttribInfo.StringValue = TypeEndPoint(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TheTextCenterArcLast_ePt_y"
                TheAttribInfo.StringValue = TypeEndPoint(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TheTextCenterArcLast_ePt_z"
                TheAttribInfo.StringValue = TypeEndPoint(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "TheTextCenterArcLast_cPt_x"
                TheAttribInfo.StringValue = TypeCentrePoint(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TheTextCenterArcLast_cPt_y"
                TheAttribInfo.StringValue = TypeCentrePoint(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TheTextCenterArcLast_cPt_z"
                TheAttribInfo.StringValue = TypeCentrePoint(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                ' The reference points in the arc's frame are stored next to the arc's own points.
                ' Together they record how the current WCS sat relative to this arc.
                TheAttribInfo.Title = "RelativeToTextCenterArc_xPt_0"
                TheAttribInfo.StringValue = TempX1(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "RelativeToTextCenterArc_xPt_1"
                TheAttribInfo.StringValue = TempX1(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "RelativeToTextCenterArc_xPt_2"
                TheAttribInfo.StringValue = TempX1(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "RelativeToTextCenterArc_yPt_0"
                TheAttribInfo.StringValue = TempY1(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "RelativeToTextCenterArc_yPt_1"
                TheAttribInfo.StringValue = TempY1(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "RelativeToTextCenterArc_yPt_2"
                TheAttribInfo.StringValue = TempY1(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "RelativeToTextCenterArc_cPt_0"
                TheAttribInfo.StringValue = TempO1(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "RelativeToTextCenterArc_cPt_1"
                TheAttribInfo.StringValue = TempO1(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "RelativeToTextCenterArc_cPt_2"
                TheAttribInfo.StringValue = TempO1(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

            End If
        End If

    End Sub

End Class
