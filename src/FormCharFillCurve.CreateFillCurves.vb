Option Compare Text
Option Strict Off
Imports NXOpen
Imports System.Math
Imports NXOpen.UF
Imports NXOpen.Utilities
Partial Public Class FormCharFillCurve
    Inherits System.Windows.Forms.Form

    Public Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Dim MaxOutObjIndex As Integer = 25000
        Dim OutObj As NXObject() = New NXOpen.NXObject(MaxOutObjIndex) {}
        Dim OutObjIndex As Integer = 0
        Dim linTol As Double
        Dim angTol As Double
        Dim normals As Face() = Nothing
        Dim LocalExistCurveTag() As Tag = Nothing
        Dim LocalDelatNumber As Integer = -1
        Dim ResultCurveIndex As Integer
        Dim i As Integer
        ' Val reads only the leading number of the text and returns 0 for empty or non-numeric
        ' text, so a blank box gives zero extension, layer 0 or zero width rather than an error.
        Dim CurveExtendValue As Double = Val(TextBox_CurveExtendValue.Text)
        Dim ToLayerValue As Integer = Val(TextBoxLayerForExistCurve.Text)
        Dim ToLayerStatus As Boolean = CheckBoxBakToLayer.Checked
        Dim WidthDelat As Double = Val(TextBoxAreaWidthDelat.Text)
        TheUserIniFillCurveColor = CheckBoxUserCurveIniColor.Checked
        TheUserIniFillCurveFixed = CheckBoxFixedUserCurve.Checked
        Dim LocalCurveMoreProp As NXOpen.UF.UFObj.DispProps


        ' Clamps the backup layer to 1..256 and writes the clamped value back to the text box so
        ' the user sees what is used; for example 0 becomes 1 and 300 becomes 256, and if the
        ' check throws, layer 254 is used instead.
        Try
            If ToLayerValue < 1 Then
                ToLayerValue = 1
                TextBoxLayerForExistCurve.Text = "1"
            End If
            If ToLayerValue > 256 Then
                ToLayerValue = 256
                TextBoxLayerForExistCurve.Text = "256"
            End If
        Catch ex As Exception
            ToLayerValue = 254
            TextBoxLayerForExistCurve.Text = "254"
        End Try

        Try


            ' An Exit Sub here still runs the Finally block below, but at this point OutObj holds
            ' no created objects. The message says that no user-defined curve has been chosen yet.
            If RdbUserDefine.Checked AndAlso LocalUserDefineObj Is Nothing Then
                MsgBox("还没有选自定义曲线！", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "警告")
                Exit Sub
            End If

            ' LocalParentGroupIndex of -1 marks the parent-group list as empty, matching the
            ' last-index convention (-1 = none) used by the selection counters in this class.
            LocalParentGroupTag = Nothing
            LocalParentGroupTag = Nothing : LocalParentGroupIndex = -1

            Dim ISHasCurveBoundary As Boolean = False
            ' When a text centre line exists, GetTextCurveBoundary fills TheTextFillBoundary. The
            ' group that owns each of those curves is recorded so the new fill group's name can
            ' later be appended to those parent groups.
            If TheTextFillCenterLineIndex >= 0 Then
                GetTextCurveBoundary(ISHasCurveBoundary)
                If TheTextFillBoundaryIndex >= 0 Then
                    Dim PGroupTag As Tag = 0
                    LocalParentGroupTag = Nothing
                    LocalParentGroupTag = Nothing : PGroupTag = 0 : LocalParentGroupIndex = -1
                    For i = 0 To TheTextFillBoundaryIndex
                        PGroupTag = 0
                        gate.ufSess.Group.AskGroupOfTag(TheTextFillBoundary(i).Tag, PGroupTag)
                        If PGroupTag <> 0 Then
                            Call AppendToParentGroupTag(PGroupTag, LocalParentGroupTag, LocalParentGroupIndex)
                        End If
                    Next
                End If
            End If
            ' Both counters hold a last index, so -1 in both means no outline and no text boundary
            ' was selected.
            If TheFillBoundaryIndex = -1 And TheTextFillBoundaryIndex = -1 Then
                MsgBox("还没有选择轮廓曲线！", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "警告")
                Exit Sub
            End If

            ' Arc-text layout combined with radial lines is refused; the message points the user
            ' to the whole-circle arc layout instead.
            If RdbArcText.Checked AndAlso RdbRadLine.Checked Then
                MsgBox("径向线请使用整体圆弧排布功能！", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "警告")
                Exit Sub
            End If

            ResultCurveIndex = -1

            ' The size is the sum of both last indexes plus one, which is the total count minus
            ' one. For example, 3 outline curves (last index 2) and 4 text curves (last index 3)
            ' give ReDim(6), so seven slots are filled, outline curves first. ResultCurveIndex
            ' ends at 6.
            ReDim TheFinallyFillBoundaryCurveTag(TheFillBoundaryIndex + TheTextFillBoundaryIndex + 1)
            For i = 0 To TheFillBoundaryIndex
                ResultCurveIndex = ResultCurveIndex + 1
                TheFinallyFillBoundaryCurveTag(ResultCurveIndex) = TheSelectFillBoundaryObj(i).Tag
            Next
            For i = 0 To TheTextFillBoundaryIndex
                ResultCurveIndex = ResultCurveIndex + 1
                TheFinallyFillBoundaryCurveTag(ResultCurveIndex) = TheTextFillBoundary(i).Tag
            Next
            TheFinallyFillBoundaryCurveIndex = ResultCurveIndex
            Dim CurveTempMoreProp As NXOpen.UF.UFObj.DispProps
            ' The layer of the first combined boundary curve is read from its display properties
            ' and kept in FillCurveLayer.
            gate.ufSess.Obj.AskDisplayProperties(TheFinallyFillBoundaryCurveTag(0), CurveTempMoreProp)
            FillCurveLayer = CurveTempMoreProp.layer


            GetControlValue()

            '获取填充线的Angle值
            If CharFillLineType <> 4 Then
                GetFinalFillAngle()
            Else
                If LocalExistFillCurveIndex < 0 Then
                    MsgBox("还没有选择已存在的填充曲线，建议将原始曲线备份到图层，以便再次更新。", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "警告")
                    Exit Sub
                End If
            End If
            ' For a whole-circle fill with a user-defined pattern, Label4_Click recomputes the
            ' start-to-end angle box. It must run before that box is read two lines below.
            If RdbWholeCircleFill.Checked And RdbUserDefine.Checked Then
                Call Label4_Click(sender, e)
            End If
            ' The three angle boxes are entered in degrees and multiplied by PiDivBy180 before
            ' being passed to the whole-circle routine.
            Dim LocalFillAngleStart As Double = Val(TextBoxStartAngle.Text) * PiDivBy180
            Dim LocalFillAngleEnd As Double = Val(TextBoxEndAngle.Text) * PiDivBy180
            Dim LocalFillStartEndAngle As Double = Val(TextBoxStart_EndAngle.Text) * PiDivBy180
            ' The form's own tolerances replace the session's modelling distance and angle
            ' tolerances only when UseCustomTolearnce is set.
            If UseCustomTolearnce Then
                linTol = TheLineTolearnce
                angTol = TheAngleTolearnce
            Else
                gate.ufSess.Modl.AskDistanceTolerance(linTol)
                gate.ufSess.Modl.AskAngleTolerance(angTol)
            End If

            Dim LocalTempObjPt() As Double
            Dim LocalTempObj() As NXOpen.NXObject = Nothing

            ' Takes the point at parameter 0.5 on the first boundary curve and maps it from
            ' absolute to work coordinates. Its Z value (index 2) is passed to the sheet builder.
            LocalTempObjPt = New Double(2) {}
            Call AskCurvePt(TheFinallyFillBoundaryCurveTag(0), 0.5, LocalTempObjPt)
            Call MapACS_to_WCS(LocalTempObjPt)


            Try
                ' Builds the temporary extruded sheet over the combined boundary. normals and
                ' LocalTempObj go in empty; afterwards normals is handed to CreateFillProjectCurve
                ' and LocalTempObj is copied into OutObj for deletion. On False, the message says
                ' the curves must be closed, form a single chain, and have no overlaps, crossings
                ' or gaps.
                If CreateFillCurveSheetByExtrusionOnlyForAuto(TheFinallyFillBoundaryCurveTag, ResultCurveIndex, linTol, angTol, False, normals, LocalTempObj, CurveExtendValue, CurveExtendValue, LocalTempObjPt(2), False, False, 180, 0, 0) = False Then
                    MsgBox("出现错误！所选的曲线必须封闭、成单链，不能出现多条曲线重合、相互交叉、间隙等情况", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "警告")
                    Exit Sub
                End If


                '创建填充曲线
                If CharFillLineType = 4 Then
                    If LocalExistFillCurveIndex = -1 Then
                        MsgBox("还没有选择填充曲线！", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "警告")
                        Exit Sub
                    End If

                    ' Without backup, the reused originals are deleted at the end of the command.
                    ' The prompt offers to move them to the chosen layer instead, and a Yes also
                    ' ticks the checkbox.
                    If ToLayerStatus = False Then
                        If MsgBox("建议将原始曲线备份到指定的图层，否则再次更新时，将出现错误！是否备份到指定的" & TextBoxLayerForExistCurve.Text & "号图层？", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "请确认") = MsgBoxResult.Yes Then
                            ToLayerStatus = True
                            CheckBoxBakToLayer.Checked = True
                        End If
                    End If

                    ' Copies the tags of the selected existing curves and optionally moves each
                    ' one to the backup layer. When colour preservation is on, the display
                    ' properties of the first curve only are read into LocalCurveMoreProp, whose
                    ' colour later becomes LocalMainCurveColor.
                    ReDim LocalExistCurveTag(LocalExistFillCurveIndex)
                    For i = 0 To LocalExistFillCurveIndex
                        LocalExistCurveTag(i) = LocalExistFillCurveObj(i).Tag
                        If ToLayerStatus = True Then
                            gate.ufSess.Obj.SetLayer(LocalExistCurveTag(i), ToLayerValue)
                        End If
                        If TheUserIniFillCurveColor = True And i = 0 Then
                            gate.ufSess.Obj.AskDisplayProperties(LocalExistCurveTag(i), LocalCurveMoreProp)
                        End If
                    Next
                ElseIf RdbWholeCircleFill.Checked = True Then
                    ' Whole-circle layout: the pattern is distributed over the start, end and span
                    ' angles around LocalFillRotateCenPt. The generated curve tags come back
                    ' through LocalExistCurveTag.
                    CreatWholeFillCurve(TheFinallyFillBoundaryCurveTag, ResultCurveIndex, LocalUserDefineObj, LocalUserDefineIndex, _
                        CharFillLineType, TheFillLineAngle, _
                        CharFillLine_UnitDist, CharFillLineStartDistDelat, CharFillLineStartAngleDelat, _
                        LocalExistCurveTag, LocalDelatNumber, _
                        LocalFillRotateCenPt, _
                        LocalFillAngleStart, LocalFillAngleEnd, LocalFillStartEndAngle, _
                        CharFillLine_UnitAngle, CheckBoxFixedUserCurve.Checked)
                Else
                    ' Otherwise the curves are generated for the character box given by
                    ' CharHeight, CharWidth and CharCenter, with the extra area width WidthDelat.
                    CreatCharFillCurve(CharFillLineType, _
                        CharHeight, CharWidth, CharCenter, _
                        TheFillLineAngle, _
                        CharFillLine_UnitDist, CharFillLineStartDistDelat, CharFillLineStartAngleDelat, _
                        WidthDelat, _
                        LocalExistCurveTag, LocalDelatNumber, _
                        LocalFillRotateCenPt, _
                        DrawToArc, TheDistLocation, _
                        LocalUserDefineObj, LocalUserDefineIndex, CharFillLine_UnitAngle, CheckBoxFixedUserCurve.Checked)
                End If

            Catch ex As Exception
                ' A failure while building the sheet or the curves is only reported here.
                ' Execution then continues into the projection block, where a missing
                ' LocalExistCurveTag or normals makes that block fail too.
                MsgBox(ex.ToString)
            End Try

            Try
                ' FillCurveBack first deletes any projected curves still held from a previous run,
                ' so repeated OK clicks do not pile up results.
                FillCurveBack()
                Dim ThisOutProjCurveColor As Integer()
                ThisOutProjCurveColor = Nothing
                Dim LocalMainCurveColor As Integer = LocalCurveMoreProp.color
                ThisOutProjCurveNum = -1
                ' Colour-preserving reuse groups the curves by colour, projects each group
                ' separately and appends the results, filling a parallel colour array. For
                ' example, groups that project to 3 and 2 curves give ThisOutProjCurveNum = 2 and
                ' LastFilledIndex = 2 after the first pass. The second pass gives 1 + 2 + 1 = 4
                ' and fills slots 3..4.
                If CharFillLineType = 4 And TheUserIniFillCurveColor = True Then
                    Dim Local_OutObjByColorStruct() As Module_CreatCurve.NXObjectClassifyByColorStruct = Nothing
                    Dim LocalOutObj() As NXOpen.Tag = Nothing
                    Dim ThisOutProjCurve0() As NXOpen.NXObject = Nothing
                    Dim ColorNum As Integer
                    Dim m As Integer
                    Dim k As Integer
                    Dim CurveNum As Integer
                    ' The classifier is given the last index, not the count. ColorNum is likewise
                    ' used as the last group index in the loop below.
                    Call Module_CreatCurve.ClassifyObjectByColor(LocalExistCurveTag, LocalExistCurveTag.Length - 1, Local_OutObjByColorStruct, ColorNum)
                    Dim LastFilledIndex As Integer
                    LastFilledIndex = -1
                    For m = 0 To ColorNum
                        ReDim LocalOutObj(Local_OutObjByColorStruct(m).Index)
                        For k = 0 To Local_OutObjByColorStruct(m).Index
                            LocalOutObj(k) = Local_OutObjByColorStruct(m).ObjectTag(k)
                        Next
                        Call CreateFillProjectCurve(LocalOutObj, normals, ThisOutProjCurve0)
                        CurveNum = ThisOutProjCurve0.Length - 1
                        ThisOutProjCurveNum = CurveNum + LastFilledIndex + 1
                        ReDim Preserve ThisOutProjCurve(ThisOutProjCurveNum)
                        ReDim Preserve ThisOutProjCurveColor(ThisOutProjCurveNum)
                        For k = 0 To CurveNum
                            ThisOutProjCurve(LastFilledIndex + 1 + k) = ThisOutProjCurve0(k)
                            ThisOutProjCurveColor(LastFilledIndex + 1 + k) = Local_OutObjByColorStruct(m).Color
                        Next
                        LastFilledIndex = ThisOutProjCurveNum
                    Next
                Else
                    ' Without colour preservation, all curves are projected in one call. Every
                    ' slot of the colour array gets LocalMainCurveColor, but the colouring loop
                    ' below uses TheFillColor in this case.
                    CreateFillProjectCurve(LocalExistCurveTag, normals, ThisOutProjCurve)
                    ThisOutProjCurveNum = ThisOutProjCurve.Length - 1
                    ReDim ThisOutProjCurveColor(ThisOutProjCurveNum)
                    For i = 0 To ThisOutProjCurveNum
                        ThisOutProjCurveColor(i) = LocalMainCurveColor
                    Next

                End If
                gate.ufSess.Part.Cleanup(0)

                Dim FillCurvetmp As NXOpen.Tag = 0
                Dim FillCurve_Tags(ThisOutProjCurveNum) As NXOpen.Tag
                Dim curveHandleAttr As NXOpen.NXObject.AttributeInformation
                Dim LocalStr As String = ""

                ' The handle of the first projected curve, with the display part name replaced by
                ' the fixed name "XqaXqbXqcTemp.prt", becomes the value of the
                ' TheFillCurveHandleAttribName attribute set on every projected curve. As a
                ' result, each curve stores a reference to curve 0 that does not contain the
                ' current part name.
                gate.ufSess.Tag.AskHandleFromTag(ThisOutProjCurve(0).Tag, LocalStr)
                LocalStr = LocalStr.Replace(gate.TheDisplayPartName, "XqaXqbXqcTemp.prt")
                curveHandleAttr = New NXOpen.NXObject.AttributeInformation
                Dim FillCurveHandle As String = ""
                curveHandleAttr.Array = False
                curveHandleAttr.Type = NXOpen.NXObject.AttributeType.String
                curveHandleAttr.Title = TheFillCurveHandleAttribName
                curveHandleAttr.StringValue = LocalStr

                ' When no base name has been set, a time string from gate.SetNowTimeString becomes
                ' the base of the group name.
                If TheFillCurveBaseName = "" Then
                    TheFillCurveBaseName = gate.SetNowTimeString()
                End If
                Dim LocalCurveAttr(ThisOutProjCurveNum) As String
                For i = 0 To ThisOutProjCurveNum
                    ThisOutProjCurve(i).SetUserAttribute(curveHandleAttr, NXOpen.Update.Option.Later)
                    FillCurve_Tags(i) = ThisOutProjCurve(i).Tag
                    ' Each curve gets its saved per-colour value in colour-preserving reuse,
                    ' otherwise TheFillColor. Type 3 then overrides this with the colour of the
                    ' first user-defined curve when colour preservation is on; those properties
                    ' are read once, at i = 0.
                    If CharFillLineType = 4 And TheUserIniFillCurveColor = True Then
                        gate.ufSess.Obj.SetColor(FillCurve_Tags(i), ThisOutProjCurveColor(i))
                    Else
                        gate.ufSess.Obj.SetColor(FillCurve_Tags(i), TheFillColor)
                    End If
                    If CharFillLineType = 3 Then
                        If i = 0 Then
                            gate.ufSess.Obj.AskDisplayProperties(LocalUserDefineObj(0).Tag, LocalCurveMoreProp)
                        End If
                        If TheUserIniFillCurveColor = True Then
                            gate.ufSess.Obj.SetColor(FillCurve_Tags(i), LocalCurveMoreProp.color)
                        End If
                    End If

                    ' Every curve is named FillCurve and given a fixed marker attribute. Its own
                    ' handle, with the part name replaced, is also written onto curve 0 under
                    ' "TheManuFillCurveTitle_<i>", so curve 0 carries the whole list; three curves
                    ' give titles _0, _1 and _2.
                    ThisOutProjCurve(i).SetName("FillCurve")
                    TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                    TheAttribInfo.StringValue = "TheManuFillCurveTitle"
                    ThisOutProjCurve(i).SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)


                    TheAttribInfo.Title = "TheManuFillCurveTitle_" & i.ToString
                    gate.ufSess.Tag.AskHandleFromTag(FillCurve_Tags(i), TheAttribInfo.StringValue)
                    TheAttribInfo.StringValue = TheAttribInfo.StringValue.Replace(gate.TheDisplayPartName, "XqaXqbXqcTemp.prt")
                    ThisOutProjCurve(0).SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                    LocalCurveAttr(i) = TheAttribInfo.StringValue
                Next

                ' AllIndex stores the last index, not the count: three curves store "2".
                TheAttribInfo.Title = "TheManuFillCurveTitle_AllIndex"
                TheAttribInfo.StringValue = ThisOutProjCurveNum.ToString()
                ThisOutProjCurve(0).SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)


                Try

                    ' The group is created with a count of ThisOutProjCurveNum + 1. The group
                    ' receives its name, the same per-curve handle list and AllIndex, plus two
                    ' marker attributes. Any failure here is swallowed, so the projected curves
                    ' stay in place even without a group.
                    gate.ufSess.Group.CreateGroup(FillCurve_Tags, ThisOutProjCurveNum + 1, FillCurvetmp)
                    Dim FillCurveGroup As Group = NXObjectManager.Get(FillCurvetmp)
                    FillCurveGroup.SetName(TheFillCurveBaseName & "_Group")

                    TheAttribInfo.Title = "TheFillCurveGroup_ID"
                    TheAttribInfo.StringValue = "This is FillCurveGroup"

                    FillCurveGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                    gate.ufSess.Tag.AskHandleFromTag(FillCurvetmp, FillCurveHandle)
                    FillCurveHandle = FillCurveHandle.Replace(gate.TheDisplayPartName, "XqaXqbXqcTemp.prt")
                    For i = 0 To ThisOutProjCurveNum
                        TheAttribInfo.Title = "TheManuFillCurveTitle_" & i.ToString
                        TheAttribInfo.StringValue = LocalCurveAttr(i)
                        FillCurveGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                    Next

                    TheAttribInfo.Title = "TheManuFillCurveTitle_AllIndex"
                    TheAttribInfo.StringValue = ThisOutProjCurveNum.ToString()
                    FillCurveGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                    TheAttribInfo.Title = "ArcTextGroupByDevUser2000XqbXqc"
                    TheAttribInfo.StringValue = "This is group of ArcText"

                    FillCurveGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                    ' SetCurveAttribute_FillCurve is applied to the first projected curve only.
                    SetCurveAttribute_FillCurve(FillCurve_Tags(0))

                Catch ex As Exception
                End Try

                Try
                    ' Appends the new group's name under "TheFillCurveGroupName" to every parent
                    ' group found for the text boundary curves. Errors here are ignored.
                    For i = 0 To LocalParentGroupIndex
                        Module_CreatCurve.AppendStackDroupNameToTargetGroup(NXObjectManager.Get(LocalParentGroupTag(i)), "TheFillCurveGroupName", TheFillCurveBaseName & "_Group")
                    Next


                Catch ex As Exception
                End Try


            Catch ex As Exception
                ' Resetting the counter to -1 stops the next FillCurveBack call from trying to
                ' delete curves after a failed run.
                ThisOutProjCurveNum = -1
                MsgBox("填充曲线创建失败！注意以下报警信息：" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.OkOnly)
            End Try


            Dim LocalNumMain As Integer
            ' Appends the temporary sheet objects to OutObj and grows the array only past 25000.
            ' For example, with OutObjIndex = 0 and five objects, LocalNumMain = 4, slots 0..4 are
            ' filled and OutObjIndex becomes 5. If the sheet step threw, LocalTempObj is Nothing,
            ' Length throws, and the outer Catch below handles it.
            LocalNumMain = LocalTempObj.Length - 1
            If OutObjIndex + LocalNumMain > MaxOutObjIndex Then
                ReDim Preserve OutObj(OutObjIndex + LocalNumMain)
            End If
            For i = 0 To LocalNumMain
                OutObj(OutObjIndex + i) = LocalTempObj(i)
            Next

            OutObjIndex = OutObjIndex + LocalNumMain + 1

            ' The raw fill curves are kept only when reused type-4 curves were moved to the backup
            ' layer; in every other case they are deleted. Each delete is wrapped on its own so
            ' one bad tag does not stop the rest, and the update runs under an invisible undo
            ' mark.
            If CharFillLineType = 4 And ToLayerStatus = True Then
            Else
                Try
                    Dim markId2 As Session.UndoMarkId = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
                    For i = 0 To LocalExistCurveTag.Length - 1
                        Try
                            TheSess.UpdateManager.AddToDeleteList(NXObjectManager.Get(LocalExistCurveTag(i)))
                        Catch ex As Exception
                        End Try

                    Next
                    Try
                        TheSess.UpdateManager.DoUpdate(markId2)
                    Catch ex As Exception
                    End Try

                Catch ex As Exception
                End Try
            End If


            ' Shrinks OutObj from its initial 25001 slots to indexes 0..OutObjIndex before the
            ' Finally block passes it to the delete list.
            ReDim Preserve OutObj(OutObjIndex)

        Catch ex As Exception
            ' Any unhandled failure clears both boundary selections and the combined tag list, so
            ' the user must reselect before the next run.
            TheFillBoundaryIndex = -1
            TheTextFillBoundaryIndex = -1
            TheFinallyFillBoundaryCurveIndex = -1
            TheFinallyFillBoundaryCurveTag = Nothing
            MsgBox(ex.ToString)
        Finally

            ' Always deletes the temporary objects gathered in OutObj under an invisible undo
            ' mark. If adding them or updating throws, a fresh mark is set and the update is run
            ' again.
            Try
                TheSess.UpdateManager.ClearErrorList()
                TheSess.UpdateManager.InterpartDelay = True
                Dim markId5 As Session.UndoMarkId = TheSess.SetUndoMark( _
                    Session.MarkVisibility.Invisible, "删除")
                TheSess.UpdateManager.AddObjectsToDeleteList(OutObj)
                TheSess.UpdateManager.DoUpdate(markId5)
            Catch ex As Exception
                Dim markId5 As Session.UndoMarkId = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
                TheSess.UpdateManager.DoUpdate(markId5)

            End Try

            ' The part cleanup turns off highlighting and deletes groups that have become empty.
            Dim partCleanup1 As PartCleanup
            partCleanup1 = TheSess.NewPartCleanup
            partCleanup1.TurnOffHighlighting = True
            partCleanup1.GroupsToDelete = PartCleanup.DeleteGroups.EmptySet
            partCleanup1.DoCleanup()
            partCleanup1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Derives the whole-circle span for the start-to-end angle box. It takes the boundary's angle
    ''' range about LocalFillRotateCenPt, adds the user pattern's range when one is selected, adds
    ''' the width margin FillCurveWidthDelat, converts with RadianToDegree, rounds to 5 decimals and
    ''' caps the result at 360.
    ''' </summary>
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        Dim UserObjMaxAngle As Double
        Dim UserObjMinAngle As Double
        Dim UserObjMaxCurveWidthAngle As Double
        Dim UserObjMaxCurveWidth As Double
        Dim UserObjMinCurveWidth As Double
        Dim UserObjMinAngle2 As Double = 0.0R
        Dim UserObjMaxAngle2 As Double = 0.0R
        Dim UserObj2() As NXOpen.Tag = Nothing
        Dim i As Integer
        Dim FillCurveWidthDelat As Double = 0.0R
        Dim WholeCircleDelatAngle As Double = 1
        If TheFinallyFillBoundaryCurveIndex >= 0 Then
            Module_CreatCurve.GetCurvesMaxMinFillAngle(TheFinallyFillBoundaryCurveTag, TheFinallyFillBoundaryCurveIndex, LocalFillRotateCenPt, UserObjMaxAngle, UserObjMaxCurveWidthAngle, UserObjMinAngle, _
            UserObjMaxCurveWidth, UserObjMinCurveWidth)

            ' The margin is the width box divided by the mean curve width. For example, width 2
            ' with maximum 12 and minimum 8 gives 2 / 10 = 0.2. Line and radial-line types add 1.5
            ' × (12 − 8) / 10 = 0.6, giving 0.8.
            FillCurveWidthDelat = Val(TextBoxAreaWidthDelat.Text) / (0.5 * (UserObjMaxCurveWidth + UserObjMinCurveWidth))
            If RdBLine.Checked Or RdbRadLine.Checked Then
                FillCurveWidthDelat = FillCurveWidthDelat + 1.5 * (UserObjMaxCurveWidth - UserObjMinCurveWidth) / (0.5 * (UserObjMaxCurveWidth + UserObjMinCurveWidth))
            End If
            ' The user pattern's range goes into the second angle pair, and its widths overwrite
            ' the boundary widths. Those widths are no longer needed because the margin has
            ' already been computed.
            If RdbUserDefine.Checked AndAlso LocalUserDefineIndex >= 0 Then
                ReDim UserObj2(LocalUserDefineIndex)
                For i = 0 To LocalUserDefineIndex
                    UserObj2(i) = LocalUserDefineObj(i).Tag
                Next
                Call Module_CreatCurve.GetCurvesMaxMinFillAngle(UserObj2, LocalUserDefineIndex, LocalFillRotateCenPt, UserObjMaxAngle2, UserObjMaxCurveWidthAngle, UserObjMinAngle2, UserObjMaxCurveWidth, UserObjMinCurveWidth)
            End If
            ' The message shows only the boundary's span in degrees, before the pattern range and
            ' margin are added.
            MsgBox("MaxAngle = " & (RadianToDegree * (UserObjMaxAngle - UserObjMinAngle)).ToString)
            WholeCircleDelatAngle = Math.Round(RadianToDegree * (UserObjMaxAngle - UserObjMinAngle + UserObjMaxAngle2 - UserObjMinAngle2 + FillCurveWidthDelat), 5)
            If WholeCircleDelatAngle > 360 Then
                WholeCircleDelatAngle = 360
            End If
            TextBoxStart_EndAngle.Text = WholeCircleDelatAngle.ToString()
        Else
            MsgBox("还没有选择填充边界！如果边界已经选择，请首先点击更新！", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "提示")
        End If

    End Sub

    ''' <summary>
    ''' Deletes the projected curves held from the previous run. The counter is set to -1 before the
    ''' delete so a failed delete is not retried, and ThisOutProjCurve is always cleared in Finally.
    ''' </summary>
    Private Sub FillCurveBack()
        Const MaxOutObjIndex As Integer = 25000
        Dim OutObj As NXObject() = New NXOpen.NXObject(MaxOutObjIndex) {}
        Dim OutObjIndex As Integer = 0
        Dim i As Integer
        If ThisOutProjCurveNum > -1 Then
            ' OutObj grows only past 25000 entries. It is then trimmed to OutObjIndex, which is
            ' one slot past the last curve copied.
            If OutObjIndex + ThisOutProjCurveNum > MaxOutObjIndex Then
                ReDim Preserve OutObj(OutObjIndex + ThisOutProjCurveNum)
            End If
            For i = 0 To ThisOutProjCurveNum
                OutObj(i + OutObjIndex) = ThisOutProjCurve(i)
            Next
            OutObjIndex = OutObjIndex + ThisOutProjCurveNum + 1
            ReDim Preserve OutObj(OutObjIndex)
            Try
                ThisOutProjCurveNum = -1
                TheSess.UpdateManager.ClearErrorList()
                TheSess.UpdateManager.InterpartDelay = True
                Dim markId5 As Session.UndoMarkId = TheSess.SetUndoMark( _
                    Session.MarkVisibility.Invisible, "删除")
                TheSess.UpdateManager.AddObjectsToDeleteList(OutObj)
                TheSess.UpdateManager.DoUpdate(markId5)
            Catch ex As Exception
                Dim markId5 As Session.UndoMarkId = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
                TheSess.UpdateManager.DoUpdate(markId5)

            Finally
                ThisOutProjCurve = Nothing
            End Try

        End If
    End Sub

End Class
