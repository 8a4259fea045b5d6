' Lets the user pick curve text laid out along an arc, previews how it splits into single
' characters, and places each character onto a selected face. The select, add and remove handlers
' maintain the shared tag array LocalIniSelectedNXObjTag together with LocalIniTextCurveIndex,
' which holds its last valid index, with -1 meaning nothing is selected. When
' RdbTextAndClosedProfile is checked, each of these handlers redraws the preview through
' PreViewSeparation. PreViewSeparation splits the original curves into local arrays only.
' UpdateArcCurveText instead copies the curves, splits the copies into the shared
' LocalClassifyCharCurve/LocalClassifyCharIndex, and then moves each character. Both paths draw
' one sheared frame per character through ShowCharDirectionAndFrame.
Imports NXOpen.UF
Imports System.Math

Partial Public Class FormManuFill3DCreate
    Inherits System.Windows.Forms.Form

    '曲线文字分离后每个字的结构体
    '将文字分离后的字的数量
    '将文字分离后，当作实体填充的曲线的数量

    '拉伸实体时选择的胎面表面

#Region "显示分离后的文字的基准线和方向"
    ''' <summary>
    ''' Draws a temporary four-sided frame around one separated character, centred on the
    ''' character's stored centre and aligned to its stored x/y directions. The frame's width is an
    ''' arc length and its height a straight span, each padded by FrameDist on both sides. The frame
    ''' is sheared by the slant angle so that it leans like italic text.
    ''' </summary>
    Private Sub ShowCharDirectionAndFrame(ByVal ThisCharSeparateStruct As Comput.SeparateCurveTextStruct,
                                                ByVal ThisSlantAngle As Double,
                                                ByVal ThisDistTol As Double,
                                                ByVal FrameDist As Double)
        Dim ThisCenterPt(2), ThisNewXvect(2), ThisNewYvect(2) As Double
        Dim Pt1(2), Pt2(2), Pt3(2), Pt4(2), TheCenterPt(2) As Double
        TheCenterPt(0) = Val(TheMainForm.TextBox_X.Text)
        TheCenterPt(1) = Val(TheMainForm.TextBox_Y.Text)
        TheCenterPt(2) = Val(TheMainForm.TextBox_Z.Text)
        '下面的定义的是显示不同线框的线型信息
        Dim NewColorProps As New NXOpen.UF.UFObj.DispProps
        NewColorProps.font = 3
        Dim Top_Tag As NXOpen.Tag = 0
        Dim ThenewSlantAngle As Double = ThisSlantAngle * PiDivBy180  '将角度转换为弧度
        ' The arc radius is recomputed here from the full selection rather than passed in. This
        ' means the frame width always follows the geometric radius, even when UpdateArcCurveText
        ' was told to use a fixed radius.
        Dim TheArcRadius As Double = Comput.GetCurvesTotalLocationRadius(LocalIniSelectedNXObjTag,
                                                                    LocalIniTextCurveIndex, TheCenterPt, ThisDistTol)
        ' The clamp keeps the width from collapsing to almost nothing when the curves sit very
        ' near the centre point.
        If TheArcRadius < 0.1 Then '如果这个半径过小，则将其调大。
            TheArcRadius = 0.1
        End If
        ufSess.View.AskWorkView(Top_Tag)
        ' The xa span is treated as degrees and turned into arc length by R·π/180·span. Example:
        ' R=100, span 5° gives 8.727, and with FrameDist 0.5 the width becomes 8.727+1=9.727.
        Dim StrLen As Double = TheArcRadius * PiDivBy180 * (ThisCharSeparateStruct.xaMax - ThisCharSeparateStruct.xaMin) + 2 * FrameDist '单个字的长宽典范判断，以防止出现长宽颠倒的情况。
        ' The height is the straight yr span plus the same padding on top and bottom, so no radius
        ' is involved.
        Dim StrHeight As Double = ThisCharSeparateStruct.yrMax - ThisCharSeparateStruct.yrMin + 2 * FrameDist
        Try
            ' A negative CurveIndex marks a slot with no curves, and such a slot draws no frame.
            If ThisCharSeparateStruct.CurveIndex >= 0 Then
                ThisCenterPt(0) = ThisCharSeparateStruct.cPt_X
                ThisCenterPt(1) = ThisCharSeparateStruct.cPt_Y
                ThisCenterPt(2) = ThisCharSeparateStruct.cPt_Z
                ThisNewXvect(0) = ThisCharSeparateStruct.xVect_X
                ThisNewXvect(1) = ThisCharSeparateStruct.xVect_Y
                ThisNewXvect(2) = ThisCharSeparateStruct.xVect_Z

                ThisNewYvect(0) = ThisCharSeparateStruct.yVect_X
                ThisNewYvect(1) = ThisCharSeparateStruct.yVect_Y
                ThisNewYvect(2) = ThisCharSeparateStruct.yVect_Z

                ' Both axes are normalised so that the half-width and half-height offsets below
                ' are true distances.
                Comput.UnitVect(ThisNewXvect)  '先将移动后的Xc和Yc向量单位化
                Comput.UnitVect(ThisNewYvect)
                ' Pt1 is the bottom-left corner (−x, −y). Pt2 is top-left, Pt3 is bottom-right and
                ' Pt4 is top-right, each built the same way from the centre.
                Pt1(0) = ThisCenterPt(0) - 0.5 * StrLen * ThisNewXvect(0) - 0.5 * StrHeight * ThisNewYvect(0)
                Pt1(1) = ThisCenterPt(1) - 0.5 * StrLen * ThisNewXvect(1) - 0.5 * StrHeight * ThisNewYvect(1)
                Pt1(2) = ThisCenterPt(2) - 0.5 * StrLen * ThisNewXvect(2) - 0.5 * StrHeight * ThisNewYvect(2)
                ' Shear: each bottom corner moves by −½·h·tan(slant) along x and each top corner
                ' by +½·h·tan(slant). Example: h=10 and slant 10° give tan≈0.1763, so each corner
                ' shifts 0.882 and the top edge sits 1.763 to the right of the bottom edge.
                Pt1(0) = Pt1(0) - 0.5 * StrHeight * Tan(ThenewSlantAngle) * ThisNewXvect(0)
                Pt1(1) = Pt1(1) - 0.5 * StrHeight * Tan(ThenewSlantAngle) * ThisNewXvect(1)
                Pt1(2) = Pt1(2) - 0.5 * StrHeight * Tan(ThenewSlantAngle) * ThisNewXvect(2)


                Pt2(0) = ThisCenterPt(0) - 0.5 * StrLen * ThisNewXvect(0) + 0.5 * StrHeight * ThisNewYvect(0)
                Pt2(1) = ThisCenterPt(1) - 0.5 * StrLen * ThisNewXvect(1) + 0.5 * StrHeight * ThisNewYvect(1)
                Pt2(2) = ThisCenterPt(2) - 0.5 * StrLen * ThisNewXvect(2) + 0.5 * StrHeight * ThisNewYvect(2)
                Pt2(0) = Pt2(0) + 0.5 * StrHeight * Tan(ThenewSlantAngle) * ThisNewXvect(0)
                Pt2(1) = Pt2(1) + 0.5 * StrHeight * Tan(ThenewSlantAngle) * ThisNewXvect(1)
                Pt2(2) = Pt2(2) + 0.5 * StrHeight * Tan(ThenewSlantAngle) * ThisNewXvect(2)


                Pt3(0) = ThisCenterPt(0) + 0.5 * StrLen * ThisNewXvect(0) - 0.5 * StrHeight * ThisNewYvect(0)
                Pt3(1) = ThisCenterPt(1) + 0.5 * StrLen * ThisNewXvect(1) - 0.5 * StrHeight * ThisNewYvect(1)
                Pt3(2) = ThisCenterPt(2) + 0.5 * StrLen * ThisNewXvect(2) - 0.5 * StrHeight * ThisNewYvect(2)
                Pt3(0) = Pt3(0) - 0.5 * StrHeight * Tan(ThenewSlantAngle) * ThisNewXvect(0)
                Pt3(1) = Pt3(1) - 0.5 * StrHeight * Tan(ThenewSlantAngle) * ThisNewXvect(1)
                Pt3(2) = Pt3(2) - 0.5 * StrHeight * Tan(ThenewSlantAngle) * ThisNewXvect(2)


                Pt4(0) = ThisCenterPt(0) + 0.5 * StrLen * ThisNewXvect(0) + 0.5 * StrHeight * ThisNewYvect(0)
                Pt4(1) = ThisCenterPt(1) + 0.5 * StrLen * ThisNewXvect(1) + 0.5 * StrHeight * ThisNewYvect(1)
                Pt4(2) = ThisCenterPt(2) + 0.5 * StrLen * ThisNewXvect(2) + 0.5 * StrHeight * ThisNewYvect(2)
                Pt4(0) = Pt4(0) + 0.5 * StrHeight * Tan(ThenewSlantAngle) * ThisNewXvect(0)
                Pt4(1) = Pt4(1) + 0.5 * StrHeight * Tan(ThenewSlantAngle) * ThisNewXvect(1)
                Pt4(2) = Pt4(2) + 0.5 * StrHeight * Tan(ThenewSlantAngle) * ThisNewXvect(2)

                ' The four segments are Pt1-Pt2 (left), Pt1-Pt3 (bottom), Pt3-Pt4 (right) and
                ' Pt2-Pt4 (top), which together close the quadrilateral.
                ufSess.Disp.DisplayTemporaryLine(Top_Tag, CType(4, UFDisp.ViewType), Pt1, Pt2, NewColorProps)
                ufSess.Disp.DisplayTemporaryLine(Top_Tag, CType(4, UFDisp.ViewType), Pt1, Pt3, NewColorProps)
                ufSess.Disp.DisplayTemporaryLine(Top_Tag, CType(4, UFDisp.ViewType), Pt3, Pt4, NewColorProps)
                ufSess.Disp.DisplayTemporaryLine(Top_Tag, CType(4, UFDisp.ViewType), Pt2, Pt4, NewColorProps)

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

#End Region


#Region "分离并创建新创建的字对应的曲线和实体"
    ''' <summary>
    ''' Copies and splits the selected arc text into characters, draws their frames, and moves each
    ''' character's curves onto the face found under its centre. When ThisManuExtrudeByZC_Vect is
    ''' True, the WCS Z direction replaces the face normal as each character's new normal.
    ''' </summary>
    Private Sub UpdateArcCurveText(ByVal ThisManuExtrudeByZC_Vect As Boolean)
        Dim I, J, K As Integer
        Dim StepLen As Double
        ' The step is 0.475 times the entered value, so an entry of 2 gives 0.95. It is raised
        ' below to at least twice the distance tolerance.
        StepLen = 0.475 * Val(TextBoxStepLen.Text)
        Dim ThisTextPhase As Double = Val(TheMainForm.TextBoxPhase.Text)  '设置文字的相位角。只有对于开放的单行文字，才会出现相位角，例如文字为'ABCDE'相位角的起始点为'A'的中心点到x=0轴的角度。相位角默认为0。
        '注意实际操作过程中，应该假定分离后的一个字的中心点为文字的中心点，而不能假定为整个文字的集合中心。
        Dim TheCenterPt(2) As Double
        Dim MoveObjStartPt As New UFCurve.Line
        MoveObjStartPt.start_point = New Double(2) {}
        MoveObjStartPt.end_point = New Double(2) {}
        '开始创建文字
        TheCenterPt(0) = Val(TheMainForm.TextBox_X.Text)
        TheCenterPt(1) = Val(TheMainForm.TextBox_Y.Text)
        TheCenterPt(2) = Val(TheMainForm.TextBox_Z.Text)
        ' The guard stops here before any copying happens, because an index of -1 means no curves
        ' are selected.
        If LocalIniTextCurveIndex < 0 Then
            MsgBox("还没有选择圆弧文字！", MsgBoxStyle.MsgBoxSetForeground +
                                            MsgBoxStyle.Exclamation, "请选择圆弧文字")
            Exit Sub
        End If
        ' These defaults are always overwritten, either by the custom tolerances or by the current
        ' modelling tolerances.
        Dim DistTol As Double = 0.0254
        Dim AngleTol As Double = 0.5

        If UseCustomTolearnce = True Then
            DistTol = TheLineTolearnce
            AngleTol = TheAngleTolearnce
        Else
            ufSess.Modl.AskDistanceTolerance(DistTol)
            ufSess.Modl.AskAngleTolerance(AngleTol)
        End If

        ' Example: with DistTol 0.0254, any step below 0.0508 becomes 0.0508.
        If StepLen < DistTol * 2.0 Then
            StepLen = DistTol * 2.0
        End If
        Dim TheArcRadius As Double = 235 '注意，此处曲线分离时，首先要定义一个半径，该半径指的将文字延圆弧方向展开所得到的曲线的一个圆弧的半径，该圆弧刚好存在于文字上或者在文字的正前方。
        ' The radius comes either from the fixed value of the close-text radius option or from the
        ' selected curves around the centre point typed on the main form.
        If TheManuCloseSolidTextRadius_ID = True Then
            TheArcRadius = TheManuCloseSolidTextRadiusValue
        Else
            TheArcRadius = Comput.GetCurvesTotalLocationRadius(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, TheCenterPt, DistTol)
        End If

        ' A radius below 0.5 aborts the run before the curves are copied, so nothing is created.
        If TheArcRadius < 0.5 Then
            MsgBox("排布半径过小，请更改！", MsgBoxStyle.MsgBoxSetForeground +
                                            MsgBoxStyle.Exclamation, "排布半径过小")
            Exit Sub
        End If

        Dim DefaultX_Vect(2), DefaultY_Vect(2) As Double
        DefaultX_Vect(0) = 1.0
        DefaultX_Vect(1) = 0.0
        DefaultX_Vect(2) = 0.0
        DefaultY_Vect(0) = 0.0
        DefaultY_Vect(1) = 1.0
        DefaultY_Vect(2) = 0.0
        Dim CenterPt(2), NewXvect(2), NewYvect(2) As Double
        Dim DefaultZ_Vect(2) As Double
        DefaultZ_Vect(0) = 0.0
        DefaultZ_Vect(1) = 0.0
        DefaultZ_Vect(2) = 1.0
        '尤其注意以下判断，这个判断使得我们可以将被选择的胎面默认拉伸其自身的法向，这个方向很重要
        Dim NowSideFaceVector_ACS(2) As Double
        NowSideFaceVector_ACS(0) = 0.0
        NowSideFaceVector_ACS(1) = 0.0
        NowSideFaceVector_ACS(2) = 1.0
        MapVectWCS_to_ACS(NowSideFaceVector_ACS)
        UnitVect(NowSideFaceVector_ACS)

        Dim IsOnFace As Boolean = False
        Dim NowSideFacePt(2), NowSideFaceVector(2), CharCenter(2) As Double
        Dim FinalXvect(2), FinalYvect(2) As Double
        ' The frame padding is 0.4 of the step, but never less than 0.1. Example: a step of 0.95
        ' gives 0.38.
        Dim StrFrameDist As Double = 0.4 * StepLen '单个字的外部显示框8面的偏置值
        If StrFrameDist < 0.1 Then
            StrFrameDist = 0.1
        End If
        Try
            '将所有的原始曲线文字复制一次，作处理备用。
            CopyNXObject(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, LocalIniTextCurveTag)
            '开始将符号分离
            SeparateArcCurveText(LocalIniTextCurveTag, LocalIniTextCurveIndex, TheArcRadius, TheCenterPt,
                          StepLen, AngleTol, DistTol, 0,
                          Val(TextBoxLineTextSlantAngle.Text),
                          LocalClassifyCharCurve, LocalClassifyCharIndex, True)
            '在显示分离后的曲线文字时，不仅需要显示分离后的曲线文字，还需要同时显示文字的外部轮廓信息，即包含每个字对应的长、宽、高三个方向的外部正交轮廓信息
            ufSess.Disp.Refresh()
            ' Both loops run from 0 to the last valid index inclusive. When LocalClassifyCharIndex
            ' is -1, neither loop runs.
            For I = 0 To LocalClassifyCharIndex
                ShowCharDirectionAndFrame(LocalClassifyCharCurve(I), Val(TextBoxLineTextSlantAngle.Text), DistTol, StrFrameDist)
            Next
            '将分离后的字体移动到指定的地方
            For I = 0 To LocalClassifyCharIndex
                ' Only slots that hold curves are placed, which matches the skip rule in
                ' ShowCharDirectionAndFrame.
                If LocalClassifyCharCurve(I).CurveIndex >= 0 Then
                    CenterPt(0) = LocalClassifyCharCurve(I).cPt_X
                    CenterPt(1) = LocalClassifyCharCurve(I).cPt_Y
                    CenterPt(2) = LocalClassifyCharCurve(I).cPt_Z
                    NewXvect(0) = LocalClassifyCharCurve(I).xVect_X
                    NewXvect(1) = LocalClassifyCharCurve(I).xVect_Y
                    NewXvect(2) = LocalClassifyCharCurve(I).xVect_Z

                    NewYvect(0) = LocalClassifyCharCurve(I).yVect_X
                    NewYvect(1) = LocalClassifyCharCurve(I).yVect_Y
                    NewYvect(2) = LocalClassifyCharCurve(I).yVect_Z
                    '***************************************************
                    IsOnFace = False
                    ' The stored centre is in absolute coordinates. A separate copy is mapped to
                    ' WCS before the face query, so CenterPt stays absolute for the move that
                    ' follows.
                    CharCenter(0) = CenterPt(0)
                    CharCenter(1) = CenterPt(1)
                    CharCenter(2) = CenterPt(2)
                    MapACS_to_WCS(CharCenter)
                    Call GetCharNormalLineData(CharCenter, IsOnFace, NowSideFacePt, NowSideFaceVector)
                    ' The ZC override comes after the face query, so IsOnFace and the face point
                    ' still come from that query.
                    If ThisManuExtrudeByZC_Vect = True Then
                        NowSideFaceVector(0) = NowSideFaceVector_ACS(0)
                        NowSideFaceVector(1) = NowSideFaceVector_ACS(1)
                        NowSideFaceVector(2) = NowSideFaceVector_ACS(2)
                    End If

                    ' The character keeps its own x direction. The new y direction is derived from
                    ' the face normal and that x direction, and the final frame is written back
                    ' into the struct for later steps.
                    If IsOnFace = True Then
                        FinalXvect(0) = NewXvect(0)
                        FinalXvect(1) = NewXvect(1)
                        FinalXvect(2) = NewXvect(2)
                        Vect1XtoVect2(NowSideFaceVector, FinalXvect, FinalYvect)
                        UnitVect(FinalYvect)
                        UnitVect(NowSideFaceVector)
                        LocalClassifyCharCurve(I).Final_cPt_x = NowSideFacePt(0)
                        LocalClassifyCharCurve(I).Final_cPt_y = NowSideFacePt(1)
                        LocalClassifyCharCurve(I).Final_cPt_z = NowSideFacePt(2)
                        LocalClassifyCharCurve(I).Final_xVect_X = FinalXvect(0)
                        LocalClassifyCharCurve(I).Final_xVect_Y = FinalXvect(1)
                        LocalClassifyCharCurve(I).Final_xVect_Z = FinalXvect(2)

                        LocalClassifyCharCurve(I).Final_yVect_X = FinalYvect(0)
                        LocalClassifyCharCurve(I).Final_yVect_Y = FinalYvect(1)
                        LocalClassifyCharCurve(I).Final_yVect_Z = FinalYvect(2)

                        ' Moves the character's curves from the frame at its separated position to
                        ' the frame at the face point.
                        MoveObjByTwoCsys(CenterPt, NewXvect, NewYvect, NowSideFacePt, FinalXvect, FinalYvect,
                                     LocalClassifyCharCurve(I).CurveTag, LocalClassifyCharCurve(I).CurveIndex)

                    Else
                        ' When a character does not land on a face, the loop stops. Characters
                        ' already moved stay where they were placed, and the ones after this
                        ' character are not moved.
                        MsgBox("出现错误，请确认已经正确选择了胎侧曲面。", MsgBoxStyle.MsgBoxSetForeground +
                                                          MsgBoxStyle.Critical, "错误报警")
                        Exit For
                    End If
                End If
            Next

            ' Turns off highlighting and deletes the group set selected by the DeleteGroups value
            ' before finishing.
            Dim partCleanup1 As NXOpen.PartCleanup
            partCleanup1 = TheSess.NewPartCleanup()
            partCleanup1.TurnOffHighlighting = True
            partCleanup1.GroupsToDelete = CType(2, NXOpen.PartCleanup.DeleteGroups)
            partCleanup1.DoCleanup()
            partCleanup1.Dispose()

        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        Finally
            ' The model update runs on both the normal path and the exception path, because the
            ' Exit Sub in Catch still passes through Finally.
            ufSess.Modl.Update()
        End Try
    End Sub

    ''' <summary>
    ''' Shows only the split frames. It separates the original selected curves, not copies, into
    ''' local arrays, and it passes False as the last argument, so LocalClassifyCharCurve is left
    ''' untouched.
    ''' </summary>
    Private Sub PreViewSeparation()
        Dim I, J As Integer
        Dim ThisCharCurve() As Comput.SeparateCurveTextStruct = Nothing
        Dim ThisCurveIndex As Integer

        '用于改变一个字的分离后的宽度
        Dim StepLen As Double
        ' The step has a floor of 0.02 here, then a floor of twice the tolerance. The 0.5 radius
        ' check and the fixed-radius option of UpdateArcCurveText do not apply here.
        StepLen = 0.475 * Val(TextBoxStepLen.Text)
        If StepLen < 0.02 Then
            StepLen = 0.02
        End If
        Dim StrFrameDist As Double = 0.4 * StepLen '单个字的外部显示框8面的偏置值
        If StrFrameDist < 0.1 Then
            StrFrameDist = 0.1
        End If
        Dim TheCenterPt(2) As Double
        TheCenterPt(0) = Val(TheMainForm.TextBox_X.Text)
        TheCenterPt(1) = Val(TheMainForm.TextBox_Y.Text)
        TheCenterPt(2) = Val(TheMainForm.TextBox_Z.Text)
        Dim ThisSlantAngle As Double = Val(TextBoxLineTextSlantAngle.Text)

        Dim DistTol As Double = 0.0254
        Dim AngleTol As Double = 0.5
        If UseCustomTolearnce = True Then
            DistTol = TheLineTolearnce
            AngleTol = TheAngleTolearnce
        Else
            ufSess.Modl.AskDistanceTolerance(DistTol)
            ufSess.Modl.AskAngleTolerance(AngleTol)
        End If

        If StepLen < 2.0 * DistTol Then
            StepLen = 2.0 * DistTol
        End If

        Dim TheArcRadius As Double = GetCurvesTotalLocationRadius(LocalIniSelectedNXObjTag,
                                                                    LocalIniTextCurveIndex, TheCenterPt, DistTol)
        If LocalIniTextCurveIndex < 0 Then
            MsgBox("还没有选择原始圆弧文字！", MsgBoxStyle.MsgBoxSetForeground +
                                            MsgBoxStyle.Exclamation, "请选择圆弧文字")
            Exit Sub
        End If
        ' Errors end the preview silently, with no message box.
        Try
            SeparateArcCurveText(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, TheArcRadius, TheCenterPt,
                          StepLen, AngleTol, DistTol, 0,
                          ThisSlantAngle,
                          ThisCharCurve, ThisCurveIndex, False)
            ufSess.Disp.Refresh()
            For I = 0 To ThisCurveIndex
                ShowCharDirectionAndFrame(ThisCharCurve(I), ThisSlantAngle, DistTol, StrFrameDist)
            Next
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Starts a fresh selection of arc text. It hides the form during interactive picking and
    ''' resets all character and solid bookkeeping.
    ''' </summary>
    Private Sub LabelSelectArcText_Click(sender As Object, e As EventArgs) Handles LabelSelectArcText.Click
        Dim IgnoreCaseObjStyle As Boolean = False
        Dim MaskTri(5) As NXOpen.Selection.MaskTriple
        Dim Selobj() As NXOpen.NXObject = Nothing
        Dim ySelNum As Integer = -1
        Dim SelectCurveIndex As Integer = -1
        Dim I As Integer
        Dim ArcLen As Double
        Dim TagCurve As NXOpen.Tag = Nothing
        ' The form is disabled and hidden during picking, and the Finally block always restores
        ' it.
        Me.Enabled = False
        Me.Visible = False
        ' The six mask entries cover lines, circles, splines and three conic subtypes. The add and
        ' remove handlers use the same mask.
        MaskTri(0).Type = NXOpen.UF.UFConstants.UF_line_type
        MaskTri(0).Subtype = 0
        MaskTri(0).SolidBodySubtype = 0

        MaskTri(1).Type = NXOpen.UF.UFConstants.UF_circle_type
        MaskTri(1).Subtype = 2
        MaskTri(1).SolidBodySubtype = 0

        MaskTri(2).Type = NXOpen.UF.UFConstants.UF_spline_type
        MaskTri(2).Subtype = 0
        MaskTri(2).SolidBodySubtype = 0

        MaskTri(3).Type = NXOpen.UF.UFConstants.UF_conic_type
        MaskTri(3).Subtype = 2
        MaskTri(3).SolidBodySubtype = 0

        MaskTri(4).Type = NXOpen.UF.UFConstants.UF_conic_type
        MaskTri(4).Subtype = 4
        MaskTri(4).SolidBodySubtype = 0

        MaskTri(5).Type = NXOpen.UF.UFConstants.UF_conic_type
        MaskTri(5).Subtype = 3
        MaskTri(5).SolidBodySubtype = 0

        Dim Prompt As String = "将选择要分离的曲线文字"
        Try
            SelectCurveIndex = -1
            ' The indices are cleared before picking, so a cancelled selection leaves an empty
            ' selection rather than the previous one.
            LocalIniTextCurveIndex = -1
            LocalForSolidFillCurveIndex = -1
            If SelectNXObjects(Prompt, IgnoreCaseObjStyle, MaskTri, Selobj) = True Then
                ySelNum = Selobj.Length - 1


                LocalIniTextCurveIndex = ySelNum  '用于指示链接的圆弧曲线的最大序号
                SelectCurveIndex = -1
                ' Both arrays are sized for every picked object. Only the first array is compacted
                ' afterwards.
                ReDim LocalIniSelectedNXObjTag(ySelNum)  ' '将圆弧上的所有对象的 Tag 存储于其中。
                ReDim LocalIniTextCurveTag(ySelNum)  ' '将圆弧上的所有对象的 Tag 存储于其中。
                For I = 0 To ySelNum
                    TagCurve = Selobj(I).Tag
                    ' The length is measured over the curve's full 0–1 parameter range, and curves
                    ' shorter than 0.2 are skipped.
                    ufSess.Curve.AskArcLength(TagCurve, 0, 1, NXOpen.UF.ModlUnits.ModlUnitsPart, ArcLen)
                    If ArcLen < 0.2 Then Continue For '忽略掉任意长度小于0.2mm的曲线

                    SelectCurveIndex = SelectCurveIndex + 1
                    LocalIniSelectedNXObjTag(SelectCurveIndex) = TagCurve
                Next
                ' Example: 5 picks with 2 short curves fill slots 0–2, so the array is trimmed to
                ' 3 entries and the index becomes 2. When every pick is short, the index stays -1
                ' and the array becomes empty.
                ReDim Preserve LocalIniSelectedNXObjTag(SelectCurveIndex)

                LocalIniTextCurveIndex = SelectCurveIndex
                Call HighLightObj(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, 0)

                LocalClassifyCharIndex = -1
                '先将The_Deleted_Curve中的所有对象全部重新赋值，以防止出现重复。
                TheDeleteIndex = -1
                ' The delete list and the solid body tag lists are re-created empty, and their
                ' indices are reset to -1, so earlier results cannot be counted twice.
                ReDim TheDeleteObj(TheDeleteCurveCount)
                ReDim TheSolidSinkTextBody(65535)
                TheSolidSinkTextIndex = -1
                ReDim TheSolidTextBodyTag(65535)
                TheSolidTextBodyIndex = -1

                If RdbTextAndClosedProfile.Checked = True Then
                    PreViewSeparation()
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        Finally
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Appends curves to the current selection, repeating until the user cancels the picker. The
    ''' preview is refreshed after each round when RdbTextAndClosedProfile is checked.
    ''' </summary>
    Private Sub LabelAddText_Click(sender As Object, e As EventArgs) Handles LabelAddText.Click
        Dim IgnoreCaseObjStyle As Boolean = True
        Dim MaskTri(5) As NXOpen.Selection.MaskTriple
        Dim Selobj() As NXOpen.NXObject = Nothing
        Dim ySelNum, I, j, k As Integer
        Dim SelectCurveIndex As Integer = -1
        Dim TagCurve As NXOpen.Tag = Nothing
        Dim ArcLen As Double = 0.1

        Dim Prompt As String
        Dim bContinue As Boolean = True
        '创建文字
        Try
            Me.Enabled = False
            Me.SendToBack()
            Me.Visible = False

            ' Clears leftover highlighting before highlighting the existing selection with flag 1,
            ' which is the same flag the highlight toggle uses for its on state.
            Dim theSession3 As NXOpen.Session = NXOpen.Session.GetSession()
            Dim partCleanup3 As NXOpen.PartCleanup
            partCleanup3 = theSession3.NewPartCleanup()
            partCleanup3.TurnOffHighlighting = True
            partCleanup3.GroupsToDelete = CType(2, NXOpen.PartCleanup.DeleteGroups)
            partCleanup3.DoCleanup()
            partCleanup3.Dispose()

            ufSess.Disp.Refresh()
            HighLightObj(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, 1)

            MaskTri(0).Type = NXOpen.UF.UFConstants.UF_line_type
            MaskTri(0).Subtype = 0
            MaskTri(0).SolidBodySubtype = 0

            MaskTri(1).Type = NXOpen.UF.UFConstants.UF_circle_type
            MaskTri(1).Subtype = 2
            MaskTri(1).SolidBodySubtype = 0

            MaskTri(2).Type = NXOpen.UF.UFConstants.UF_spline_type
            MaskTri(2).Subtype = 0
            MaskTri(2).SolidBodySubtype = 0

            MaskTri(3).Type = NXOpen.UF.UFConstants.UF_conic_type
            MaskTri(3).Subtype = 2
            MaskTri(3).SolidBodySubtype = 0

            MaskTri(4).Type = NXOpen.UF.UFConstants.UF_conic_type
            MaskTri(4).Subtype = 4
            MaskTri(4).SolidBodySubtype = 0

            MaskTri(5).Type = NXOpen.UF.UFConstants.UF_conic_type
            MaskTri(5).Subtype = 3
            MaskTri(5).SolidBodySubtype = 0
            Prompt = "将选择要添加的曲线文字"

            While bContinue
                bContinue = SelectNXObjects(Prompt, IgnoreCaseObjStyle, MaskTri, Selobj)
                If bContinue = False Then Exit While
                ' k is the last index before this round, so the new tags start at slot k+1.
                k = LocalIniTextCurveIndex
                ySelNum = Selobj.Length - 1

                ' The array is first grown to hold every pick and later trimmed. Example: index 3
                ' with 3 picks, 1 of them short, grows the array to 0–6, fills slots 4–5, and ends
                ' with index 5.
                j = ySelNum + k + 1
                SelectCurveIndex = -1
                ReDim Preserve LocalIniSelectedNXObjTag(0 To j)
                For I = 0 To ySelNum   '由于有可能会有其他函数进行挑选，此时的下标应该有所不同
                    TagCurve = Selobj(I).Tag
                    ufSess.Curve.AskArcLength(TagCurve, 0, 1, NXOpen.UF.ModlUnits.ModlUnitsPart, ArcLen)
                    If ArcLen < 0.2 Then Continue For '忽略掉任意长度小于0.2mm的曲线
                    SelectCurveIndex = SelectCurveIndex + 1
                    LocalIniSelectedNXObjTag(SelectCurveIndex + k + 1) = TagCurve
                Next
                ' When every pick in a round is short, SelectCurveIndex stays -1 and the index
                ' stays at k.
                LocalIniTextCurveIndex = SelectCurveIndex + k + 1
                ReDim Preserve LocalIniSelectedNXObjTag(0 To LocalIniTextCurveIndex)

                If RdbTextAndClosedProfile.Checked = True Then
                    PreViewSeparation()
                End If
            End While
        Catch ex As Exception
            Exit Sub
        Finally
            Me.Enabled = True
            Me.Visible = True
            Me.BringToFront()
            HighLightObj(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, 0)
            Dim theSession3 As NXOpen.Session = NXOpen.Session.GetSession()
            Dim partCleanup3 As NXOpen.PartCleanup
            partCleanup3 = theSession3.NewPartCleanup()
            partCleanup3.TurnOffHighlighting = True
            partCleanup3.GroupsToDelete = CType(2, NXOpen.PartCleanup.DeleteGroups)
            partCleanup3.DoCleanup()
            partCleanup3.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Removes picked curves from the current selection in repeated rounds until the picker is
    ''' cancelled.
    ''' </summary>
    Private Sub LabelRemoveText_Click(sender As Object, e As EventArgs) Handles LabelRemoveText.Click
        If LocalIniTextCurveIndex < 0 Then
            MsgBox("还没有选择任何圆弧文字！", MsgBoxStyle.MsgBoxSetForeground +
                                            MsgBoxStyle.Exclamation, "还没有选择文字")
            Exit Sub
        End If

        Dim IgnoreCaseObjStyle As Boolean = False
        Dim MaskTri(5) As NXOpen.Selection.MaskTriple
        Dim Selobj() As NXOpen.NXObject = Nothing
        Dim ySelNum As Integer = -1
        Dim I, j As Integer
        Dim Prompt As String
        Dim bContinue As Boolean = True
        Try
            Me.Enabled = False
            Me.SendToBack()
            Me.Visible = False

            Dim partCleanup3 As NXOpen.PartCleanup
            partCleanup3 = TheSess.NewPartCleanup()
            partCleanup3.TurnOffHighlighting = True
            partCleanup3.GroupsToDelete = CType(2, NXOpen.PartCleanup.DeleteGroups)
            partCleanup3.DoCleanup()
            partCleanup3.Dispose()
            ' The preview is drawn before picking, so the user can see the current split while
            ' choosing which curves to remove.
            If RdbTextAndClosedProfile.Checked = True Then
                PreViewSeparation()
            End If

            MaskTri(0).Type = NXOpen.UF.UFConstants.UF_line_type
            MaskTri(0).Subtype = 0
            MaskTri(0).SolidBodySubtype = 0

            MaskTri(1).Type = NXOpen.UF.UFConstants.UF_circle_type
            MaskTri(1).Subtype = 2
            MaskTri(1).SolidBodySubtype = 0

            MaskTri(2).Type = NXOpen.UF.UFConstants.UF_spline_type
            MaskTri(2).Subtype = 0
            MaskTri(2).SolidBodySubtype = 0

            MaskTri(3).Type = NXOpen.UF.UFConstants.UF_conic_type
            MaskTri(3).Subtype = 2
            MaskTri(3).SolidBodySubtype = 0

            MaskTri(4).Type = NXOpen.UF.UFConstants.UF_conic_type
            MaskTri(4).Subtype = 4
            MaskTri(4).SolidBodySubtype = 0

            MaskTri(5).Type = NXOpen.UF.UFConstants.UF_conic_type
            MaskTri(5).Subtype = 3
            MaskTri(5).SolidBodySubtype = 0

            Prompt = "将选择要移除的曲线文字"
            While bContinue
                bContinue = SelectNXObjects(Prompt, IgnoreCaseObjStyle, MaskTri, Selobj)
                If bContinue = False Then Exit While
                ySelNum = Selobj.Length - 1

                For I = 0 To ySelNum
                    ' Removal overwrites the match with the last entry and shortens the index, so
                    ' the order is not preserved. Example: [A,B,C,D] minus B gives [A,D,C] with
                    ' index 2. Only the first match is removed for each picked object.
                    For j = 0 To LocalIniTextCurveIndex
                        If LocalIniSelectedNXObjTag(j) = Selobj(I).Tag Then
                            LocalIniSelectedNXObjTag(j) = LocalIniSelectedNXObjTag(LocalIniTextCurveIndex)
                            LocalIniTextCurveIndex = LocalIniTextCurveIndex - 1
                            Exit For
                        End If
                    Next
                Next
                ' The array is trimmed and the preview redrawn only while at least one curve
                ' remains.
                If LocalIniTextCurveIndex >= 0 Then
                    ReDim Preserve LocalIniSelectedNXObjTag(LocalIniTextCurveIndex)
                    If RdbTextAndClosedProfile.Checked = True Then
                        PreViewSeparation()
                    End If
                End If
            End While

        Catch ex As Exception
            Exit Sub
        Finally
            Dim partCleanup3 As NXOpen.PartCleanup
            partCleanup3 = TheSess.NewPartCleanup()
            partCleanup3.TurnOffHighlighting = True
            partCleanup3.GroupsToDelete = CType(2, NXOpen.PartCleanup.DeleteGroups)
            partCleanup3.DoCleanup()
            partCleanup3.Dispose()
            Me.Enabled = True
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Sub

    ''' <summary>
    ''' Toggles highlighting, using the label's ForeColor as the stored on/off state.
    ''' </summary>
    Private Sub LabelHilight_Click(sender As Object, e As EventArgs) Handles LabelHilight.Click
        ufSess.Disp.Refresh()
        If LabelHilight.ForeColor = Control.DefaultForeColor Then
            HighLightObj(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, 1)
            '如果出现使用面拉伸再拉伸出点，则需要同时显示原来的面
            If LocalNowTireFaceIndex >= 0 Then
                HighLightObj(LocalNowTireFaceTag, LocalNowTireFaceIndex, 1)
            ElseIf TheTireSideFaceIndex >= 0 Then
                HighLightObj(TheTireSideFaceTag, TheTireSideFaceIndex, 1)
            End If
            LabelHilight.ForeColor = Color.White
            LabelHilight.BackColor = Color.Blue
        Else
            HighLightObj(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, 0)
            LabelHilight.ForeColor = Control.DefaultForeColor
            LabelHilight.BackColor = Control.DefaultBackColor
            '如果出现使用面拉伸再拉伸出点，则需要同时显示原来的面
            HighLightObj(LocalNowTireFaceTag, LocalNowTireFaceIndex, 0)
            HighLightObj(TheTireSideFaceTag, TheTireSideFaceIndex, 0)
        End If
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        MsgBox("创建单字实体文字时，只能选一行文字", MsgBoxStyle.MsgBoxSetForeground +
                                               MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub LabelPreViewSeparation_Click(sender As Object, e As EventArgs) Handles LabelPreViewSeparation.Click
        PreViewSeparation()
    End Sub

    ''' <summary>
    ''' The radius entry and its label are enabled only while the checkbox is checked.
    ''' </summary>
    Private Sub CheckBoxTextRadius_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxTextRadius.CheckedChanged
        TextBoxTextRadius.Enabled = CheckBoxTextRadius.Checked
        Label6.Enabled = CheckBoxTextRadius.Checked
    End Sub

    ''' <summary>
    ''' The trapezoid option enables the width entry and disables the diameter entry. Every other
    ''' option reverses this.
    ''' </summary>
    Private Sub Rdb_Trapezoid_Shape_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_Trapezoid_Shape.CheckedChanged
        Dim ThisEnable As Boolean = Rdb_Trapezoid_Shape.Checked
        TextBoxSolidFillDia.Enabled = Not (ThisEnable)
        Label7.Enabled = Not (ThisEnable)
        Label49.Enabled = (ThisEnable)
        TextBoxSolidFillWidth.Enabled = (ThisEnable)
    End Sub

    ''' <summary>
    ''' This uses the trapezoid button's state, so the U-shape handler and the trapezoid handler
    ''' always produce the same enable pattern.
    ''' </summary>
    Private Sub Rdb_U_Shape_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_U_Shape.CheckedChanged
        Dim ThisEnable As Boolean = Rdb_Trapezoid_Shape.Checked
        TextBoxSolidFillDia.Enabled = Not (ThisEnable)
        Label7.Enabled = Not (ThisEnable)
        Label49.Enabled = (ThisEnable)
        TextBoxSolidFillWidth.Enabled = (ThisEnable)
    End Sub
End Class
