' Lets the user pick connecting-hole arcs in NX, derives a thread spec and pitch from the first
' arc's diameter, and refreshes the form's selection indicators. Clicking a tool, method or
' program label passes its matching text box to the gate helper. The hole handler fills the shared
' LocalHzkHoleArcObj/LocalHzkHoleArcIndex pair, which SetContorlFaceColor then reads, so the pair
' must be set before the refresh. When exactly one arc is picked and it carries a curve-title
' attribute, the whole titled set in its group replaces it and is shown, either highlighted or as
' a temporary display.
Imports System.Drawing
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports NXOpen.Features
Imports NXOpen.Selection
Imports System.Math

Partial Public Class FormCreateSolid_Hzk_And_Operation
    Inherits System.Windows.Forms.Form

    Private Sub BtnSelectHole_Click(sender As Object, e As EventArgs) Handles BtnSelectHole.Click
        ' The highlight flag is read before the form hides and is passed to the selection call.
        Dim bHilight As Boolean = ChkHilight.Checked
        Dim mask3(0) As NXOpen.Selection.MaskTriple
        Dim sel() As NXObject = Nothing
        '选择孔
        Try
            ' The form is disabled and hidden so the user can pick in the NX window. The Finally
            ' block restores visibility, focus and enabled state on every path, including Exit Sub
            ' and exceptions.
            Enabled = False
            Visible = False
            With mask3(0)
                .Type = UFConstants.UF_circle_type
                .Subtype = 2
                .SolidBodySubtype = UFConstants.UF_solid_body_subtype
            End With
            If gate.SelectNXObjects("选择活字块连接孔", bHilight, mask3, sel) Then
                ' The index holds the last valid position, not the count: picking 3 arcs gives 2
                ' and an array sized 0..2.
                LocalHzkHoleArcIndex = sel.Length - 1
                ReDim LocalHzkHoleArcObj(LocalHzkHoleArcIndex)
                For i As Integer = 0 To LocalHzkHoleArcIndex
                    LocalHzkHoleArcObj(i) = CType(sel(i), Arc)
                Next
                ' Thread spec and pitch come from the first arc only, with its diameter used as
                ' the bottom-hole size: a radius of 2.5 gives 5.0. The "0.0###" format shows a
                ' pitch of 1 as "1.0" and 0.75 as "0.75".
                Dim TapDiameter As Double = 2 * LocalHzkHoleArcObj(0).Radius
                Dim TheThreadName As String = "" '螺纹规格
                Dim TheTapPitch As Double = 0 '螺距
                GetThreadPitchByBottomHoleDia(TapDiameter, TheThreadName, TheTapPitch)
                TextBoxThreadName.Text = TheThreadName
                TextBoxTapPitch.Text = Format(TheTapPitch, "0.0###")
            Else
                ' On cancel, the shared hole state is cleared so later code sees no holes. Exit
                ' Sub skips the colour refresh, but Finally still runs.
                LocalHzkHoleArcIndex = -1
                LocalHzkHoleArcObj = Nothing
                LocalHzkHoleArcObj = Nothing
                Exit Sub
            End If
            ' The refresh runs after the arcs are stored so that the hole button turns green.
            SetContorlFaceColor()

            If sel Is Nothing Then Exit Sub

            ' Group expansion happens only when exactly one arc was picked.
            If LocalHzkHoleArcIndex = 0 Then
                Dim TitleOfCurve As String
                Dim myTag As Tag = 0
                Dim MyCurveGroup As NXObject
                Dim SelNumSub As Integer = -1
                ' The owning group stores "<title>_AllIndex" as the last index and "<title>_0",
                ' "<title>_1" and so on as handle strings. Each is read into a tag by
                ' ReadOneHandleStringInfo_From_NXObject.
                If sel(0).HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1) Then
                    TitleOfCurve = sel(0).GetUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1).StringValue
                    ufSess.Group.AskGroupOfTag(CType(sel(0), TaggedObject).Tag, myTag)
                    MyCurveGroup = CType(NXObjectManager.Get(myTag), NXObject)
                    LocalHzkHoleArcIndex = CInt(MyCurveGroup.GetUserAttribute(TitleOfCurve & "_AllIndex", NXObject.AttributeType.String, -1).StringValue)
                    ReDim LocalHzkHoleArcObj(LocalHzkHoleArcIndex)
                    Dim TagLocalCurve As Tag = 0
                    For iCount As Integer = 0 To LocalHzkHoleArcIndex
                        ReadOneHandleStringInfo_From_NXObject(MyCurveGroup, TagLocalCurve, TitleOfCurve & "_" & iCount.ToString)
                        ' Zero tags are skipped, and SelNumSub counts only the arcs found, so the
                        ' array is compacted. For example, AllIndex 4 with entry 2 missing leaves
                        ' arcs at 0..3, and ReDim Preserve trims the array to index 3.
                        If TagLocalCurve = 0 Then Continue For
                        SelNumSub += 1
                        LocalHzkHoleArcObj(SelNumSub) = CType(NXOpen.Utilities.NXObjectManager.Get(TagLocalCurve), NXOpen.Arc)
                    Next
                    LocalHzkHoleArcIndex = SelNumSub
                    ReDim Preserve LocalHzkHoleArcObj(LocalHzkHoleArcIndex)
                    ' With highlighting on, the checkbox handler is reused to highlight the loaded
                    ' arcs. Otherwise their tags, the last index and 10 go to
                    ' DisplayTempCurvePoint.
                    If ChkHilight.Checked Then
                        ChkHilight_CheckedChanged(sender, e)
                    Else
                        Dim LocalTag(LocalHzkHoleArcIndex) As Tag
                        For i As Integer = 0 To LocalHzkHoleArcIndex
                            LocalTag(i) = LocalHzkHoleArcObj(i).Tag
                        Next
                        DisplayTempCurvePoint(LocalTag, LocalHzkHoleArcIndex, 10)
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any failure is reported with the full exception text.
            MsgBox(ex.ToString)
        Finally
            Visible = True
            Focus()
            Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' Sets the button images and colours from the shared selection state. Each Try block is
    ''' independent, so a failure in one does not skip the others, but inside the third block a
    ''' failure stops the remaining checks.
    ''' </summary>
    Private Sub SetContorlFaceColor()
        Dim normalColor As Color = BackColor
        Dim selectOkColor As Color = Color.SpringGreen
        '检查主窗口选择是否正确，并将其显示到窗口
        Try
            If TheTireSideFace Is Nothing Then
                BtnSelectTopFace.ImageIndex = 0
            Else
                BtnSelectTopFace.ImageIndex = 2
            End If
        Catch ex As Exception
        End Try
        ' This check runs after the TheTireSideFace check and overwrites the image index set
        ' there, so TheTireSideFaceIndex decides the result when both are readable.
        Try
            If TheTireSideFaceIndex < 0 Then
                BtnSelectTopFace.ImageIndex = 0
            Else
                BtnSelectTopFace.ImageIndex = 2
            End If
        Catch ex As Exception
        End Try
        Try
            If CM_BotFaceObj Is Nothing Then
                BtnSelectBotFace.ImageIndex = 1
            Else
                BtnSelectBotFace.ImageIndex = 3
            End If


            ' Green means only that the object is not Nothing; its contents are not checked.
            If LocalHzkBoubdaryCurve Is Nothing Then
                BtnSelectCurve.BackColor = normalColor
            Else
                BtnSelectCurve.BackColor = selectOkColor
            End If

            If LocalHzkHoleArcObj Is Nothing Then
                BtnSelectHole.BackColor = normalColor
            Else
                BtnSelectHole.BackColor = selectOkColor
            End If

            If LocalHzkLineForWidth Is Nothing Then
                EdbSelectWidthLine.BackColor = normalColor
            Else
                EdbSelectWidthLine.BackColor = selectOkColor
            End If

            If LocalHzkQiCaoCurve Is Nothing Then
                BtnSelectQiCao.BackColor = normalColor
            Else
                BtnSelectQiCao.BackColor = selectOkColor
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' These buttons select nothing, because the faces must come from the main window; they only
    ''' show a message.
    ''' </summary>
    Private Sub BtnSelectTopFace_Click(sender As Object, e As EventArgs) Handles BtnSelectTopFace.Click
        MsgBox("请从主窗口选择轮胎侧曲面。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub BtnSelectBotFace_Click(sender As Object, e As EventArgs) Handles BtnSelectBotFace.Click
        MsgBox("请从主窗口选择轮胎侧模底面。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    ''' <summary>
    ''' Each label click passes its matching text box to gate.GetTextBoxNameBySelectedNode.
    ''' </summary>
    Private Sub LabelTool_Top_R_Click(sender As Object, e As EventArgs) Handles LabelTool_Top_R.Click
        gate.GetTextBoxNameBySelectedNode(TextBoxTool_Top_R)
    End Sub

    Private Sub LabelTool_Side_R_Click(sender As Object, e As EventArgs) Handles LabelTool_Side_R.Click
        gate.GetTextBoxNameBySelectedNode(TextBoxTool_Side_R)
    End Sub

    Private Sub LabelTool_HalfFinished_Click(sender As Object, e As EventArgs) Handles LabelTool_HalfFinished.Click
        gate.GetTextBoxNameBySelectedNode(TextBoxTool_MillHalfFinished)
    End Sub

    Private Sub LabelTool_FinishMill_Click(sender As Object, e As EventArgs) Handles LabelTool_FinishMill.Click
        gate.GetTextBoxNameBySelectedNode(TextBox_FinishedMill)
    End Sub

    Private Sub Label_ToolKongDao_Click(sender As Object, e As EventArgs) Handles Label_ToolKongDao.Click
        gate.GetTextBoxNameBySelectedNode(TextBoxTool_KongDao)
    End Sub

    Private Sub Label_ToolQiCao_Click(sender As Object, e As EventArgs) Handles Label_ToolQiCao.Click
        gate.GetTextBoxNameBySelectedNode(TextBoxTool_QiCao)
    End Sub

    Private Sub LabelMth_Click(sender As Object, e As EventArgs) Handles LabelMth.Click
        gate.GetTextBoxNameBySelectedNode(TextBoxMth)
    End Sub

    Private Sub LabelProg_Click(sender As Object, e As EventArgs) Handles LabelProg.Click
        gate.GetTextBoxNameBySelectedNode(TextBoxProg)
    End Sub
End Class
