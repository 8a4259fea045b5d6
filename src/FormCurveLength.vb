' A Windows Form that measures the arc length of one curve picked in the NX session, between two
' curve parameters. Selecting a curve stores its tag, resets the range to 0.0–1.0 and computes at
' once. The two point-pick handlers replace one end of that range with the parameter of a picked
' point and then recompute. While it is open, the form hides and disables its Owner, and gives it
' back on Back or on closing. Every handler that uses the stored tag first checks that its object
' is still alive.
Imports System.ComponentModel
Imports NXOpen
Imports NXOpen.UF

Public Class FormCurveLength
    ''' <summary>
    ''' Tag of the curve being measured. Load sets it to zero, meaning no curve, so the alive-status
    ''' checks fail until a selection succeeds.
    ''' </summary>
    Public ThisLocalCurveToAskLen_Tag As NXOpen.Tag
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Me.Owner.Enabled = True
        Me.Owner.Visible = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Hides this form during the modal NX selection so the graphics window can be used, and
    ''' restores it in Finally whatever the outcome.
    ''' </summary>
    Private Sub LabelSelectCurve_Click(sender As Object, e As EventArgs) Handles LabelSelectCurve.Click
        Dim ApromptMust As Boolean = True
        ' Six mask entries limit picking to lines, circles, splines and three conic subtypes, each
        ' with a fixed subtype value.
        Dim AmaskArray(5) As Selection.MaskTriple
        Dim AselectedObject As TaggedObject = Nothing
        Me.Enabled = False
        Me.Visible = False
        Try
            AmaskArray(0).Type = UFConstants.UF_line_type
            AmaskArray(0).Subtype = 0
            AmaskArray(0).SolidBodySubtype = 0
            AmaskArray(1).Type = UFConstants.UF_circle_type
            AmaskArray(1).Subtype = 2
            AmaskArray(1).SolidBodySubtype = 0
            AmaskArray(2).Type = UFConstants.UF_spline_type
            AmaskArray(2).Subtype = 0
            AmaskArray(2).SolidBodySubtype = 0
            AmaskArray(3).Type = UFConstants.UF_conic_type
            AmaskArray(3).Subtype = 2
            AmaskArray(3).SolidBodySubtype = 0
            AmaskArray(4).Type = UFConstants.UF_conic_type
            AmaskArray(4).Subtype = 4
            AmaskArray(4).SolidBodySubtype = 0
            AmaskArray(5).Type = UFConstants.UF_conic_type
            AmaskArray(5).Subtype = 3
            AmaskArray(5).SolidBodySubtype = 0
            Dim AstringMessage As String = "选择要查询长度的曲线"
            Dim AstringTitle As String = "选择要查询长度的曲线"
            ' Turns off highlighting on any earlier curve before a new pick, so at most one stored
            ' curve stays marked.
            If gate.ufSess.Obj.AskStatus(ThisLocalCurveToAskLen_Tag) = UFConstants.UF_OBJ_ALIVE Then
                gate.ufSess.Disp.SetHighlight(ThisLocalCurveToAskLen_Tag, UFConstants.UF_DISP_UNHIGHLIGHT)
            End If
            If gate.SelectSingleObj(AstringMessage, AstringTitle, ApromptMust, AmaskArray, AselectedObject) =
                Selection.Response.ObjectSelected Then
                ThisLocalCurveToAskLen_Tag = AselectedObject.Tag
                ' A new curve starts at the full normalized range: 0.0 to 1.0 gives the whole
                ' length.
                TextBoxCurveStartParam.Text = "0.0"
                TextBoxCurveEndParam.Text = "1.0"
                LabelComput_Click(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            gate.CloseShowMessageDialog = True
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Zeroing the tag here means a reopened form does not act on a curve from an earlier session.
    ''' </summary>
    Private Sub FormCurveLength_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ThisLocalCurveToAskLen_Tag = 0
        Me.Owner.Visible = False
        Me.Owner.Enabled = False
        Me.Owner.BringToFront()
    End Sub

    ''' <summary>
    ''' Example: with the fields at 0.0 and 1.0 the result is the full length in part units. With
    ''' 0.25 and 1.0 it is the length from parameter 0.25 to the end.
    ''' </summary>
    Private Sub LabelComput_Click(sender As Object, e As EventArgs) Handles LabelComput.Click
        ' Val reads the leading numeric part and always treats "." as the decimal point. Blank or
        ' non-numeric text gives 0. This matches the invariant-culture text the pick handlers
        ' write.
        Dim AstartParam As Double = Val(TextBoxCurveStartParam.Text), AendParam As Double = Val(TextBoxCurveEndParam.Text)
        Dim AcurveLength As Double = 0.0
        If gate.ufSess.Obj.AskStatus(ThisLocalCurveToAskLen_Tag) = UFConstants.UF_OBJ_ALIVE Then
            gate.ufSess.Curve.AskArcLength(ThisLocalCurveToAskLen_Tag, AstartParam, AendParam, ModlUnits.ModlUnitsPart,
                                         AcurveLength)
            TextBoxCurveLength.Text = AcurveLength.ToString
            ' The length is also copied to the clipboard so it can be pasted elsewhere without
            ' retyping.
            My.Computer.Clipboard.SetText(AcurveLength.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, including the one BtnBack triggers, so the owner is always re-enabled
    ''' and the curve unhighlighted.
    ''' </summary>
    Private Sub FormCurveLength_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If gate.ufSess.Obj.AskStatus(ThisLocalCurveToAskLen_Tag) = UFConstants.UF_OBJ_ALIVE Then
            gate.ufSess.Disp.SetHighlight(ThisLocalCurveToAskLen_Tag, UFConstants.UF_DISP_UNHIGHLIGHT)
        End If
        Me.Owner.Visible = True
        Me.Owner.Enabled = True
        Me.Owner.BringToFront()
    End Sub

    Private Sub Label_PickSpt_Click(sender As Object, e As EventArgs) Handles Label_PickSpt.Click
        If gate.ufSess.Obj.AskStatus(ThisLocalCurveToAskLen_Tag) = UFConstants.UF_OBJ_ALIVE Then
            Dim APointCoord(2), AparamFromLocalCurve As Double, AderiviativeVectorLocalCurve(2) As Double
            Me.Enabled = False
            Me.Visible = False
            Try
            ' The picked position is projected onto the stored curve. The parameter it returns
            ' becomes the new start, and the length is recomputed against the current end value.
            If gate.SelectAcsPosition("请选择曲线上的第一个点", APointCoord) Then
                gate.ufSess.Modl.AskCurveParm(ThisLocalCurveToAskLen_Tag, APointCoord, AparamFromLocalCurve,
                                            AderiviativeVectorLocalCurve)
                TextBoxCurveStartParam.Text = AparamFromLocalCurve.ToString(Globalization.CultureInfo.InvariantCulture)
                LabelComput_Click(sender, e)
            End If
            Finally
                Me.Visible = True
                Me.Enabled = True
            End Try
        Else
            MsgBox("请首先选择一条曲线", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "提示")
        End If
        ' Makes the form visible and enabled again after both branches, including after the
        ' warning when no live curve is stored.
        Me.Visible = True
        Me.Enabled = True
    End Sub

    Private Sub Label_PickEpt_Click(sender As Object, e As EventArgs) Handles Label_PickEpt.Click
        If gate.ufSess.Obj.AskStatus(ThisLocalCurveToAskLen_Tag) = UFConstants.UF_OBJ_ALIVE Then
            Dim APointCoord(2), AparamFromLocalCurve As Double, AderiviativeVectorLocalCurve(2) As Double
            Me.Enabled = False
            Me.Visible = False
            Try
            ' Same as the start-point pick, but the parameter found here replaces the end of the
            ' measured range.
            If gate.SelectAcsPosition("请选择曲线上的第二个点", APointCoord) Then
                gate.ufSess.Modl.AskCurveParm(ThisLocalCurveToAskLen_Tag, APointCoord, AparamFromLocalCurve,
                                            AderiviativeVectorLocalCurve)
                TextBoxCurveEndParam.Text = AparamFromLocalCurve.ToString(Globalization.CultureInfo.InvariantCulture)
                LabelComput_Click(sender, e)
            End If
            Finally
                Me.Visible = True
                Me.Enabled = True
            End Try
        Else
            MsgBox("请首先选择一条曲线", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "提示")
        End If
        Me.Visible = True
        Me.Enabled = True
    End Sub
End Class
