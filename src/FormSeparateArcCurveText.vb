' Splits curves laid out as arc text around the center typed on the main form into per-character
' sets and rebuilds them as copies. There are three modes: resized in place and lifted along WCS
' Z, wrapped onto the selected tire side face, or unrolled into straight text, optionally at a new
' radius. LocalIniSelectedNXObjTag holds the selection, with LocalIniTextCurveIndex as its last
' index, and the shared TheDeleteObj/TheDeleteIndex list holds the last result so the next build
' deletes it first. Each result is a named group whose attributes store the settings and original
' handles, so it can be reopened later. Dialog settings persist in an ini file, read at Load and
' written at FormClosed.
Option Compare Text

Imports NXOpen.UF
Imports NXOpen
Imports NXOpen.Utilities
Imports System.IO


''' <summary>
''' Form shown while the main form is hidden and disabled; closing it re-enables and shows the main
''' form again.
''' </summary>
Public Class FormSeparateArcCurveText
    ''' <summary>
    ''' Name given to the result group. When it is empty the next build names a new group from the
    ''' current time plus "_Separate_A". A fresh selection clears it, and reopening an existing
    ''' result sets it, so rebuilding keeps that group's name.
    ''' </summary>
    Public LocalGroupName As String
    ''' <summary>
    ''' Tags of the original text curves; the build moves copies of them, not these.
    ''' LocalIniTextCurveIndex is the last valid index, so -1 means nothing is selected and blocks
    ''' building, and the loops over the selection run from 0 to this index.
    ''' </summary>
    Public LocalIniSelectedNXObjTag() As Tag = Nothing
    Public LocalIniTextCurveIndex As Integer = -1

    ''' <summary>
    ''' Arc center read from the main form's X/Y/Z boxes; only Get_Y_ScaleByFaceNormal refreshes it.
    ''' </summary>
    Public LocalCenter(2) As Double
    ''' <summary>
    ''' Height factor from the face normal, applied in mode 0. It is reset to 1 at each build so a
    ''' value from an earlier run does not carry into a run that skips the normal check.
    ''' </summary>
    Public LocalNormalScale As Double
    ''' <summary>
    ''' Invisible undo mark set once at Load; each rebuild passes it to DoUpdate when it deletes the
    ''' previous result.
    ''' </summary>
    Public LocalUndoMarkId_SeparateText As Session.UndoMarkId

    Public LocalIniAutoRadID As Boolean = False
    ''' <summary>
    ''' Radius rule for the rebuild: 0 keeps the layout radius, 1 uses TextBoxNewRad, and 2 derives
    ''' the radius from TextBoxBaseRadius along the tire face. Integer fields initialised with False
    ''' start at 0.
    ''' </summary>
    Public LocalNewRadiusType As Integer = False
    Public LocalNewRadValue As Double = 235
    ''' <summary>
    ''' Anchor used when relocating: 0 right (the first character), 1 middle, 2 left, matching
    ''' Rdb_LocateRight, Rdb_LocateMid and Rdb_LocateLeft.
    ''' </summary>
    Public LocalLocationType As Integer = False

    ''' <summary>
    ''' On each activation, checks that a display part exists, that parts are open and that the
    ''' display part is still the one the tool started from. Any failure closes this form and the
    ''' flag form, and the last case also shows a message. Errors raised during the checks are
    ''' ignored.
    ''' </summary>
    Private Sub FormSeparateArcCurveText_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If TheSess.Parts.Display Is Nothing Then
                TheFlagForm.Close()
                Me.Close()
            Else
                If ufSess.Part.AskNumParts <= 0 Then
                    TheFlagForm.Dispose()
                    Me.Close()
                Else
                    If ufSess.Part.AskDisplayPart <> TheStartPartTag Then
                        TheNXOpen_UI.NXMessageBox.Show("报警信息", NXOpen.NXMessageBox.DialogType.Error,
                                                       "圆弧文字程序是从名称为" + TheDisplayPartName + "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                        TheFlagForm.Close()
                        Me.Close()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hides and disables the main form while this one is up, then resets the per-session state: no
    ''' selection, an empty delete list and a fresh invisible undo mark. ReadInterFaceDate runs
    ''' after these defaults so saved values override them.
    ''' </summary>
    Private Sub FormSeparateArcCurveText_Load(sender As Object, e As EventArgs) Handles Me.Load
        TheMainForm.Enabled = False
        TheMainForm.Visible = False
        Me.BringToFront()
        CheckBoxDrawTextToolAxis.Checked = DrawToolAxisLine
        LocalIniTextCurveIndex = -1
        LocalUndoMarkId_SeparateText = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "DeleteLastSeparateText")

        TheDeleteIndex = -1
        TheDeleteObj = Nothing
        ' TheTextColor becomes the palette index closest to TextColorRgb; copies are recoloured
        ' with it unless the keep-colour box is checked.
        ufSess.Disp.AskClosestColor(0, TextColorRgb, 1, TheTextColor)
        Call ReadInterFaceDate()
        LocalIniTextCurveIndex = -1

    End Sub

    ''' <summary>
    ''' Saves the dialog settings before handing control back to the main form, so the next Load
    ''' restores them.
    ''' </summary>
    Private Sub FormSeparateArcCurveText_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Call SaveInterFaceDate()
        TheMainForm.Enabled = True
        TheMainForm.Visible = True
        TheMainForm.BringToFront()


    End Sub

    ''' <summary>
    ''' Sets LocalNormalScale to the cosine of the angle between a face normal and absolute Z, using
    ''' a GRIP program that exchanges data through text files in TheVBtoGripPathName. Example: a
    ''' normal tilted 30° gives 0.866, and a normal at 150° is folded to 30° and gives the same
    ''' value. Any failure, including a missing result file, leaves the scale at 1, and Finally
    ''' returns focus to the form.
    ''' </summary>
    Private Sub Get_Y_ScaleByFaceNormal(ByVal ThisRadius As Double)
        Dim TempStreamReader As StreamReader
        Dim OrignalTheta As Double
        Dim OrignalPt, TheFaceNormal As Double()
        ReDim OrignalPt(2), TheFaceNormal(2)

        LocalNormalScale = 1
        Try
            LocalCenter(0) = Val(TheMainForm.TextBox_X.Text)
            LocalCenter(1) = Val(TheMainForm.TextBox_Y.Text)
            LocalCenter(2) = Val(TheMainForm.TextBox_Z.Text)

            OrignalTheta = 0
            ' Probe point at angle 0 on the circle: center (0,0,5) with radius 235 gives
            ' (235,0,5). Coordinates are written one per line, rounded to 12 decimals, and
            ' overwrite the file.
            OrignalPt(0) = LocalCenter(0) + ThisRadius * Math.Cos(OrignalTheta)
            OrignalPt(1) = LocalCenter(1) + ThisRadius * Math.Sin(OrignalTheta)
            OrignalPt(2) = LocalCenter(2)

            Dim FileStream As New StreamWriter(TheVBtoGripPathName + "\NormalFacePointName.txt", False, System.Text.Encoding.Default)
            FileStream.WriteLine(Math.Round(OrignalPt(0), 12))
            FileStream.WriteLine(Math.Round(OrignalPt(1), 12))
            FileStream.WriteLine(Math.Round(OrignalPt(2), 12))

            FileStream.Close()

            Try
                Dim TempTheta As Double
                Dim Grip_Arg(0) As Object
                Grip_Arg(0) = "0"
                Try
                    ' Errors from the GRIP call are ignored here. If it wrote no result, opening
                    ' the result file throws and the inner handler keeps the scale at 1.
                    TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path + "\GALROTEC_Soft\ArcText\FaceNormal.grx", Grip_Arg)
                Catch ex As Exception
                End Try

                ' The normal is read as three lines in x, y, z order; Val gives 0 for a blank
                ' line.
                TempStreamReader = New StreamReader(TheVBtoGripPathName + "\NormalFaceValue.txt", System.Text.Encoding.Default)
                TheFaceNormal(0) = Val(TempStreamReader.ReadLine())
                TheFaceNormal(1) = Val(TempStreamReader.ReadLine())
                TheFaceNormal(2) = Val(TempStreamReader.ReadLine())
                TempStreamReader.Close()

                TempTheta = VectAngle(0, 0, 1, TheFaceNormal(0), TheFaceNormal(1), TheFaceNormal(2)) * RadianToDegree

                ' Folds obtuse angles so downward and upward normals give the same scale. The
                ' angle then lies between 0° and 90°, so the cosine lies between 0 and 1.
                If TempTheta > 90 Then
                    TempTheta = 180 - TempTheta
                End If

                ' Deletes the result file so a later run whose GRIP call fails cannot read this
                ' run's normal.
                If System.IO.File.Exists(TheVBtoGripPathName + "\NormalFaceValue.txt") Then
                    System.IO.File.Delete(TheVBtoGripPathName + "\NormalFaceValue.txt")
                End If

                LocalNormalScale = Math.Cos(PiDivBy180 * TempTheta)

            Catch Ex As Exception
                LocalNormalScale = 1
            End Try

        Catch ex As Exception
            LocalNormalScale = 1
        Finally
            Me.Focus()
            Me.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' The three buttons share one routine, and the argument picks the mode: 0 resize in place, 1
    ''' wrap onto the tire face, 2 convert to straight text.
    ''' </summary>
    Public Sub BtnResetArcText_Click(sender As Object, e As EventArgs) Handles BtnResetArcText.Click
        Call UpdateArcCurveText(0)
    End Sub

    Private Sub BtnRepositionLineText_Click(sender As Object, e As EventArgs) Handles BtnRepositionArcText.Click
        Call UpdateArcCurveText(1)
    End Sub

    Private Sub BtnArcTextToLine_Click(sender As Object, e As EventArgs) Handles BtnArcTextToLine.Click
        Call UpdateArcCurveText(2)
    End Sub

    ''' <summary>
    ''' Validates the selection and radius, deletes the previous result through the undo mark,
    ''' copies the originals into a new group and splits the copies into characters. It then
    ''' optionally moves the characters to a new radius, places each one according to the mode, and
    ''' writes the group attributes that GetControlParamFromGroupAttrib reads back. Validation
    ''' failures show a message and return before the previous result is deleted. Errors after
    ''' copying are reported, and Finally still updates the model.
    ''' </summary>
    Private Sub UpdateArcCurveText(ByVal UpdateType As Integer)
        '["零点排布","曲面包络排布" ,"转换为直线文字"]
        Dim SeparationCurveTextIndex As Integer
        Dim StartArcLength, OrignalTheta As Double
        Dim SeparationCurveTextArray() As SeparateCurveTextStruct = Nothing
        ' The typed step length is scaled by 0.475 before use, so 0.5 becomes 0.2375; further down
        ' it is raised to at least twice the linear tolerance.
        Dim StepLen As Double = 0.475 * Val(TextBoxStepLen.Text)
        Dim IniRadius As Double

        DrawToolAxisLine = CheckBoxDrawTextToolAxis.Checked

        Dim TheMirrorTextWidth As Double
        Dim TheIniCurveTag() As Tag

        ' Radius rule taken from the radio buttons; if none is checked, the value loaded earlier
        ' stays.
        If RdbRadSameAsIni.Checked = True Then
            LocalNewRadiusType = 0
        ElseIf RdbSpecifyNewRad.Checked = True Then
            LocalNewRadiusType = 1
        ElseIf RdbRadToBase.Checked = True Then
            LocalNewRadiusType = 2
        End If

        ' Straight-line mode never relocates characters to another radius, so the rule is forced
        ' to 0 here. It is re-read from the radios before being stored on the group.
        If UpdateType = 2 Then
            LocalNewRadiusType = 0
        End If

        Dim NewcRadius As Double = Val(TextBoxNewRad.Text)

        Dim SeparateTextGroupTag As Tag = 0
        Dim LineString As String = ""

        Dim NewCenter(2) As Double
        ' Arc center in WCS from the main form's text boxes; Val turns empty or non-numeric text
        ' into 0.
        NewCenter(0) = Val(TheMainForm.TextBox_X.Text)
        NewCenter(1) = Val(TheMainForm.TextBox_Y.Text)
        NewCenter(2) = Val(TheMainForm.TextBox_Z.Text)

        IniRadius = Val(TextBoxRadius.Text)
        TheMirrorTextWidth = Val(TextBoxLineWidth.Text)

        '****************[零点对准][1曲面包络排布][2转换为直线文字]****************
        Dim TempLineLine As UFCurve.Line

        '[1如果TextBox不为0，则已选择并已保存到全局数组变量 LocalIniSelectedNXObjTag中]
        ReDim TempLineLine.start_point(2)
        ReDim TempLineLine.end_point(2)

        If LocalIniTextCurveIndex < 0 Then
            MsgBox("还没有选择圆弧文字！", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "请选择圆弧文字")
            Exit Sub
        Else
            ' Sizes TheIniCurveTag to receive one copy per selected curve, in the same order.
            ReDim TheIniCurveTag(LocalIniTextCurveIndex)
        End If

        If UpdateType = 1 Then
            ' Wrapping needs a tire side face; an index below 0 means none has been chosen on the
            ' main form.
            If TheTireSideFaceIndex < 0 Then
                MsgBox("还没有选择轮胎曲面！", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "警告")
                Exit Sub
            End If
        End If
        '[2定位点参数]
        If Rdb_LocateRight.Checked = True Then
            LocalLocationType = 0
        ElseIf Rdb_LocateMid.Checked = True Then
            LocalLocationType = 1
        ElseIf Rdb_LocateLeft.Checked = True Then
            LocalLocationType = 2
        End If

        '[3精度]
        Dim CurrentLinearTol As Double = 0.0254
        Dim CurrentAngularTol As Double = 0.5

        ' Uses the custom tolerances when they are enabled, otherwise the session's modeling
        ' distance and angle tolerances.
        If UseCustomTolearnce = True Then
            CurrentLinearTol = TheLineTolearnce '0.0254
            CurrentAngularTol = TheAngleTolearnce '0.5
        Else
            ufSess.Modl.AskDistanceTolerance(CurrentLinearTol)
            ufSess.Modl.AskAngleTolerance(CurrentAngularTol)
        End If

        '[4获取排布半径]
        If Rdb_AutoRad.Checked = True Then
            ' In auto mode the layout radius is computed from the selected curves around NewCenter
            ' and echoed to TextBoxAutoRad, rounded to 5 decimals; otherwise TextBoxRadius is
            ' used.
            IniRadius = GetCurvesTotalLocationRadius(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, NewCenter, CurrentLinearTol)
            TextBoxAutoRad.Text = Math.Round(IniRadius, 5).ToString()
        End If

        ' Radii below 0.5 stop the build, including 0 from empty text.
        If IniRadius < 0.5 Then
            MsgBox("排布半径过小，请更改！", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "排布半径过小")
            Exit Sub
        End If
        '从第一个点确定排布半径
        If LocalNewRadiusType = 0 Then
            ' Rule 0 reuses the layout radius. The relocation step below runs only for rules 1 and
            ' 2, and the mode-0 width scale uses this radius.
            NewcRadius = IniRadius
        End If

        If LocalNewRadiusType = 1 And NewcRadius = 0 Then
            MsgBox("新排布半径不能为0，请更改！", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "警告")
            Exit Sub
        End If

        '从相对于基准半径的距离确定排布半径
        If LocalNewRadiusType = 2 Then
            ' Rule 2 needs exactly one tire face: index -1 means none, and an index above 0 means
            ' several faces.
            If TheTireSideFaceIndex < 0 Then
                MsgBox("还没有选择胎侧曲面。请回到主界面，选择单张胎侧曲面！", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "警告")
                Exit Sub
            ElseIf TheTireSideFaceIndex > 0 Then
                MsgBox("使用相对于基准半径的模式时，胎侧曲面必须是单张曲面。请先合并曲面母线！", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "警告")
                Exit Sub
            Else
                Dim TheBaseDistance As Double = Val(TextBoxBaseRadius.Text)
                ' Planar gap between the base radius and the layout radius. Below 0.01 the base
                ' radius is used directly and no projection is made.
                Dim DeltaDist As Double = Math.Abs(TheBaseDistance - IniRadius)
                If DeltaDist < 0.01 Then
                    NewcRadius = TheBaseDistance
                Else
                    '开始获取精确排布半径
                    Dim ThePublicPt(2), ThePublicVect(2) As Double
                    Dim TheTempCopyCurveTag(0) As Tag
                    Dim TheTempProjectCurTag() As Tag = Nothing
                    Dim TheTempProjectCurIndex As Integer = -1

                    ' Builds a temporary line on WCS X from the base radius to the layout radius,
                    ' for example from (240,0,0) to (235,0,0). Both ends are mapped to absolute
                    ' coordinates before the curve is created.
                    ThePublicPt(0) = TheBaseDistance
                    ThePublicPt(1) = 0
                    ThePublicPt(2) = 0

                    ThePublicVect(0) = IniRadius
                    ThePublicVect(1) = 0
                    ThePublicVect(2) = 0

                    Call MapWCS_to_ACS(ThePublicPt)
                    Call MapWCS_to_ACS(ThePublicVect)
                    ThePublicLine.start_point(0) = ThePublicPt(0)
                    ThePublicLine.start_point(1) = ThePublicPt(1)
                    ThePublicLine.start_point(2) = ThePublicPt(2)

                    ThePublicLine.end_point(0) = ThePublicVect(0)
                    ThePublicLine.end_point(1) = ThePublicVect(1)
                    ThePublicLine.end_point(2) = ThePublicVect(2)

                    ufSess.Curve.CreateLine(ThePublicLine, TheTempCopyCurveTag(0))
                    Dim ZAxisVect(2) As Double
                    ZAxisVect(0) = 0
                    ZAxisVect(1) = 0
                    ' Projection direction is WCS −Z mapped to absolute coordinates, so the
                    ' temporary line is projected along the WCS Z axis onto the single tire face.
                    ZAxisVect(2) = -1
                    Call MapVectWCS_to_ACS(ZAxisVect)

                    Try
                        Call CreateProjectCurve(TheTempCopyCurveTag, 0, TheTireSideFaceTag, TheTireSideFaceIndex, ZAxisVect, 1, 2, TheTempProjectCurTag, TheTempProjectCurIndex)

                        Dim ProjectCurveLength As Double = 0
                        ' The projected curve must report status 3 before it is measured;
                        ' otherwise the build stops. The Finally block below still deletes the
                        ' temporary curves on this exit.
                        If ufSess.Obj.AskStatus(TheTempProjectCurTag(0)) <> 3 Then
                            MsgBox("使用相对于基准半径的模式出现错误！请检查WCS位置是否正确", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "警告")
                            Exit Sub
                        Else
                            ufSess.Curve.AskArcLength(TheTempProjectCurTag(0), 0, 1, 0, ProjectCurveLength)
                            ' Fraction of the projected curve that matches the planar gap: a gap
                            ' of 5 on a curve of length 6.25 gives 0.8. If the curve runs against
                            ' the base-to-layout direction, the fraction becomes 1 − fraction, so
                            ' it counts from the base end. It is then clamped to 0..1. On a
                            ' uniformly sloped face, with base 240, the point at 0.8 lies 4 in
                            ' plan from the base, giving radius 236.
                            Dim ArcLengthPercent As Double = DeltaDist / ProjectCurveLength
                            Dim TempDeltaVect(2), TempCurveSideVect(2), TempIniPt(2), TempSidePt(2) As Double
                            Call AskCurvePt(TheTempProjectCurTag(0), 0, TempIniPt)
                            Call AskCurvePt(TheTempProjectCurTag(0), 1, TempSidePt)

                            TempDeltaVect(0) = ThePublicVect(0) - ThePublicPt(0)
                            TempDeltaVect(1) = ThePublicVect(1) - ThePublicPt(1)
                            TempDeltaVect(2) = ThePublicVect(2) - ThePublicPt(2)

                            TempCurveSideVect(0) = TempSidePt(0) - TempIniPt(0)
                            TempCurveSideVect(1) = TempSidePt(1) - TempIniPt(1)
                            TempCurveSideVect(2) = TempSidePt(2) - TempIniPt(2)

                            If RadianToDegree * VectAngle(TempDeltaVect, TempCurveSideVect) > 90 Then
                                ArcLengthPercent = 1 - ArcLengthPercent

                            End If

                            If ArcLengthPercent < 0 Then ArcLengthPercent = 0
                            If ArcLengthPercent > 1 Then ArcLengthPercent = 1
                            Dim TempIniPt2(2) As Double
                            Call AskCurvePt(TheTempProjectCurTag(0), ArcLengthPercent, TempIniPt2)
                            Call MapACS_to_WCS(TempIniPt2)
                            ' The new radius is the point's distance from the WCS Z axis; its
                            ' height is ignored.
                            NewcRadius = Math.Sqrt(TempIniPt2(0) * TempIniPt2(0) + TempIniPt2(1) * TempIniPt2(1))
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message & ControlChars.CrLf & ControlChars.CrLf & "相对于基准半径的模式出现错误！", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "警告")
                        Exit Sub
                    Finally
                        ' Runs on every exit from this Try, including the Exit Sub calls above, so
                        ' the temporary line and its projection do not stay in the part.
                        If ufSess.Obj.AskStatus(TheTempCopyCurveTag(0)) = UFConstants.UF_OBJ_ALIVE Then ufSess.Obj.DeleteObject(TheTempCopyCurveTag(0))
                        If TheTempProjectCurTag IsNot Nothing AndAlso TheTempProjectCurTag.Length > 0 AndAlso ufSess.Obj.AskStatus(TheTempProjectCurTag(0)) = UFConstants.UF_OBJ_ALIVE Then ufSess.Obj.DeleteObject(TheTempProjectCurTag(0))
                    End Try

                End If
            End If
        End If
        '[2]确定变换后重新排布文字的参数
        Dim WcsAcsXVector(2), WcsAcsYVector(2) As Double
        ' Absolute X and Y unit axes. They stay unmapped and serve in mode 0 as the neutral frame
        ' a character is turned into before scaling.
        WcsAcsXVector(0) = 1
        WcsAcsXVector(1) = 0
        WcsAcsXVector(2) = 0

        WcsAcsYVector(0) = 0
        WcsAcsYVector(1) = 1
        WcsAcsYVector(2) = 0

        Dim TempCoorrveatureCenter(2), TempXVect(2), TempYVect(2) As Double

        Dim WcsAcsZAxisVect(2) As Double
        WcsAcsZAxisVect(0) = 0
        WcsAcsZAxisVect(1) = 0
        WcsAcsZAxisVect(2) = 1

        ' WCS Z in absolute coordinates at unit length; mode 0 lifts characters along it by
        ' ZC_Delat.
        Call MapVectWCS_to_ACS(WcsAcsZAxisVect)
        Call UnitVect(WcsAcsZAxisVect)

        Dim WcsAcsZNew(2) As Double

        '曲面坐标系与文本坐标系之间的相互转换参数
        Dim IfGetPointFromFace As Boolean = False
        Dim UVClosePoints(2), NormalVector(2), TempCharCenterPt(2), ReverseLineTextAxisVector(2), TireFaceWcsToText(2) As Double
        Dim ZC_Delat As Double = Val(TextBoxZC_Delat.Text)
        Dim MaxTheta As Double = 0

        ' Floor for the step length: with tolerance 0.0254, any step below 0.0508 is raised to
        ' 0.0508.
        If StepLen < (2 * CurrentLinearTol) Then
            StepLen = 2 * CurrentLinearTol
        End If
        Dim DeletWidth As Double = Val(TextBoxClearnceDist.Text)
        '【每个原始文字对应的全部主标题标签】
        Dim ThisTitleIDList As New Microsoft.VisualBasic.Collection
        Dim TempColorProperty As UFObj.DispProps
        Dim ThisColorID As Integer = -1
        '【不同主标题在组中的属性序号标签】
        Dim ThisTilteSubIndexArray(256) As Integer
        Dim ThisTtileMainID As Integer = 0

        Dim ThePoint(2), IniPoint(2), ThisXAxis_Y0_Z0(2), ThisYAxis_X0_Z0(2) As Double
        Dim TempRadius, TheArcLength As Double
        Dim TempPoint1(2), TempPoint2(2) As Double
        Dim TheArcLength_Dividend, TheRadius_Dividend As Double
        Dim NewNXOpenTextObj As Tag = 0

        For ThisMainTitleIndex = 0 To 256
            ThisTilteSubIndexArray(ThisMainTitleIndex) = -1
        Next

        ThisTitleIDList.Clear()

        Try
            ' Deletes the previous result before building a new one. The list is trimmed to its
            ' used length, queued for deletion and applied under the Load-time undo mark. Failures
            ' here are ignored and the build carries on.
            If TheDeleteIndex >= 0 Then
                ReDim Preserve TheDeleteObj(TheDeleteIndex)
                TheSess.UpdateManager.AddObjectsToDeleteList(TheDeleteObj)
                TheSess.UpdateManager.DoUpdate(LocalUndoMarkId_SeparateText)
                TheDeleteIndex = -1

            End If

        Catch ex As Exception

        End Try

        ' Resets the normal scale and starts a new delete list sized TheDeleteCurveCount. Objects
        ' made during this build are collected into it, and the list is trimmed to its used length
        ' at the end.
        LocalNormalScale = 1
        TheDeleteIndex = -1
        ReDim TheDeleteObj(TheDeleteCurveCount)

        '新生成对象的属性
        Dim Bool_NewLayerIsIniLayer As Boolean
        ' Layer choice for the copies and helper lines: either the original curve's layer or the
        ' current work layer.
        Bool_NewLayerIsIniLayer = RdbIniLayer.Checked

        Dim TempSeparateTextObjProperty As UFObj.DispProps
        Dim Bool_IsIniTextColor As Boolean = CheckBoxIniColor.Checked
        Dim WorkLayer As Integer = 1

        ufSess.Layer.AskWorkLayer(WorkLayer)

        Try
            ' Works on copies of the selected curves, so the originals stay as selected and remain
            ' available for the next build or preview.
            Call CopyNXObject(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, TheIniCurveTag)
            '新建一个组
            Call NX_GroupCleanup()

            ' All copies go into one new group that becomes the result. A timestamp name is made
            ' only when LocalGroupName is empty; otherwise the existing name is reused.
            ufSess.Group.CreateGroup(TheIniCurveTag, LocalIniTextCurveIndex + 1, SeparateTextGroupTag)
            If LocalGroupName = "" Then
                LocalGroupName = SetNowTimeString() & "_Separate_A"
            End If
            ufSess.Obj.SetName(SeparateTextGroupTag, LocalGroupName)
            TheSeparationTextGroupObj = NXObjectManager.Get(SeparateTextGroupTag)

            ' Copy i matches original i, so the original's layer is read from
            ' LocalIniSelectedNXObjTag at the same index.
            For IniTextIndex As Integer = 0 To LocalIniTextCurveIndex
                If (Bool_IsIniTextColor = False) Then
                    ufSess.Obj.SetColor(TheIniCurveTag(IniTextIndex), TheTextColor)
                End If
                If (Bool_NewLayerIsIniLayer = True) Then
                    ufSess.Obj.AskDisplayProperties(LocalIniSelectedNXObjTag(IniTextIndex), TempSeparateTextObjProperty)
                    ufSess.Obj.SetLayer(TheIniCurveTag(IniTextIndex), TempSeparateTextObjProperty.layer)
                Else
                    ufSess.Obj.SetLayer(TheIniCurveTag(IniTextIndex), WorkLayer)
                End If
            Next

            '将所有曲线文字转换为直线文字拆分数据
            Call SeparateArcCurveText(TheIniCurveTag, LocalIniTextCurveIndex, IniRadius, NewCenter, StepLen, CurrentAngularTol, CurrentLinearTol, 0, Val(TextBoxLineTextSlantAngle.Text), SeparationCurveTextArray, SeparationCurveTextIndex, True)

            ufSess.Disp.Refresh()

            ' Shows each character's frame and collects every curve colour before any character
            ' moves, so title IDs depend only on character and curve order.
            For SepIndex As Integer = 0 To SeparationCurveTextIndex
                Call ShowCharDirectionAndFrame(SeparationCurveTextArray(SepIndex), Val(TextBoxLineTextSlantAngle.Text), IniRadius, DeletWidth)
                For CurveIndex As Integer = 0 To SeparationCurveTextArray(SepIndex).CurveIndex
                    ufSess.Obj.AskDisplayProperties(SeparationCurveTextArray(SepIndex).CurveTag(CurveIndex), TempColorProperty)
                    If (ThisTitleIDList.Contains(TempColorProperty.color.ToString()) = False) Then
                        ThisColorID = ThisColorID + 1
                        ThisTitleIDList.Add(ThisColorID.ToString(), TempColorProperty.color.ToString(), Nothing, Nothing)
                    End If
                Next
            Next

            Dim WcsTagModeByLocal As Tag
            Dim Vect1_WCS(2), Normal1_WCS(2), TL0_WCS(2) As Double

            ' Relocation for rules 1 and 2. The WCS is moved temporarily so its X axis points at
            ' the anchor, and each character's angle from that axis is scaled by
            ' IniRadius/NewcRadius to keep arc lengths. Characters are then placed on the new
            ' radius, and Finally restores the saved WCS.
            If (LocalNewRadiusType = 1 Or LocalNewRadiusType = 2) Then
                '格式化重新定位后的角度及旋转轴向
                ufSess.Csys.AskWcs(WcsTagModeByLocal)
                ' Re-reads the anchor from the radios, repeating the choice made before
                ' validation.
                LocalLocationType = 0
                Select Case True
                    Case Rdb_LocateRight.Checked
                        LocalLocationType = 0
                    Case Rdb_LocateMid.Checked
                        LocalLocationType = 1
                    Case Rdb_LocateLeft.Checked
                        LocalLocationType = 2
                End Select

                ' First character's center in WCS. The temporary origin sits on the WCS Z axis at
                ' its height, and the temporary X axis runs from there toward it in the XY plane,
                ' so the first character lies at angle 0.
                Vect1_WCS(0) = SeparationCurveTextArray(0).cPt_x
                Vect1_WCS(1) = SeparationCurveTextArray(0).cPt_y
                Vect1_WCS(2) = SeparationCurveTextArray(0).cPt_z
                Call MapACS_to_WCS(Vect1_WCS)

                TL0_WCS(0) = 0
                TL0_WCS(1) = 0
                TL0_WCS(2) = Vect1_WCS(2)

                Normal1_WCS(0) = 0
                Normal1_WCS(1) = 0
                Normal1_WCS(2) = 1
                Call MapVectWCS_to_ACS(Normal1_WCS)

                Dim CentralLine_WCS(2) As Double
                CentralLine_WCS(0) = Vect1_WCS(0) - TL0_WCS(0)
                CentralLine_WCS(1) = Vect1_WCS(1) - TL0_WCS(1)
                CentralLine_WCS(2) = 0
                Call MapVectWCS_to_ACS(CentralLine_WCS)

                Call MapWCS_to_ACS(TL0_WCS)

                Dim TY_WCS(2) As Double
                ' The temporary Y axis comes from the WCS normal and the new X through
                ' Vect1XtoVect2; the same calls rebuild the frame for the middle and left anchors.
                Call Vect1XtoVect2(Normal1_WCS, CentralLine_WCS, TY_WCS)
                Call SetWcsByTwoVect(CentralLine_WCS, TY_WCS, TL0_WCS)

                '圆弧文字重排文字
                If LocalLocationType = 1 Or LocalLocationType = 2 Then
                    ' For middle and left anchors, finds the largest angle of any character
                    ' measured from the first. Angles after the first are wrapped into 0..2π, so a
                    ' character just clockwise of the first counts as nearly 2π.
                    For PtIndex = 0 To SeparationCurveTextIndex
                        Vect1_WCS(0) = SeparationCurveTextArray(PtIndex).cPt_x
                        Vect1_WCS(1) = SeparationCurveTextArray(PtIndex).cPt_y
                        Vect1_WCS(2) = SeparationCurveTextArray(PtIndex).cPt_z

                        Call MapACS_to_WCS(Vect1_WCS)

                        OrignalTheta = Math.Atan2(Vect1_WCS(1), Vect1_WCS(0))
                        If PtIndex > 0 Then
                            If OrignalTheta < 0 Then
                                OrignalTheta = OrignalTheta + PI_2
                            End If
                        End If

                        If PtIndex = 0 Then
                            MaxTheta = OrignalTheta
                        Else
                            If MaxTheta < OrignalTheta Then
                                MaxTheta = OrignalTheta
                            End If

                        End If
                    Next

                End If

                If LocalLocationType = 1 Or LocalLocationType = 2 Then
                    ' The middle anchor turns X to half the largest angle, and the left anchor
                    ' turns it to the largest. Characters spread over 0 to 0.4 rad give anchors at
                    ' 0.2 and 0.4 rad.
                    If LocalLocationType = 1 Then
                        OrignalTheta = 0.5 * MaxTheta
                    End If
                    If LocalLocationType = 2 Then
                        OrignalTheta = MaxTheta
                    End If

                    CentralLine_WCS(0) = Math.Cos(OrignalTheta)
                    CentralLine_WCS(1) = Math.Sin(OrignalTheta)
                    CentralLine_WCS(2) = 0

                    Call MapVectWCS_to_ACS(CentralLine_WCS)
                    Call Vect1XtoVect2(Normal1_WCS, CentralLine_WCS, TY_WCS)
                    Call SetWcsByTwoVect(CentralLine_WCS, TY_WCS, TL0_WCS)
                End If

                Try
                    Dim TempPt_WCS(2), RoatePt(2), TempPt2_WCS(2), TempVect_WCS(2) As Double
                    Dim RoateTheta, NewTheta As Double
                    For PtIndex = 0 To SeparationCurveTextIndex
                        TempPt_WCS(0) = SeparationCurveTextArray(PtIndex).cPt_x
                        TempPt_WCS(1) = SeparationCurveTextArray(PtIndex).cPt_y
                        TempPt_WCS(2) = SeparationCurveTextArray(PtIndex).cPt_z

                        Call MapACS_to_WCS(TempPt_WCS)
                        RoateTheta = Math.Atan2(TempPt_WCS(1), TempPt_WCS(0))

                        ' The right anchor measures angles counterclockwise in 0..2π, the left
                        ' anchor clockwise in −2π..0, and the middle anchor keeps −π..π. Rounding
                        ' to 5 decimals in degrees keeps a first character at −1e-12 rad at 0
                        ' instead of wrapping it to 2π.
                        If LocalLocationType = 0 Then
                            If Math.Round(RadianToDegree * RoateTheta, 5) < 0 Then
                                RoateTheta = PI_2 + RoateTheta
                            End If
                        End If
                        If LocalLocationType = 2 Then
                            If Math.Round(RadianToDegree * RoateTheta, 5) > 0 Then
                                RoateTheta = RoateTheta - PI_2
                            End If

                        End If

                        ' Keeps each character's arc length from the anchor while the radius
                        ' changes. For example, 0.1 rad at radius 235 becomes 0.1 × 235 / 250 =
                        ' 0.094 rad at radius 250, and both give an arc of 23.5. A zero or empty
                        ' new radius would divide by zero here; type 1 refuses it before the
                        ' build starts.
                        NewTheta = RoateTheta * IniRadius / NewcRadius

                        TempVect_WCS(0) = Math.Cos(NewTheta)
                        TempVect_WCS(1) = Math.Sin(NewTheta)
                        TempVect_WCS(2) = 0

                        ' New center on the new radius at NewTheta. It keeps the character's WCS
                        ' height and is then mapped to absolute coordinates.
                        RoatePt(0) = NewcRadius * TempVect_WCS(0)
                        RoatePt(1) = NewcRadius * TempVect_WCS(1)
                        RoatePt(2) = TempPt_WCS(2)
                        Call MapWCS_to_ACS(RoatePt)

                        ' The character's new Y points radially outward at NewTheta, and its X
                        ' comes from that direction and the WCS normal. The move goes from the old
                        ' center and axes to the new ones, and the stored frame is updated so the
                        ' mode steps below start from the relocated position.
                        Call MapVectWCS_to_ACS(TempVect_WCS)
                        Call Vect1XtoVect2(TempVect_WCS, Normal1_WCS, TempPt2_WCS)
                        Call UnitVect(TempPt2_WCS)
                        Call UnitVect(TempVect_WCS)

                        ' Entries with no curves (CurveIndex below 0) are skipped here and in the
                        ' placement loop below.
                        If SeparationCurveTextArray(PtIndex).CurveIndex >= 0 Then
                            TempCoorrveatureCenter(0) = SeparationCurveTextArray(PtIndex).cPt_x
                            TempCoorrveatureCenter(1) = SeparationCurveTextArray(PtIndex).cPt_y
                            TempCoorrveatureCenter(2) = SeparationCurveTextArray(PtIndex).cPt_z

                            TempXVect(0) = SeparationCurveTextArray(PtIndex).xVect_x
                            TempXVect(1) = SeparationCurveTextArray(PtIndex).xVect_y
                            TempXVect(2) = SeparationCurveTextArray(PtIndex).xVect_z

                            TempYVect(0) = SeparationCurveTextArray(PtIndex).yVect_x
                            TempYVect(1) = SeparationCurveTextArray(PtIndex).yVect_y
                            TempYVect(2) = SeparationCurveTextArray(PtIndex).yVect_z
                            Call MoveObjByTwoCsys(TempCoorrveatureCenter, TempXVect, TempYVect, RoatePt, TempPt2_WCS, TempVect_WCS, SeparationCurveTextArray(PtIndex).CurveTag, SeparationCurveTextArray(PtIndex).CurveIndex)
                            SeparationCurveTextArray(PtIndex).cPt_x = RoatePt(0)
                            SeparationCurveTextArray(PtIndex).cPt_y = RoatePt(1)
                            SeparationCurveTextArray(PtIndex).cPt_z = RoatePt(2)

                            SeparationCurveTextArray(PtIndex).xVect_x = TempPt2_WCS(0)
                            SeparationCurveTextArray(PtIndex).xVect_y = TempPt2_WCS(1)
                            SeparationCurveTextArray(PtIndex).xVect_z = TempPt2_WCS(2)

                            SeparationCurveTextArray(PtIndex).yVect_x = TempVect_WCS(0)
                            SeparationCurveTextArray(PtIndex).yVect_y = TempVect_WCS(1)
                            SeparationCurveTextArray(PtIndex).yVect_z = TempVect_WCS(2)
                        End If
                    Next

                Catch ex As Exception

                Finally
                    ' Restores the saved WCS even when a move failed. Errors in the loop are
                    ' swallowed, and characters already moved stay where they are.
                    ufSess.Csys.SetWcs(WcsTagModeByLocal)
                End Try
            End If

            ' The face-normal height scale applies only in mode 0 with the checkbox set, and it
            ' uses the final radius.
            If CheckBoxUseNormalAngle.Checked = True And UpdateType = 0 Then
                Call Get_Y_ScaleByFaceNormal(NewcRadius)
            End If

            ' WCS X and Y in absolute coordinates; mode 2 lays each character along these axes, so
            ' the straight text sits in the WCS XY plane.
            ThisXAxis_Y0_Z0(0) = 1
            ThisXAxis_Y0_Z0(1) = 0
            ThisXAxis_Y0_Z0(2) = 0

            ThisYAxis_X0_Z0(0) = 0
            ThisYAxis_X0_Z0(1) = 1
            ThisYAxis_X0_Z0(2) = 0

            Call MapVectWCS_to_ACS(ThisXAxis_Y0_Z0)
            Call MapVectWCS_to_ACS(ThisYAxis_X0_Z0)

            For SeparationIndex = 0 To SeparationCurveTextIndex
                If SeparationCurveTextArray(SeparationIndex).CurveIndex >= 0 Then
                    TempCoorrveatureCenter(0) = SeparationCurveTextArray(SeparationIndex).cPt_x
                    TempCoorrveatureCenter(1) = SeparationCurveTextArray(SeparationIndex).cPt_y
                    TempCoorrveatureCenter(2) = SeparationCurveTextArray(SeparationIndex).cPt_z

                    TempXVect(0) = SeparationCurveTextArray(SeparationIndex).xVect_x
                    TempXVect(1) = SeparationCurveTextArray(SeparationIndex).xVect_y
                    TempXVect(2) = SeparationCurveTextArray(SeparationIndex).xVect_z

                    TempYVect(0) = SeparationCurveTextArray(SeparationIndex).yVect_x
                    TempYVect(1) = SeparationCurveTextArray(SeparationIndex).yVect_y
                    TempYVect(2) = SeparationCurveTextArray(SeparationIndex).yVect_z

                    ' Mode 1 applies no Z offset; modes 0 and 2 take it from TextBoxZC_Delat.
                    If UpdateType = 0 Or UpdateType = 2 Then
                        ZC_Delat = Val(TextBoxZC_Delat.Text)
                    Else
                        ZC_Delat = 0
                    End If

                    ' Mode 0 works in three moves: turn the character into the absolute axes about
                    ' its center, scale so that X acts on its width and Y on its height, then turn
                    ' it back to its own axes with the center raised by ZC_Delat along WCS Z.
                    If UpdateType = 0 Then
                        '恢复原始排布状态
                        Dim ApplyYScale, ApplyXScale As Double

                        Call MoveObjByTwoCsys(TempCoorrveatureCenter, TempXVect, TempYVect, TempCoorrveatureCenter, WcsAcsXVector, WcsAcsYVector, SeparationCurveTextArray(SeparationIndex).CurveTag, SeparationCurveTextArray(SeparationIndex).CurveIndex)

                        ApplyYScale = 1
                        ApplyXScale = 1
                        ' Height shrink: the height minus TheMirrorTextWidth is used only when it
                        ' exceeds 1.5 times that width. Height 10 and width 2 give 8 > 3, so the
                        ' factor is 0.8; height 4 gives 2, which is not above 3, so the height
                        ' stays.
                        Dim IfScaleY As Double = (SeparationCurveTextArray(SeparationIndex).yrMaxReal - SeparationCurveTextArray(SeparationIndex).yrMinReal)
                        Dim NewIfScaleY As Double = IfScaleY - TheMirrorTextWidth
                        If NewIfScaleY > 1.5 * TheMirrorTextWidth Then
                            ApplyYScale = NewIfScaleY / IfScaleY
                        End If

                        ' Width is the angular span in degrees turned into arc length at the final
                        ' radius. A span of 2° at radius 235 is about 8.20; minus width 2 leaves
                        ' 6.20 > 3, so the factor is about 0.756.
                        Dim IfScaleX As Double = NewcRadius * PiDivBy180 * (SeparationCurveTextArray(SeparationIndex).xaMax - SeparationCurveTextArray(SeparationIndex).xaMin)
                        Dim NewIfScaleX As Double = IfScaleX - TheMirrorTextWidth
                        If NewIfScaleX > 1.5 * TheMirrorTextWidth Then
                            ApplyXScale = NewIfScaleX / IfScaleX
                        End If

                        ' The height factor is multiplied by LocalNormalScale, which is 1 unless
                        ' the face-normal step ran; Z is left unscaled.
                        Call ScaleCurve(TempCoorrveatureCenter, ApplyXScale, LocalNormalScale * ApplyYScale, 1, SeparationCurveTextArray(SeparationIndex).CurveTag, SeparationCurveTextArray(SeparationIndex).CurveIndex)

                        WcsAcsZNew(0) = TempCoorrveatureCenter(0) + ZC_Delat * WcsAcsZAxisVect(0)
                        WcsAcsZNew(1) = TempCoorrveatureCenter(1) + ZC_Delat * WcsAcsZAxisVect(1)
                        WcsAcsZNew(2) = TempCoorrveatureCenter(2) + ZC_Delat * WcsAcsZAxisVect(2)

                        Call MoveObjByTwoCsys(TempCoorrveatureCenter, WcsAcsXVector, WcsAcsYVector, WcsAcsZNew, TempXVect, TempYVect, SeparationCurveTextArray(SeparationIndex).CurveTag, SeparationCurveTextArray(SeparationIndex).CurveIndex)

                    End If

                    ' Mode 1 wraps each character onto the tire face. The character's WCS center
                    ' goes to GetCharNormalLineData, which reports whether a face point was found,
                    ' along with the point and the normal there.
                    If UpdateType = 1 Then
                        IfGetPointFromFace = False

                        TempCharCenterPt(0) = TempCoorrveatureCenter(0)
                        TempCharCenterPt(1) = TempCoorrveatureCenter(1)
                        TempCharCenterPt(2) = TempCoorrveatureCenter(2)
                        Call MapACS_to_WCS(TempCharCenterPt)

                        Call GetCharNormalLineData(TempCharCenterPt, IfGetPointFromFace, UVClosePoints, NormalVector)
                        If IfGetPointFromFace = True Then
                            ' The new frame keeps the character's X axis and takes its Y from the
                            ' face normal and that X through Vect1XtoVect2; the move below puts
                            ' the character center on the face point.
                            ReverseLineTextAxisVector(0) = TempXVect(0)
                            ReverseLineTextAxisVector(1) = TempXVect(1)
                            ReverseLineTextAxisVector(2) = TempXVect(2)
                            Call Vect1XtoVect2(NormalVector, ReverseLineTextAxisVector, TireFaceWcsToText)
                            Call UnitVect(TireFaceWcsToText)
                            Call UnitVect(NormalVector)

                            ' Optional tool axis line from the face point along the normal, as
                            ' long as the character's yrMax − yrMin extent. It is drawn as a
                            ' width-2 centerline in TheCenterLineColor on the chosen layer and
                            ' given a fixed name.
                            If DrawToolAxisLine Then
                                TempLineLine.start_point(0) = UVClosePoints(0)
                                TempLineLine.start_point(1) = UVClosePoints(1)
                                TempLineLine.start_point(2) = UVClosePoints(2)

                                TempLineLine.end_point(0) = UVClosePoints(0) + (SeparationCurveTextArray(SeparationIndex).yrMax - SeparationCurveTextArray(SeparationIndex).yrMin) * NormalVector(0)
                                TempLineLine.end_point(1) = UVClosePoints(1) + (SeparationCurveTextArray(SeparationIndex).yrMax - SeparationCurveTextArray(SeparationIndex).yrMin) * NormalVector(1)
                                TempLineLine.end_point(2) = UVClosePoints(2) + (SeparationCurveTextArray(SeparationIndex).yrMax - SeparationCurveTextArray(SeparationIndex).yrMin) * NormalVector(2)

                                ufSess.Curve.CreateLine(TempLineLine, SeparationCurveTextArray(SeparationIndex).NormalLineTag)

                                If (Bool_NewLayerIsIniLayer = True) Then
                                    ufSess.Obj.AskDisplayProperties(SeparationCurveTextArray(SeparationIndex).CurveTag(0), TempSeparateTextObjProperty)
                                    ufSess.Obj.SetLayer(SeparationCurveTextArray(SeparationIndex).NormalLineTag, TempSeparateTextObjProperty.layer)
                                Else
                                    ufSess.Obj.SetLayer(SeparationCurveTextArray(SeparationIndex).NormalLineTag, WorkLayer)
                                End If

                                ufSess.Obj.SetLineWidth(SeparationCurveTextArray(SeparationIndex).NormalLineTag, 2)
                                ufSess.Obj.SetFont(SeparationCurveTextArray(SeparationIndex).NormalLineTag, UFConstants.UF_OBJ_FONT_CENTERLINE)
                                ufSess.Obj.SetColor(SeparationCurveTextArray(SeparationIndex).NormalLineTag, TheCenterLineColor)
                                ufSess.Obj.SetName(SeparationCurveTextArray(SeparationIndex).NormalLineTag, "SeparationTextCurveCenter_LINE")
                            End If
                        Else
                            ' A character that misses the face stops the loop with a message. It
                            ' and later characters keep their current frames, and the group
                            ' attributes are still written afterwards.
                            MsgBox("从曲面获取数据失败！请确认是否选择了曲面，以及文字是否已超出曲面范围。", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "报警")
                            Exit For
                        End If

                        Call MoveObjByTwoCsys(TempCoorrveatureCenter, TempXVect, TempYVect, UVClosePoints, ReverseLineTextAxisVector, TireFaceWcsToText, SeparationCurveTextArray(SeparationIndex).CurveTag, SeparationCurveTextArray(SeparationIndex).CurveIndex)

                        ' Tags each curve of the character. Its own attributes hold the character
                        ' index, the face point (10 decimals) and the normal (8 decimals) joined
                        ' by underscores, plus its colour's main title ID. The group gets one
                        ' attribute per curve, named from that ID and a running sub-index, holding
                        ' the curve's handle.
                        For CurveIndex = 0 To SeparationCurveTextArray(SeparationIndex).CurveIndex
                            ufSess.Obj.AskDisplayProperties(SeparationCurveTextArray(SeparationIndex).CurveTag(CurveIndex), TempColorProperty)
                            ThisTtileMainID = CInt(ThisTitleIDList(TempColorProperty.color.ToString()).ToString())
                            ThisTilteSubIndexArray(ThisTtileMainID) = ThisTilteSubIndexArray(ThisTtileMainID) + 1

                            TheAttribInfo.Title = "SelbelixChar_CenPt_AxisVect"
                            TheAttribInfo.StringValue = SeparationIndex.ToString + "_" + Math.Round(UVClosePoints(0), 10).ToString + "_" + Math.Round(UVClosePoints(1), 10).ToString + "_" + Math.Round(UVClosePoints(2), 10).ToString + "_" + Math.Round(NormalVector(0), 8).ToString + "_" + Math.Round(NormalVector(1), 8).ToString + "_" + Math.Round(NormalVector(2), 8).ToString

                            Dim ThisCurveObj As NXObject = NXObjectManager.Get(SeparationCurveTextArray(SeparationIndex).CurveTag(CurveIndex))
                            ThisCurveObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                            ' The handle string has the display part's name replaced by a fixed
                            ' file name, so the stored value does not depend on what the part is
                            ' called.
                            ufSess.Tag.AskHandleFromTag(SeparationCurveTextArray(SeparationIndex).CurveTag(CurveIndex), LineString)
                            LineString = LineString.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")
                            TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                            TheAttribInfo.StringValue = "Melbeto1968_OurTag_" + ThisTtileMainID.ToString()

                            ThisCurveObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                            TheAttribInfo.Title = "Melbeto1968_OurTag_" + ThisTtileMainID.ToString() + "_" + ThisTilteSubIndexArray(ThisTtileMainID).ToString()
                            TheAttribInfo.StringValue = LineString

                            TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                        Next

                    End If

                    ' Mode 2 unrolls the arc. Each character's signed arc length −atan2(y,x)·r is
                    ' measured in WCS, and its difference from the first character's becomes an X
                    ' offset from that character's position; Y is kept and Z is raised by
                    ' ZC_Delat. First at 0.1 rad and second at 0.05 rad on radius 235 give −23.5
                    ' and −11.75, so the second sits 11.75 to the right.
                    If UpdateType = 2 Then

                        ThePoint(0) = TempCoorrveatureCenter(0)
                        ThePoint(1) = TempCoorrveatureCenter(1)
                        ThePoint(2) = TempCoorrveatureCenter(2)
                        Call MapACS_to_WCS(ThePoint)

                        TempRadius = Math.Sqrt(ThePoint(0) * ThePoint(0) + ThePoint(1) * ThePoint(1))
                        TheArcLength = -Math.Atan2(ThePoint(1), ThePoint(0)) * TempRadius
                        If SeparationIndex = 0 Then
                            IniPoint(0) = ThePoint(0)
                            IniPoint(1) = ThePoint(1)
                            IniPoint(2) = ThePoint(2)

                            StartArcLength = TheArcLength
                        End If
                        ThePoint(0) = IniPoint(0) + TheArcLength - StartArcLength
                        ThePoint(1) = IniPoint(1)
                        ThePoint(2) = IniPoint(2) + ZC_Delat

                        ' Four centerline guides are drawn around the first character only. Three
                        ' horizontal lines sit at half height above, at, and half height below its
                        ' position, running from 3 heights left to half its arc width right, and
                        ' one vertical line closes them at the right. Each guide joins the result
                        ' group and the delete list, and uses the layer last read for an original
                        ' when that option is on.
                        If SeparationIndex = 0 Then
                            TheArcLength_Dividend = PiDivBy180 * (SeparationCurveTextArray(0).xaMax - SeparationCurveTextArray(0).xaMin) * TempRadius
                            TheRadius_Dividend = (SeparationCurveTextArray(0).yrMax - SeparationCurveTextArray(0).yrMin)

                            TempPoint1(0) = ThePoint(0) - 3 * TheRadius_Dividend
                            TempPoint1(1) = ThePoint(1) + 0.5 * TheRadius_Dividend
                            TempPoint1(2) = ThePoint(2)


                            TempPoint2(0) = ThePoint(0) + 0.5 * TheArcLength_Dividend
                            TempPoint2(1) = ThePoint(1) + 0.5 * TheRadius_Dividend
                            TempPoint2(2) = ThePoint(2)
                            Call CreateLine_ug_Curve(TempPoint1, TempPoint2, NewNXOpenTextObj)

                            ufSess.Obj.SetColor(NewNXOpenTextObj, TheCenterLineColor)
                            If (Bool_NewLayerIsIniLayer = True) Then
                                ufSess.Obj.SetLayer(NewNXOpenTextObj, TempSeparateTextObjProperty.layer)
                            Else
                                ufSess.Obj.SetLayer(NewNXOpenTextObj, WorkLayer)
                            End If

                            ufSess.Obj.SetFont(NewNXOpenTextObj, UFConstants.UF_OBJ_FONT_CENTERLINE)
                            ufSess.Group.AddMemberToGroup(NewNXOpenTextObj, SeparateTextGroupTag)

                            CollectDeleteObj(NewNXOpenTextObj)

                            TempPoint1(0) = ThePoint(0) - 3 * TheRadius_Dividend
                            TempPoint1(1) = ThePoint(1)
                            TempPoint1(2) = ThePoint(2)


                            TempPoint2(0) = ThePoint(0) + 0.5 * TheArcLength_Dividend
                            TempPoint2(1) = ThePoint(1)
                            TempPoint2(2) = ThePoint(2)
                            Call CreateLine_ug_Curve(TempPoint1, TempPoint2, NewNXOpenTextObj)

                            ufSess.Obj.SetColor(NewNXOpenTextObj, TheCenterLineColor)

                            If (Bool_NewLayerIsIniLayer = True) Then
                                ufSess.Obj.SetLayer(NewNXOpenTextObj, TempSeparateTextObjProperty.layer)
                            Else
                                ufSess.Obj.SetLayer(NewNXOpenTextObj, WorkLayer)
                            End If

                            ufSess.Obj.SetFont(NewNXOpenTextObj, UFConstants.UF_OBJ_FONT_CENTERLINE)
                            ufSess.Group.AddMemberToGroup(NewNXOpenTextObj, SeparateTextGroupTag)
                            CollectDeleteObj(NewNXOpenTextObj)


                            TempPoint1(0) = ThePoint(0) - 3 * TheRadius_Dividend
                            TempPoint1(1) = ThePoint(1) - 0.5 * TheRadius_Dividend
                            TempPoint1(2) = ThePoint(2)


                            TempPoint2(0) = ThePoint(0) + 0.5 * TheArcLength_Dividend
                            TempPoint2(1) = ThePoint(1) - 0.5 * TheRadius_Dividend
                            TempPoint2(2) = ThePoint(2)
                            Call CreateLine_ug_Curve(TempPoint1, TempPoint2, NewNXOpenTextObj)

                            ufSess.Obj.SetColor(NewNXOpenTextObj, TheCenterLineColor)

                            If (Bool_NewLayerIsIniLayer = True) Then
                                ufSess.Obj.SetLayer(NewNXOpenTextObj, TempSeparateTextObjProperty.layer)
                            Else
                                ufSess.Obj.SetLayer(NewNXOpenTextObj, WorkLayer)
                            End If

                            ufSess.Obj.SetFont(NewNXOpenTextObj, UFConstants.UF_OBJ_FONT_CENTERLINE)
                            ufSess.Group.AddMemberToGroup(NewNXOpenTextObj, SeparateTextGroupTag)
                            CollectDeleteObj(NewNXOpenTextObj)

                            TempPoint1(0) = ThePoint(0) + 0.5 * TheArcLength_Dividend
                            TempPoint1(1) = ThePoint(1) - 0.5 * TheRadius_Dividend
                            TempPoint1(2) = ThePoint(2)

                            TempPoint2(0) = ThePoint(0) + 0.5 * TheArcLength_Dividend
                            TempPoint2(1) = ThePoint(1) + 0.5 * TheRadius_Dividend
                            TempPoint2(2) = ThePoint(2)
                            Call CreateLine_ug_Curve(TempPoint1, TempPoint2, NewNXOpenTextObj)

                            ufSess.Obj.SetColor(NewNXOpenTextObj, TheCenterLineColor)

                            If (Bool_NewLayerIsIniLayer = True) Then
                                ufSess.Obj.SetLayer(NewNXOpenTextObj, TempSeparateTextObjProperty.layer)
                            Else
                                ufSess.Obj.SetLayer(NewNXOpenTextObj, WorkLayer)
                            End If

                            ufSess.Obj.SetFont(NewNXOpenTextObj, UFConstants.UF_OBJ_FONT_CENTERLINE)
                            ufSess.Group.AddMemberToGroup(NewNXOpenTextObj, SeparateTextGroupTag)
                            CollectDeleteObj(NewNXOpenTextObj)
                        End If

                        ' Moves the character from its frame to the new point with the WCS X/Y
                        ' axes, so the characters lie flat in the WCS plane.
                        Call MapWCS_to_ACS(ThePoint)
                        Call MoveObjByTwoCsys(TempCoorrveatureCenter, TempXVect, TempYVect, ThePoint, ThisXAxis_Y0_Z0, ThisYAxis_X0_Z0, SeparationCurveTextArray(SeparationIndex).CurveTag, SeparationCurveTextArray(SeparationIndex).CurveIndex)

                    End If
                End If
            Next

            ' Stores, for each colour ID, the last sub-index used, so readers know how many handle
            ' attributes exist for that ID.
            If UpdateType = 1 Then
                For ColorIndexCount = 0 To ThisColorID
                    TheAttribInfo.Title = "Melbeto1968_OurTag_" + ColorIndexCount.ToString + "_AllIndex"
                    TheAttribInfo.StringValue = ThisTilteSubIndexArray(ColorIndexCount).ToString
                    TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                Next

                '处理拆分中心线
                If DrawToolAxisLine = True Then
                    For SeparationLineindex = 0 To SeparationCurveTextIndex
                        If ufSess.Obj.AskStatus(SeparationCurveTextArray(SeparationLineindex).NormalLineTag) = UFConstants.UF_OBJ_ALIVE Then
                            ufSess.Group.AddMemberToGroup(SeparationCurveTextArray(SeparationLineindex).NormalLineTag, SeparateTextGroupTag)
                            CollectDeleteObj(SeparationCurveTextArray(SeparationLineindex).NormalLineTag)
                        End If
                    Next
                End If
            End If

            ' Trims the delete list to what this build collected, which is what the next build
            ' deletes.
            ReDim Preserve TheDeleteObj(TheDeleteIndex)

            Try
                ' Writes the group attributes: a marker the reopen picker checks, and the original
                ' selection as a last index plus handles under the title GetSeparationIniTextCurve
                ' reads. Each dialog setting is also stored under its control name. Errors here
                ' only show a message, and the geometry stays.
                TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                TheAttribInfo.StringValue = "TheSeparateReTransformArcText"
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "TheSeparationArcText_AllIndex"
                TheAttribInfo.StringValue = LocalIniTextCurveIndex.ToString()
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "TheSeparationArcTextId"
                TheAttribInfo.StringValue = "This string is separated from arc string"
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                Dim TheCurrentStringLabe As String = ""
                ' Handles of the originals get the same part-name replacement as the per-curve
                ' handles.
                For IniTextIndex As Integer = 0 To LocalIniTextCurveIndex
                    ufSess.Tag.AskHandleFromTag(LocalIniSelectedNXObjTag(IniTextIndex), TheCurrentStringLabe)
                    TheCurrentStringLabe = TheCurrentStringLabe.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")
                    TheAttribInfo.Title = "TheSeparationArcText_" + IniTextIndex.ToString()
                    TheAttribInfo.StringValue = TheCurrentStringLabe
                    TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                Next

                TheAttribInfo.Title = "TextBoxStepLen"
                TheAttribInfo.StringValue = TextBoxStepLen.Text
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "TextBoxRadius"
                TheAttribInfo.StringValue = TextBoxRadius.Text
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "TextBoxZC_Delat"
                TheAttribInfo.StringValue = TextBoxZC_Delat.Text
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                ' The angle setting is stored as an empty string.
                TheAttribInfo.Title = "TextBoxAngle"
                TheAttribInfo.StringValue = ""
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "CheckBoxUseNormalAngle"
                TheAttribInfo.StringValue = CheckBoxUseNormalAngle.Checked.ToString
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "CheckBoxIniColor"
                TheAttribInfo.StringValue = CheckBoxIniColor.Checked.ToString
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "TextBoxLineWidth"
                TheAttribInfo.StringValue = TextBoxLineWidth.Text
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "TextBoxLineTextSlantAngle"
                TheAttribInfo.StringValue = TextBoxLineTextSlantAngle.Text
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "RdbIniLayer"
                TheAttribInfo.StringValue = RdbIniLayer.Checked.ToString
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "Rdb_SpecifyRad"
                TheAttribInfo.StringValue = Rdb_SpecifyRad.Checked.ToString
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "TextBoxNewRad"
                TheAttribInfo.StringValue = TextBoxNewRad.Text
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "LocalLocationType"
                TheAttribInfo.StringValue = LocalLocationType.ToString
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                ' Re-reads the radius rule from the radios because mode 2 forced it to 0 earlier,
                ' so the stored value matches the user's choice.
                Select Case True
                    Case RdbRadSameAsIni.Checked
                        LocalNewRadiusType = 0
                    Case RdbSpecifyNewRad.Checked
                        LocalNewRadiusType = 1
                    Case RdbRadToBase.Checked
                        LocalNewRadiusType = 2
                End Select

                TheAttribInfo.Title = "LocalNewRadiusType"
                TheAttribInfo.StringValue = LocalNewRadiusType.ToString
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "TextBoxBaseRadius"
                TheAttribInfo.StringValue = TextBoxBaseRadius.Text
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
            Catch Err As Exception
                MsgBox(Err.ToString())
            End Try

            ' Deletes groups left with no members, such as an earlier result group once its
            ' members were removed.
            Dim EmptyGroupCleanup = TheSess.NewPartCleanup()
            EmptyGroupCleanup.TurnOffHighlighting = True
            EmptyGroupCleanup.GroupsToDelete = PartCleanup.DeleteGroups.GroupsEmpty
            EmptyGroupCleanup.DoCleanup()
            EmptyGroupCleanup.Dispose()

        Catch Err As Exception
            MsgBox(Err.ToString())
        Finally
            ' Updates the model whenever the build's main Try ends, including after a reported
            ' error.
            ufSess.Modl.Update()

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds a tag list from group attributes. The title + "_AllIndex" value gives the last
    ''' stored index, and each title_i handle is resolved and kept only if the object is still
    ''' alive. ThisCurveIndex counts the survivors, and the array is trimmed to them, becoming empty
    ''' when none survive. If the first survivor's layer status is neither 1 nor 2, a message is
    ''' shown and the status is set to 2.
    ''' </summary>
    Public Sub GetSeparationIniTextCurve(ByVal ThisGroupObj As Group, ByVal ThisMainTitle As String, ByRef ThisCurveTag() As Tag, ByRef ThisCurveIndex As Integer)
        Dim TempIniObjIndex As Integer = -1
        Dim GetTempCurveTag As Tag = 0
        Dim TempObjLayerProperties As UFObj.DispProps
        Dim LayerStatus As Integer
        TempObjLayerProperties = New UFObj.DispProps
        ThisCurveIndex = -1
        If ThisGroupObj.HasUserAttribute(ThisMainTitle + "_AllIndex", NXObject.AttributeType.String, -1) = True Then
            ' The attribute text is converted to Integer implicitly: "3" means four stored
            ' handles, indices 0 to 3.
            TempIniObjIndex = ThisGroupObj.GetUserAttribute(ThisMainTitle + "_AllIndex", NXObject.AttributeType.String, -1).StringValue

            If TempIniObjIndex >= 0 Then
                ReDim ThisCurveTag(TempIniObjIndex)

                For i = 0 To TempIniObjIndex
                    Call ReadOneHandleStringInfo_From_NXObject(ThisGroupObj, GetTempCurveTag, ThisMainTitle + "_" + i.ToString)
                    If (ufSess.Obj.AskStatus(GetTempCurveTag) = UFConstants.UF_OBJ_ALIVE) Then

                        ThisCurveIndex = ThisCurveIndex + 1
                        ThisCurveTag(ThisCurveIndex) = GetTempCurveTag

                        If ThisCurveIndex = 0 Then
                            ufSess.Obj.AskDisplayProperties(GetTempCurveTag, TempObjLayerProperties)
                            ufSess.Layer.AskStatus(TempObjLayerProperties.layer, LayerStatus)
                            If LayerStatus <> 2 And LayerStatus <> 1 Then
                                MsgBox("原始文字图层不是完全可见！必须将图层打开。", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "图层需打开")
                                ufSess.Layer.SetStatus(TempObjLayerProperties.layer, 2)
                            End If
                        End If

                    End If
                Next

                ReDim Preserve ThisCurveTag(ThisCurveIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the dialog from a result group, but only for groups carrying the step-length
    ''' attribute. The original selection is rebuilt, and the group's members become the delete list
    ''' so the next build replaces this result. Remaining settings are read after defaults are set;
    ''' a missing attribute throws inside the inner Try and leaves that setting and later ones at
    ''' their defaults. A preview runs at the end.
    ''' </summary>
    Public Sub GetControlParamFromGroupAttrib(ByVal ThisGroupObj As Group)
        If ThisGroupObj.HasUserAttribute("TextBoxStepLen", NXObject.AttributeType.String, -1) = True Then
            TextBoxStepLen.Text = ThisGroupObj.GetUserAttribute("TextBoxStepLen", NXObject.AttributeType.String, -1).StringValue

            TextBoxRadius.Text = ThisGroupObj.GetUserAttribute("TextBoxRadius", NXObject.AttributeType.String, -1).StringValue

            CheckBoxUseNormalAngle.Checked = ThisGroupObj.GetUserAttribute("CheckBoxUseNormalAngle", NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
            Call GetSeparationIniTextCurve(ThisGroupObj, "TheSeparationArcText", LocalIniSelectedNXObjTag, LocalIniTextCurveIndex)

            TheDeleteIndex = -1
            TheDeleteTag = Nothing
            ' The member count is turned into a last index, so 12 members give indices 0 to 11.
            ufSess.Group.AskGroupData(ThisGroupObj.Tag, TheDeleteTag, TheDeleteIndex)
            TheDeleteIndex = TheDeleteIndex - 1
            ReDim TheDeleteObj(TheDeleteIndex)
            For i = 0 To TheDeleteIndex
                TheDeleteObj(i) = NXObjectManager.Get(TheDeleteTag(i))
            Next

            TextBoxLineTextSlantAngle.Text = ThisGroupObj.GetUserAttribute("TextBoxLineTextSlantAngle", NXObject.AttributeType.String, -1).StringValue
            TextBoxZC_Delat.Text = ThisGroupObj.GetUserAttribute("TextBoxZC_Delat", NXObject.AttributeType.String, -1).StringValue

            TextBoxLineWidth.Text = ThisGroupObj.GetUserAttribute("TextBoxLineWidth", NXObject.AttributeType.String, -1).StringValue

            Try
                TextBoxNewRad.Text = "235"
                RdbRadSameAsIni.Checked = True
                LocalNewRadiusType = 0
                Rdb_SpecifyRad.Checked = True
                LocalLocationType = 0
                Rdb_LocateRight.Checked = True
                RdbIniLayer.Checked = True
                RdbIniLayer.Checked = ThisGroupObj.GetUserAttribute("RdbIniLayer", NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
                CheckBoxIniColor.Checked = ThisGroupObj.GetUserAttribute("CheckBoxIniColor", NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
                Rdb_SpecifyRad.Checked = ThisGroupObj.GetUserAttribute("Rdb_SpecifyRad", NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
                Rdb_AutoRad.Checked = Not Rdb_SpecifyRad.Checked
                TextBoxNewRad.Text = ThisGroupObj.GetUserAttribute("TextBoxNewRad", NXObject.AttributeType.String, -1).StringValue

                LocalLocationType = ThisGroupObj.GetUserAttribute("LocalLocationType", NXObject.AttributeType.String, -1).StringValue
                Select Case LocalLocationType
                    Case 0
                        Rdb_LocateRight.Checked = True
                    Case 1
                        Rdb_LocateMid.Checked = True
                    Case 2
                        Rdb_LocateLeft.Checked = True
                End Select

                LocalNewRadiusType = ThisGroupObj.GetUserAttribute("LocalNewRadiusType", NXObject.AttributeType.String, -1).StringValue
                Select Case LocalNewRadiusType
                    Case 0
                        RdbRadSameAsIni.Checked = True
                    Case 1
                        RdbSpecifyNewRad.Checked = True
                    Case 2
                        RdbRadToBase.Checked = True
                End Select

                TextBoxBaseRadius.Text = ThisGroupObj.GetUserAttribute("TextBoxBaseRadius", NXObject.AttributeType.String, -1).StringValue
            Catch ex As Exception

            End Try
            Call PreViewSeparation()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick an earlier result group; if the picked object is not a group, the group
    ''' holding it is used. Groups without the separation marker are rejected. Otherwise their
    ''' settings and selection are restored and the group name is kept, so rebuilding replaces it
    ''' under the same name. The form is hidden while picking and shown again afterwards, on the
    ''' reject path as well.
    ''' </summary>
    Private Sub LabelSelectExistSeparationText_Click(sender As Object, e As EventArgs) Handles LabelSelectExistSeparationText.Click
        Dim KeepHighlighted As Boolean = False
        Dim MaskArray(0) As Selection.MaskTriple
        Dim ThenXOpen_TaggedObject As TaggedObject = Nothing
        Dim ThisGroupObj As Group = Nothing
        Dim TextGroupTag As Tag = 0
        ThenXOpen_TaggedObject = Nothing

        MaskArray(0).Type = UFConstants.UF_group_type
        MaskArray(0).Subtype = UFConstants.UF_group_type
        MaskArray(0).SolidBodySubtype = UFConstants.UF_all_subtype
        Me.Enabled = False
        Me.Visible = False

        Try
            Dim Response As Selection.Response = SelectSingleObj("选择圆弧重排文字话框", "选择圆弧重排文字", KeepHighlighted, MaskArray, ThenXOpen_TaggedObject)

            If Response = Selection.Response.ObjectSelected Then
                Dim ObjSubType As Integer
                Dim ObjType As Integer
                ufSess.Obj.AskTypeAndSubtype(ThenXOpen_TaggedObject.Tag, ObjType, ObjSubType)
                If ObjType = UFConstants.UF_group_type Then
                    ThisGroupObj = ThenXOpen_TaggedObject
                Else
                    ufSess.Group.AskGroupOfTag(ThenXOpen_TaggedObject.Tag, TextGroupTag)
                    ThisGroupObj = NXObjectManager.Get(TextGroupTag)
                End If

                If ThisGroupObj.HasUserAttribute("TheSeparationArcTextId", NXObject.AttributeType.String, -1) = False Then
                    MsgBox("选择的不是圆弧重排文字！", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "提示")
                    Me.Visible = True
                    Me.Enabled = True
                    Me.BringToFront()
                    Exit Sub
                End If
                Call GetControlParamFromGroupAttrib(ThisGroupObj)
                LocalGroupName = ThisGroupObj.Name
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        Me.Visible = True
        Me.Enabled = True
        Me.BringToFront()


    End Sub

    ''' <summary>
    ''' Shows fixed usage notes on WCS orientation, where the tire face and center are set, and
    ''' colouring different curve types differently.
    ''' </summary>
    Private Sub LabelMessage_Click(sender As Object, e As EventArgs) Handles LabelMessage.Click
        Dim TheMessageString As String
        TheMessageString = "重要说明" + ControlChars.CrLf + ControlChars.CrLf
        TheMessageString = TheMessageString + "1.WCS的XY平面必须平行于排字平面" + ControlChars.CrLf + ControlChars.CrLf
        TheMessageString = TheMessageString + "2.要进行重排的圆弧文字所在平面，也必须平行于排字平面" + ControlChars.CrLf + ControlChars.CrLf
        TheMessageString = TheMessageString + "3.轮胎侧曲面以及排布圆心，在主界面指定" + ControlChars.CrLf + ControlChars.CrLf
        TheMessageString = TheMessageString + "4.不同类型的曲线，需设置为不同的颜色，以便参数化编程时进行区分。" + ControlChars.CrLf + ControlChars.CrLf

        MsgBox(TheMessageString, vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "重要说明")
    End Sub

    ''' <summary>
    ''' Shows fixed notes on choosing the split distance entered in TextBoxStepLen.
    ''' </summary>
    Private Sub Label26_Click(sender As Object, e As EventArgs) Handles Label26.Click
        Dim TheMessageString As String
        TheMessageString = "字符拆分距离说明" + ControlChars.CrLf + ControlChars.CrLf
        TheMessageString = TheMessageString + "1.拆分距离大于字符之间的距离，则无法拆分字符；若拆分距离过小，则增加计算时间" + ControlChars.CrLf + ControlChars.CrLf
        TheMessageString = TheMessageString + "2.可根据字间距来设置拆分距离，规则是稍小于字间距。比如，字间距是1.0，则拆分距离可取值 0.9" + ControlChars.CrLf + ControlChars.CrLf
        TheMessageString = TheMessageString + "3.一般情况下，拆分距离取值0.1mm到10mm之间，推荐取值0.5mm" + ControlChars.CrLf + ControlChars.CrLf

        MsgBox(TheMessageString, vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "重要说明")
    End Sub

    ''' <summary>
    ''' Shows fixed notes on the slant angle entered in TextBoxLineTextSlantAngle.
    ''' </summary>
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Dim TheMessageString As String
        TheMessageString = "字符拆分角度说明" + ControlChars.CrLf + ControlChars.CrLf
        TheMessageString = TheMessageString + "如果字符是倾斜的，而且相邻字符在高度方向有重叠，则无法完成拆分，因此需输入字体倾斜角(近似即可)" + ControlChars.CrLf + ControlChars.CrLf

        MsgBox(TheMessageString, vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "重要说明")
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the layout radius from a picked point: its planar distance from the main-form center in
    ''' WCS, rounded to 5 decimals, followed by a preview when text is selected. A failed pick falls
    ''' back to 235.
    ''' </summary>
    Private Sub LabelSelectRadPt_Click(sender As Object, e As EventArgs) Handles LabelSelectRadPt.Click
        Dim tempPoint As Double()
        Dim TempStartPointWCS(2) As Double

        ReDim tempPoint(2)

        Me.Enabled = False
        Me.Visible = False
        If SelectAcsPosition("选择排布圆弧上任一点，获取排布半径", tempPoint) = False Then
            MsgBox("参考点选择出现错误，将使用默认排布半径！", MsgBoxStyle.Exclamation, "出错提示")
            TextBoxRadius.Text = "235"
        Else
            MapACS_to_WCS(tempPoint)
            TempStartPointWCS(0) = Val(TheMainForm.TextBox_X.Text)
            TempStartPointWCS(1) = Val(TheMainForm.TextBox_Y.Text)
            TempStartPointWCS(2) = Val(TheMainForm.TextBox_Z.Text)

            TextBoxRadius.Text = Math.Round(Dist_2D_OfTwoPt(TempStartPointWCS, tempPoint), 5).ToString
            If (LocalIniTextCurveIndex >= 0) Then Call PreViewSeparation()
        End If

        Me.Enabled = True
        Me.Visible = True
        Me.Focus()

    End Sub

    Private Sub LabelPreViewSeparation_Click(sender As Object, e As EventArgs) Handles LabelPreViewSeparation.Click
        PreViewSeparation()

    End Sub

    ''' <summary>
    ''' Previews the split of the original curves, not copies, with the current settings, and shows
    ''' each character's frame. The step length follows the build's rule but first has a floor of
    ''' 0.02: a typed 0.02 gives 0.0095, is raised to 0.02, then to 0.0508 at tolerance 0.0254.
    ''' Errors are swallowed.
    ''' </summary>
    Private Sub PreViewSeparation()
        Dim StepLen As Double = 0.475 * Val(TextBoxStepLen.Text)
        If StepLen < 0.02 Then
            StepLen = 0.02
        End If

        Dim DeletWidth As Double = Val(TextBoxClearnceDist.Text)
        Dim TempCenter(2) As Double
        Dim IniRadius As Double = Val(TextBoxRadius.Text)
        Dim TextDeltaAngle As Double = Val(TextBoxLineTextSlantAngle.Text)

        Dim SeparationCurveTextArray() As SeparateCurveTextStruct = Nothing '这个拆分数据是描述完整的三维立体字符数据，按照字符及其曲线标签顺序进行排列
        Dim SeparationCurveTextIndex As Integer
        TempCenter(0) = Val(TheMainForm.TextBox_X.Text)
        TempCenter(1) = Val(TheMainForm.TextBox_Y.Text)
        TempCenter(2) = Val(TheMainForm.TextBox_Z.Text)
        '公差
        Dim CurrentLinearTol As Double = 0.0254
        Dim CurrentAngularTol As Double = 0.5

        If UseCustomTolearnce = True Then
            CurrentLinearTol = TheLineTolearnce '0.0254
            CurrentAngularTol = TheAngleTolearnce '0.5
        Else
            ufSess.Modl.AskDistanceTolerance(CurrentLinearTol)
            ufSess.Modl.AskAngleTolerance(CurrentAngularTol)
        End If

        If StepLen < (2 * CurrentLinearTol) Then
            StepLen = 2 * CurrentLinearTol
        End If

        If LocalIniTextCurveIndex < 0 Then
            MsgBox("还没有选择原始圆弧文字！", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "请选择圆弧文字")
            Exit Sub
        End If

        '排布半径
        If Rdb_AutoRad.Checked = True Then
            ' The auto radius is recomputed for each preview, as in the build.
            IniRadius = GetCurvesTotalLocationRadius(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, TempCenter, CurrentLinearTol)
            TextBoxAutoRad.Text = Math.Round(IniRadius, 5).ToString()
        End If
        Try
            Call SeparateArcCurveText(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, IniRadius, TempCenter, StepLen, CurrentAngularTol, CurrentLinearTol, 0, TextDeltaAngle, SeparationCurveTextArray, SeparationCurveTextIndex, False)
            ufSess.Disp.Refresh()
            For SepIndex As Integer = 0 To SeparationCurveTextIndex
                Call ShowCharDirectionAndFrame(SeparationCurveTextArray(SepIndex), TextDeltaAngle, IniRadius, DeletWidth)


            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Replaces the selection with freshly picked curves: lines, arcs, splines and three conic
    ''' subtypes. It also clears TheDeleteIndex and LocalGroupName, so the next build leaves any
    ''' earlier result in place and names a new group. Cancelling leaves the selection count at -1.
    ''' </summary>
    Private Sub LabelSelectArcText_Click(sender As Object, e As EventArgs) Handles LabelSelectArcText.Click
        Dim KeepHighlighted As Boolean = False
        Dim MaskArray(5) As Selection.MaskTriple
        Dim SelectObjIndex As NXObject() = Nothing
        Dim NewSelectObjIndex As Integer = -1

        Me.Enabled = False
        Me.Visible = False

        MaskArray(0).Type = UFConstants.UF_line_type
        MaskArray(0).Subtype = 0
        MaskArray(0).SolidBodySubtype = 0

        MaskArray(1).Type = UFConstants.UF_circle_type
        MaskArray(1).Subtype = 2
        MaskArray(1).SolidBodySubtype = 0

        MaskArray(2).Type = UFConstants.UF_spline_type
        MaskArray(2).Subtype = 0
        MaskArray(2).SolidBodySubtype = 0

        MaskArray(3).Type = UFConstants.UF_conic_type
        MaskArray(3).Subtype = 2
        MaskArray(3).SolidBodySubtype = 0

        MaskArray(4).Type = UFConstants.UF_conic_type
        MaskArray(4).Subtype = 4
        MaskArray(4).SolidBodySubtype = 0

        MaskArray(5).Type = UFConstants.UF_conic_type
        MaskArray(5).Subtype = 3
        MaskArray(5).SolidBodySubtype = 0
        Dim TempCh_1 As String = "将选择要分离的曲线文字"
        Dim iii As Integer

        Try
            LocalIniTextCurveIndex = -1
            If SelectNXObjects(TempCh_1, KeepHighlighted, MaskArray, SelectObjIndex) Then
                LocalIniTextCurveIndex = -1
                TheDeleteIndex = -1
                LocalGroupName = ""


                ufSess.Disp.Refresh()
                NewSelectObjIndex = SelectObjIndex.Length - 1
                LocalIniTextCurveIndex = NewSelectObjIndex
                ReDim LocalIniSelectedNXObjTag(NewSelectObjIndex)
                For iii = 0 To NewSelectObjIndex
                    LocalIniSelectedNXObjTag(iii) = SelectObjIndex(iii).Tag
                Next
                Call PreViewSeparation()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString())
        Finally
            Me.Visible = True
            Me.Focus()

            Me.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Appends curves picked in repeated rounds until the user cancels, previewing after each
    ''' round. The current selection is highlighted while picking and unhighlighted in Finally. New
    ''' tags go after the last existing index, and a tag picked again is appended again. Empty
    ''' groups are cleaned up before and after.
    ''' </summary>
    Private Sub LabelAddText_Click(sender As Object, e As EventArgs) Handles LabelAddText.Click
        Dim KeepHighlighted As Boolean = True
        Dim MaskArray(5) As Selection.MaskTriple
        Dim SelectObjIndex As NXObject() = Nothing

        Dim iii, LastSelectObjIndex, NewSelectObjIndex As Integer
        Dim TempCh_1 As String

        Dim IfShowSelectForm As Boolean = True
        Try
            Me.Enabled = False
            Me.SendToBack()
            Me.Visible = False
            Dim EmptyGroupCleanup1 = TheSess.NewPartCleanup()
            EmptyGroupCleanup1.TurnOffHighlighting = True
            EmptyGroupCleanup1.GroupsToDelete = PartCleanup.DeleteGroups.GroupsEmpty
            EmptyGroupCleanup1.DoCleanup()
            EmptyGroupCleanup1.Dispose()
            ufSess.Disp.Refresh()

            Call HighLightObj(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, 1)

            MaskArray(0).Type = UFConstants.UF_line_type
            MaskArray(0).Subtype = 0
            MaskArray(0).SolidBodySubtype = 0

            MaskArray(1).Type = UFConstants.UF_circle_type
            MaskArray(1).Subtype = 2
            MaskArray(1).SolidBodySubtype = 0

            MaskArray(2).Type = UFConstants.UF_spline_type
            MaskArray(2).Subtype = 0
            MaskArray(2).SolidBodySubtype = 0

            MaskArray(3).Type = UFConstants.UF_conic_type
            MaskArray(3).Subtype = 2
            MaskArray(3).SolidBodySubtype = 0

            MaskArray(4).Type = UFConstants.UF_conic_type
            MaskArray(4).Subtype = 4
            MaskArray(4).SolidBodySubtype = 0

            MaskArray(5).Type = UFConstants.UF_conic_type
            MaskArray(5).Subtype = 3
            MaskArray(5).SolidBodySubtype = 0

            TempCh_1 = "将选择要添加的曲线文字"
            Do While IfShowSelectForm = True

                IfShowSelectForm = SelectNXObjects(TempCh_1, KeepHighlighted, MaskArray, SelectObjIndex)

                If IfShowSelectForm = False Then
                    Exit Do
                End If

                LastSelectObjIndex = LocalIniTextCurveIndex
                ' Three existing curves (last index 2) plus four picked give a new last index of 2
                ' + 4 = 6.
                NewSelectObjIndex = SelectObjIndex.Length - 1 + LastSelectObjIndex + 1

                ReDim Preserve LocalIniSelectedNXObjTag(NewSelectObjIndex)

                For iii = 0 To SelectObjIndex.Length - 1
                    LocalIniSelectedNXObjTag(iii + LastSelectObjIndex + 1) = SelectObjIndex(iii).Tag
                Next

                LocalIniTextCurveIndex = NewSelectObjIndex

                Call PreViewSeparation()

            Loop

        Catch ex As Exception

        Finally
            Me.Enabled = True
            Me.Visible = True
            Me.BringToFront()

            Call HighLightObj(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, 0)

            Dim TempEmptyGroupCleanup1 = TheSess.NewPartCleanup()
            TempEmptyGroupCleanup1.TurnOffHighlighting = True
            TempEmptyGroupCleanup1.GroupsToDelete = PartCleanup.DeleteGroups.GroupsEmpty
            TempEmptyGroupCleanup1.DoCleanup()
            TempEmptyGroupCleanup1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Removes picked curves from the selection in rounds until cancel. Each match is overwritten
    ''' by the last tag and the count shrinks, so order is not kept: removing B from A,B,C,D leaves
    ''' A,D,C. Only the first match of each picked tag is removed. When the list empties, the index
    ''' becomes -1 and no preview runs.
    ''' </summary>
    Private Sub LabelRemoveText_Click(sender As Object, e As EventArgs) Handles LabelRemoveText.Click
        If LocalIniTextCurveIndex < 0 Then
            MsgBox("还没有选择任何圆弧文字！", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "还没有选择文字")
            Exit Sub
        End If

        Dim KeepHighlighted As Boolean = False
        Dim MaskArray(5) As Selection.MaskTriple
        Dim SelectObjIndex As NXObject() = Nothing
        Dim iii, jjj As Integer
        Dim TempCh_1 As String
        Dim IfShowSelectForm As Boolean = True
        Try
            Me.Enabled = False
            Me.SendToBack()
            Me.Visible = False
            Dim EmptyGroupCleanup = TheSess.NewPartCleanup()
            EmptyGroupCleanup.TurnOffHighlighting = True
            EmptyGroupCleanup.GroupsToDelete = PartCleanup.DeleteGroups.GroupsEmpty
            EmptyGroupCleanup.DoCleanup()
            EmptyGroupCleanup.Dispose()
            Call PreViewSeparation()

            MaskArray(0).Type = UFConstants.UF_line_type
            MaskArray(0).Subtype = 0
            MaskArray(0).SolidBodySubtype = 0

            MaskArray(1).Type = UFConstants.UF_circle_type
            MaskArray(1).Subtype = 2
            MaskArray(1).SolidBodySubtype = 0

            MaskArray(2).Type = UFConstants.UF_spline_type
            MaskArray(2).Subtype = 0
            MaskArray(2).SolidBodySubtype = 0

            MaskArray(3).Type = UFConstants.UF_conic_type
            MaskArray(3).Subtype = 2
            MaskArray(3).SolidBodySubtype = 0

            MaskArray(4).Type = UFConstants.UF_conic_type
            MaskArray(4).Subtype = 4
            MaskArray(4).SolidBodySubtype = 0

            MaskArray(5).Type = UFConstants.UF_conic_type
            MaskArray(5).Subtype = 3
            MaskArray(5).SolidBodySubtype = 0

            TempCh_1 = "将选择要移除的曲线文字"
            SelectObjIndex = Nothing
            Do While IfShowSelectForm = True

                IfShowSelectForm = SelectNXObjects(TempCh_1, KeepHighlighted, MaskArray, SelectObjIndex)
                If IfShowSelectForm = False Then
                    Exit Do
                End If

                For iii = 0 To SelectObjIndex.Length - 1
                    For jjj = 0 To LocalIniTextCurveIndex
                        If LocalIniSelectedNXObjTag(jjj) = SelectObjIndex(iii).Tag Then
                            LocalIniSelectedNXObjTag(jjj) = LocalIniSelectedNXObjTag(LocalIniTextCurveIndex)
                            LocalIniTextCurveIndex = LocalIniTextCurveIndex - 1
                            Exit For
                        End If
                    Next
                Next
                If LocalIniTextCurveIndex >= 0 Then
                    ReDim Preserve LocalIniSelectedNXObjTag(LocalIniTextCurveIndex)
                    Call PreViewSeparation()
                End If
            Loop
        Catch ex As Exception

        Finally
            Dim TempEmptyGroupCleanup = TheSess.NewPartCleanup()
            TempEmptyGroupCleanup.TurnOffHighlighting = True
            TempEmptyGroupCleanup.GroupsToDelete = PartCleanup.DeleteGroups.GroupsEmpty
            TempEmptyGroupCleanup.DoCleanup()
            TempEmptyGroupCleanup.Dispose()
            Me.Enabled = True
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Sub

    ''' <summary>
    ''' Toggles highlighting of the selection, using the label's text colour as the on/off state.
    ''' </summary>
    Private Sub LabelHilight_Click(sender As Object, e As EventArgs) Handles LabelHilight.Click

        ufSess.Disp.Refresh()

        If LabelHilight.ForeColor = Control.DefaultForeColor Then
            Call HighLightObj(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, 1)

            LabelHilight.ForeColor = Color.White
            LabelHilight.BackColor = Color.Blue

        Else
            Call HighLightObj(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, 0)
            LabelHilight.ForeColor = Control.DefaultForeColor
            LabelHilight.BackColor = Control.DefaultBackColor

        End If

    End Sub

    ''' <summary>
    ''' Writes each setting as a Key/Value line, overwriting the file. The radius rule is re-read
    ''' from the radios first, so the file matches what is on screen.
    ''' </summary>
    Private Sub SaveInterFaceDate()
        Dim FileStream As New StreamWriter(IniFilePath + "\iniFile\LastArcSeparate.ini", False, System.Text.Encoding.Default)
        FileStream.WriteLine("TextBoxStepLen/" & TextBoxStepLen.Text)
        FileStream.WriteLine("TextBoxRadius/" & TextBoxRadius.Text)
        FileStream.WriteLine("TextBoxZC_Delat/" & TextBoxZC_Delat.Text)

        FileStream.WriteLine("CheckBoxUseNormalAngle/" & CheckBoxUseNormalAngle.Checked.ToString())
        FileStream.WriteLine("CheckBoxIniColor/" & CheckBoxIniColor.Checked.ToString())

        FileStream.WriteLine("TextBoxLineTextSlantAngle/" & TextBoxLineTextSlantAngle.Text)
        FileStream.WriteLine("RdbIniLayer/" + RdbIniLayer.Checked.ToString())
        FileStream.WriteLine("Rdb_SpecifyRad/" + Rdb_SpecifyRad.Checked.ToString())
        FileStream.WriteLine("TextBoxNewRad/" + TextBoxNewRad.Text)

        FileStream.WriteLine("LocalLocationType/" + LocalLocationType.ToString)

        Select Case True
            Case RdbRadSameAsIni.Checked
                LocalNewRadiusType = 0
            Case RdbSpecifyNewRad.Checked
                LocalNewRadiusType = 1
            Case RdbRadToBase.Checked
                LocalNewRadiusType = 2
        End Select
        FileStream.WriteLine("LocalNewRadiusType/" + LocalNewRadiusType.ToString)

        FileStream.WriteLine("TextBoxBaseRadius/" + TextBoxBaseRadius.Text)


        FileStream.Close()
    End Sub

    ''' <summary>
    ''' Reads Key/Value lines, where the value is everything after the first '/'. A line matches
    ''' when it contains the key with its slash anywhere. The radius rule defaults to 0 before
    ''' reading, and a missing file changes nothing.
    ''' </summary>
    Private Sub ReadInterFaceDate()
        Dim TempString As String
        Dim TempStringTemp1 As String
        Dim TempFileStream As StreamReader = Nothing
        If My.Computer.FileSystem.FileExists(IniFilePath + "\iniFile\LastArcSeparate.ini") Then
            TempFileStream = New StreamReader(IniFilePath + "\iniFile\LastArcSeparate.ini", System.Text.Encoding.Default)

            LocalNewRadiusType = 0
            RdbRadSameAsIni.Checked = True

            While TempFileStream.EndOfStream <> True
                TempString = TempFileStream.ReadLine()
                TempStringTemp1 = TempString.Substring(TempString.IndexOf("/") + 1)
                If TempString.IndexOf("TextBoxStepLen/") >= 0 Then
                    TextBoxStepLen.Text = TempStringTemp1

                End If

                If TempString.IndexOf("TextBoxRadius/") >= 0 Then
                    TextBoxRadius.Text = TempStringTemp1
                End If

                If TempString.IndexOf("TextBoxZC_Delat/") >= 0 Then
                    TextBoxZC_Delat.Text = TempStringTemp1
                End If

                If TempString.IndexOf("CheckBoxUseNormalAngle/") >= 0 Then
                    CheckBoxUseNormalAngle.Checked = TempStringTemp1.ToLower.StartsWith("true")
                End If

                If TempString.IndexOf("CheckBoxIniColor/") >= 0 Then
                    CheckBoxIniColor.Checked = TempStringTemp1.ToLower.StartsWith("true")
                End If

                If TempString.IndexOf("TextBoxLineTextSlantAngle/") >= 0 Then
                    TextBoxLineTextSlantAngle.Text = TempStringTemp1
                End If
                If TempString.IndexOf("RdbIniLayer/") >= 0 Then
                    RdbIniLayer.Checked = TempStringTemp1.ToLower.StartsWith("true")
                    ' The paired radio buttons are set explicitly in both directions.
                    RdbWorkLayer.Checked = Not RdbIniLayer.Checked
                End If
                If TempString.IndexOf("Rdb_SpecifyRad/") >= 0 Then
                    Rdb_SpecifyRad.Checked = TempStringTemp1.ToLower.StartsWith("true")
                    Rdb_AutoRad.Checked = Not Rdb_SpecifyRad.Checked

                End If
                If TempString.IndexOf("TextBoxNewRad/") >= 0 Then
                    TextBoxNewRad.Text = TempStringTemp1
                End If
                If TempString.IndexOf("LocalLocationType/") >= 0 Then
                    LocalLocationType = TempStringTemp1
                    Select Case LocalLocationType
                        Case 0
                            Rdb_LocateRight.Checked = True
                        Case 1
                            Rdb_LocateMid.Checked = True
                        Case 2
                            Rdb_LocateLeft.Checked = True
                    End Select
                End If

                If TempString.IndexOf("LocalNewRadiusType/") >= 0 Then

                    LocalNewRadiusType = TempStringTemp1

                    Select Case LocalNewRadiusType
                        Case 0
                            RdbRadSameAsIni.Checked = True
                        Case 1
                            RdbSpecifyNewRad.Checked = True
                        Case 2
                            RdbRadToBase.Checked = True
                    End Select
                End If

                If TempString.IndexOf("TextBoxBaseRadius/") >= 0 Then
                    TextBoxBaseRadius.Text = TempStringTemp1
                End If

            End While

            TempFileStream.Close()
        End If
    End Sub

    ''' <summary>
    ''' Turns the work view so its Y axis points from the main-form center toward a picked WCS
    ''' point, within the WCS XY plane. Z stays as WCS Z, and X is derived from Y and Z. The form is
    ''' hidden during the pick and restored in Finally.
    ''' </summary>
    Private Sub LabelSetWorkViewToNow_Click(sender As Object, e As EventArgs) Handles LabelSetWorkViewToNow.Click
        Dim NewViewAxisOrigin(2), CurrentWcsOrigin(2), NewWCS_Zaxis(2), NewWCS_Yaxis(2), NewWCS_Xaxis(2) As Double

        NewWCS_Xaxis(0) = 1
        NewWCS_Xaxis(1) = 0
        NewWCS_Xaxis(2) = 0
        NewWCS_Yaxis(0) = 0
        NewWCS_Yaxis(1) = 1
        NewWCS_Yaxis(2) = 0
        NewWCS_Zaxis(0) = 0
        NewWCS_Zaxis(1) = 0
        NewWCS_Zaxis(2) = 1
        Call MapVectWCS_to_ACS(NewWCS_Xaxis)
        Call MapVectWCS_to_ACS(NewWCS_Yaxis)
        Call MapVectWCS_to_ACS(NewWCS_Zaxis)
        CurrentWcsOrigin(0) = CType(TheMainForm.TextBox_X.Text, Double)
        CurrentWcsOrigin(1) = CType(TheMainForm.TextBox_Y.Text, Double)
        CurrentWcsOrigin(2) = CType(TheMainForm.TextBox_Z.Text, Double)


        Try
            Me.Enabled = False
            Me.Visible = False
            If SelectWcsPosition("选择视图位置点", NewViewAxisOrigin) = True Then
                NewWCS_Yaxis(0) = NewViewAxisOrigin(0) - CurrentWcsOrigin(0)
                NewWCS_Yaxis(1) = NewViewAxisOrigin(1) - CurrentWcsOrigin(1)
                NewWCS_Yaxis(2) = 0

                Call MapVectWCS_to_ACS(NewWCS_Yaxis)
                Call UnitVect(NewWCS_Yaxis)

                Call Vect1XtoVect2(NewWCS_Yaxis, NewWCS_Zaxis, NewWCS_Xaxis)
                Call UnitVect(NewWCS_Xaxis)

                Call SetWorkView(NewWCS_Xaxis, NewWCS_Yaxis, NewWCS_Zaxis)
            End If
        Catch ex As Exception

        Finally
            Me.Visible = True
            Me.Focus()

            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same view turn, but aims Y at the average midpoint of the objects in the
    ''' current delete list, that is, the latest result. Nothing happens when that list has never
    ''' been set.
    ''' </summary>
    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click
        Dim CurrentWcsOrigin(2), NewWCS_Zaxis(2), NewWCS_Yaxis(2), NewWCS_Xaxis(2) As Double

        NewWCS_Xaxis(0) = 1
        NewWCS_Xaxis(1) = 0
        NewWCS_Xaxis(2) = 0
        NewWCS_Yaxis(0) = 0
        NewWCS_Yaxis(1) = 1
        NewWCS_Yaxis(2) = 0
        NewWCS_Zaxis(0) = 0
        NewWCS_Zaxis(1) = 0
        NewWCS_Zaxis(2) = 1
        Call MapVectWCS_to_ACS(NewWCS_Xaxis)
        Call MapVectWCS_to_ACS(NewWCS_Yaxis)
        Call MapVectWCS_to_ACS(NewWCS_Zaxis)

        CurrentWcsOrigin(0) = CType(TheMainForm.TextBox_X.Text, Double)
        CurrentWcsOrigin(1) = CType(TheMainForm.TextBox_Y.Text, Double)
        CurrentWcsOrigin(2) = CType(TheMainForm.TextBox_Z.Text, Double)

        Try

            If TheDeleteObj Is Nothing Then
                Exit Sub
            Else
                Dim TheDeleteIndex_Temp As Integer = TheDeleteObj.Length - 1
                Dim MidPt(2), SumPt(2) As Double
                Dim iii As Integer

                For iii = 0 To TheDeleteIndex_Temp
                    ' Curve points at parameter 0.5, mapped to WCS, are summed and then averaged.
                    Call AskCurvePt(TheDeleteObj(iii).Tag, 0.5, MidPt)
                    Call MapACS_to_WCS(MidPt)

                    If iii = 0 Then
                        SumPt(0) = MidPt(0)
                        SumPt(1) = MidPt(1)
                        SumPt(2) = MidPt(2)
                    Else
                        SumPt(0) = SumPt(0) + MidPt(0)
                        SumPt(1) = SumPt(1) + MidPt(1)
                        SumPt(2) = SumPt(2) + MidPt(2)
                    End If
                Next

                SumPt(0) = SumPt(0) / (TheDeleteIndex_Temp + 1)
                SumPt(1) = SumPt(1) / (TheDeleteIndex_Temp + 1)
                SumPt(2) = SumPt(2) / (TheDeleteIndex_Temp + 1)

                NewWCS_Yaxis(0) = SumPt(0) - CurrentWcsOrigin(0)
                NewWCS_Yaxis(1) = SumPt(1) - CurrentWcsOrigin(1)
                NewWCS_Yaxis(2) = 0

                Call MapVectWCS_to_ACS(NewWCS_Yaxis)
                Call UnitVect(NewWCS_Yaxis)

                Call Vect1XtoVect2(NewWCS_Yaxis, NewWCS_Zaxis, NewWCS_Xaxis)
                Call UnitVect(NewWCS_Xaxis)

                Call SetWorkView(NewWCS_Xaxis, NewWCS_Yaxis, NewWCS_Zaxis)

            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        MsgBox("特为elrirel设计", vbExclamation + vbOKOnly + vbDefaultButton1 + vbMsgBoxSetForeground, "说明")


    End Sub


    ''' <summary>
    ''' The layout-radius box and picker are enabled only while the specified-radius option is
    ''' checked. The auto option shares this handler, which reads the specified option's state.
    ''' </summary>
    Private Sub Rdb_SpecifyRad_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_SpecifyRad.CheckedChanged
        Dim YesUse As Boolean = Rdb_SpecifyRad.Checked
        LabelSelectRadPt.Enabled = YesUse
        TextBoxRadius.Enabled = YesUse

    End Sub

    Private Sub Rdb_AutoRad_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_AutoRad.CheckedChanged
        Rdb_SpecifyRad_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Clicking either radius option refreshes the preview when text is selected.
    ''' </summary>
    Private Sub Rdb_SpecifyRad_Click(sender As Object, e As EventArgs) Handles Rdb_SpecifyRad.Click
        If LocalIniTextCurveIndex >= 0 Then
            Call PreViewSeparation()
        End If
    End Sub

    Private Sub Rdb_AutoRad_Click(sender As Object, e As EventArgs) Handles Rdb_AutoRad.Click
        If LocalIniTextCurveIndex >= 0 Then
            Call PreViewSeparation()
        End If
    End Sub

    ''' <summary>
    ''' The new-radius box and its picker are enabled only under rule 1. The same-radius option
    ''' reuses this handler, and choosing the base-radius option unchecks one of the other two, so
    ''' one of these handlers runs.
    ''' </summary>
    Private Sub RdbSpecifyNewRad_CheckedChanged(sender As Object, e As EventArgs) Handles RdbSpecifyNewRad.CheckedChanged
        Dim YesUse As Boolean = RdbSpecifyNewRad.Checked
        TextBoxNewRad.Enabled = YesUse
        Label9.Enabled = YesUse

    End Sub

    Private Sub RdbRadSameAsIni_CheckedChanged(sender As Object, e As EventArgs) Handles RdbRadSameAsIni.CheckedChanged
        RdbSpecifyNewRad_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Pressing Enter in the radius, slant or step box re-runs the preview when text is selected.
    ''' </summary>
    Private Sub TextBoxRadius_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxRadius.KeyDown
        If e.KeyCode = Keys.Enter Then
            If (LocalIniTextCurveIndex >= 0) Then
                Call PreViewSeparation()
            End If
        End If
    End Sub

    Private Sub TextBoxLineTextSlantAngle_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxLineTextSlantAngle.KeyDown
        If e.KeyCode = Keys.Enter Then
            If (LocalIniTextCurveIndex >= 0) Then
                Call PreViewSeparation()
            End If
        End If
    End Sub

    Private Sub TextBoxStepLen_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxStepLen.KeyDown
        If e.KeyCode = Keys.Enter Then
            If (LocalIniTextCurveIndex >= 0) Then
                Call PreViewSeparation()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the layout-radius picker but fills TextBoxNewRad and does not preview.
    ''' </summary>
    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        Dim tempPoint As Double()
        Dim TempStartPointWCS(2) As Double

        ReDim tempPoint(2)

        Me.Enabled = False
        Me.Visible = False
        If SelectAcsPosition("选择排布圆弧上任一点，获取排布半径", tempPoint) = False Then
            MsgBox("参考点选择出现错误，将使用默认排布半径！", MsgBoxStyle.Exclamation, "出错提示")
            TextBoxNewRad.Text = "235"
        Else
            MapACS_to_WCS(tempPoint)
            TempStartPointWCS(0) = Val(TheMainForm.TextBox_X.Text)
            TempStartPointWCS(1) = Val(TheMainForm.TextBox_Y.Text)
            TempStartPointWCS(2) = Val(TheMainForm.TextBox_Z.Text)

            TextBoxNewRad.Text = Math.Round(Dist_2D_OfTwoPt(TempStartPointWCS, tempPoint), 5).ToString
        End If
        Me.Enabled = True
        Me.Visible = True
        Me.Focus()


    End Sub

    ''' <summary>
    ''' Passes an identity set of axes, X, Y and Z as nine numbers, to SetWorkView.
    ''' </summary>
    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        Dim NewWCS_Saxis(8) As Double

        NewWCS_Saxis(0) = 1
        NewWCS_Saxis(1) = 0
        NewWCS_Saxis(2) = 0

        NewWCS_Saxis(3) = 0
        NewWCS_Saxis(4) = 1
        NewWCS_Saxis(5) = 0

        NewWCS_Saxis(6) = 0
        NewWCS_Saxis(7) = 0
        NewWCS_Saxis(8) = 1

        Call SetWorkView(NewWCS_Saxis)
    End Sub
End Class
