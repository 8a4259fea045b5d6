' Lets the user pick curves in NX, checks whether they form a loop broken by gaps or crossings
' larger than a clearance, marks the break points as temporary markers and can auto-trim the
' curves to join them. Selection fills the tag arrays and index fields below; Auto Trim and
' Redisplay both read them, so a selection must come first. Redisplay reruns the check on the
' originally selected tags each time. Load hides the main form and FormClosed shows it again,
' saving both text box values to shared settings.
Imports NXOpen
Imports NXOpen.UF

Public Class FormCheckCurveLoop
    ''' <summary>
    ''' Tags of the selected curves, in selection order; the check always starts from these.
    ''' </summary>
    Dim LocalSelectCurveTag() As NXOpen.Tag = Nothing
    ''' <summary>
    ''' Copy of the selected tags handed to the trim routine; redisplay refills it from the
    ''' selection.
    ''' </summary>
    Dim LocalTrimCurveTag() As NXOpen.Tag = Nothing
    ''' <summary>
    ''' Break-point coordinates from the check, one row per point with X, Y, Z in columns 0 to 2.
    ''' </summary>
    Dim LocalPtValue(,) As Double = Nothing
    ''' <summary>
    ''' Last filled row of the point array, or -1 when no break was found.
    ''' </summary>
    Dim LocalOutputIndex As Integer = -1
    ''' <summary>
    ''' Upper bound of the selection arrays; -1 means nothing is selected, which Auto Trim and
    ''' Redisplay both test.
    ''' </summary>
    Dim LocalInputIndex As Integer = -1
    Dim LocalTrimIndex As Integer
    ''' <summary>
    ''' A cancelled selection resets all three indices to -1. The form is hidden while the user
    ''' picks in the graphics window, and the Finally block shows it again on every exit path, the
    ''' early Exit Sub calls included.
    ''' </summary>
    Private Sub BtnSelectOpenCurve_Click(sender As Object, e As EventArgs) Handles BtnSelectOpenCurve.Click
        Dim IsFace As Boolean = False
        ' Six mask entries: lines, circles, splines and three conic subtypes, so only those curve
        ' kinds can be picked.
        Dim Scope(5) As Selection.MaskTriple
        Dim InputObject() As NXObject = Nothing
        Try
            If Not SerialNumberBeenPassed AndAlso Not LicenceDateControl() Then
                MessageBox.Show("软件没有注册！只能作为试用版使用，不能进行间隙检查。请联系作者 author@mail.example",
                                caption:="软件需要注册",
                                buttons:=MessageBoxButtons.OK,
                                icon:=MessageBoxIcon.Exclamation,
                                defaultButton:=MessageBoxDefaultButton.Button1,
                                options:=MessageBoxOptions.DefaultDesktopOnly,
                                displayHelpButton:=False)
                Exit Sub
            End If
            Me.Enabled = False
            Me.Visible = False
            Scope(0).Type = UFConstants.UF_line_type
            Scope(0).Subtype = 0
            Scope(0).SolidBodySubtype = 0
            Scope(1).Type = UFConstants.UF_circle_type
            Scope(1).Subtype = 2
            Scope(1).SolidBodySubtype = 0
            Scope(2).Type = UFConstants.UF_spline_type
            Scope(2).Subtype = 0
            Scope(2).SolidBodySubtype = 0

            Scope(3).Type = UFConstants.UF_conic_type
            Scope(3).Subtype = 3
            Scope(3).SolidBodySubtype = 0

            Scope(4).Type = UFConstants.UF_conic_type
            Scope(4).Subtype = 2
            Scope(4).SolidBodySubtype = 0

            Scope(5).Type = UFConstants.UF_conic_type
            Scope(5).Subtype = 4
            Scope(5).SolidBodySubtype = 0
            CloseShowMessageDialog = False

            If Not SelectNXObjects("选择要检查的曲线", IsFace, Scope, InputObject) Then
                Me.Visible = True
                Me.BringToFront()
                Me.Focus()
                Me.Enabled = True
                CloseShowMessageDialog = True
                LocalInputIndex = -1
                LocalOutputIndex = -1
                LocalTrimIndex = -1
                Exit Sub
            End If
            ' For three picked curves the index is 2.
            LocalInputIndex = InputObject.Length - 1
            LocalTrimIndex = LocalInputIndex
            ReDim LocalSelectCurveTag(LocalInputIndex)
            ReDim LocalTrimCurveTag(LocalTrimIndex)
            Dim LoopIndex As Integer
            Dim LoopSelectCurveTag(LocalInputIndex) As NXOpen.Tag


            For LoopIndex = 0 To LocalInputIndex
                LocalSelectCurveTag(LoopIndex) = InputObject(LoopIndex).Tag
                LocalTrimCurveTag(LoopIndex) = LocalSelectCurveTag(LoopIndex)
                LoopSelectCurveTag(LoopIndex) = LocalSelectCurveTag(LoopIndex)
            Next
            ufSess.Disp.Refresh()
            Dim CurveMiniDist As Double

            ' Val reads the leading number and gives 0 for text that is not a number. The check
            ' uses 90% of the typed clearance, so 0.1 becomes 0.09.
            CurveMiniDist = 0.9 * Val(TextBoxCurveClearnce.Text)
            LocalOutputIndex = -1
            ' Sized for up to two points per curve plus one. With index 2 this gives rows 0 to 6
            ' and columns 0 to 2.
            ReDim LocalPtValue(2 * LocalInputIndex + 2, 2)
            ' The routine fills LocalPtValue and sets LocalOutputIndex to the last row written.
            UG_Curve.CheckCurveLoop(LoopSelectCurveTag, LocalInputIndex, CurveMiniDist, LocalPtValue, LocalOutputIndex)

            ' Redisplay runs the check again and draws the markers.
            BtnReDisplay_Click(sender, e)

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally

            CloseShowMessageDialog = True
            Me.Visible = True
            Me.BringToFront()
            Me.Focus()
            Me.Enabled = True

        End Try
    End Sub

    ''' <summary>
    ''' Works only on a current selection. The maximum trim distance is raised to at least the check
    ''' distance, so clearance 0.1 with maximum 0.05 gives 0.09 for both.
    ''' </summary>
    Private Sub BtnAutoTrim_Click(sender As Object, e As EventArgs) Handles BtnAutoTrim.Click
        If LocalInputIndex < 0 Then
            MessageBox.Show("还没有选择要修剪的曲线",
                            caption:="请选择要修剪的曲线",
                            buttons:=MessageBoxButtons.OK,
                            icon:=MessageBoxIcon.Exclamation,
                            defaultButton:=MessageBoxDefaultButton.Button1,
                            options:=MessageBoxOptions.DefaultDesktopOnly,
                            displayHelpButton:=False)
            Exit Sub
        End If
        Dim CurveMiniDist As Double
        CurveMiniDist = 0.9 * Val(TextBoxCurveClearnce.Text)
        Dim MaxTrimDist As Double
        MaxTrimDist = Val(TextBox_MaxTrimDist.Text)
        If (MaxTrimDist < CurveMiniDist) Then
            MaxTrimDist = CurveMiniDist
        End If
        Dim CurveAngleTolerance As Double = 0.5
        ' The modelling angle tolerance overwrites the 0.5 default.
        ufSess.Modl.AskAngleTolerance(CurveAngleTolerance)

        UG_Curve.AutoTrimConnectCurve(LocalTrimCurveTag,
                                      LocalTrimIndex, CurveMiniDist,
                                      CurveAngleTolerance,
                                      MaxTrimDist,
                                      RtnTrimClearnceAuto.Checked)
        ' Redisplay resets the trim tags to the original selection and checks again.
        BtnReDisplay_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Clears the temporary display, then rebuilds the trim tags from the selection. It checks
    ''' again with the current clearance and draws one temporary marker per break point in the work
    ''' view. The radio button picks the asterisk marker or another marker type.
    ''' </summary>
    Private Sub BtnReDisplay_Click(sender As Object, e As EventArgs) Handles BtnReDisplay.Click
        Dim LoopPt(2) As Double
        Dim MarkerType As UFDisp.PolyMarker

        If RdbMarker1.Checked Then
            MarkerType = UFDisp.PolyMarker.Asterisk
        Else
            MarkerType = CType(94, UFDisp.PolyMarker)
        End If

        ufSess.Disp.Refresh()
        If LocalInputIndex > -1 Then
            LocalTrimIndex = LocalInputIndex
            ' The ReDim discards the tags left by the last trim, so the next trim starts from the
            ' selection again.
            ReDim LocalTrimCurveTag(LocalTrimIndex)
            Dim LoopIndex As Integer
            Dim LoopSelectCurveTag(LocalInputIndex) As NXOpen.Tag
            For LoopIndex = 0 To LocalInputIndex
                LocalTrimCurveTag(LoopIndex) = LocalSelectCurveTag(LoopIndex)
                LoopSelectCurveTag(LoopIndex) = LocalSelectCurveTag(LoopIndex)
            Next
            ufSess.Disp.Refresh()
            Dim CurveMiniDist As Double
            CurveMiniDist = 0.9 * Val(TextBoxCurveClearnce.Text)
            LocalOutputIndex = -1
            ReDim LocalPtValue(2 * LocalInputIndex + 2, 2)
            UG_Curve.CheckCurveLoop(LoopSelectCurveTag, LocalInputIndex, CurveMiniDist, LocalPtValue, LocalOutputIndex)

            If LocalOutputIndex >= 0 Then

                Dim theView As NXOpen.Tag

                Dim Props As UFObj.DispProps
                theView = 0
                ufSess.View.AskWorkView(theView)
                Dim FindPtIndex As Integer

                For FindPtIndex = 0 To LocalOutputIndex
                    LoopPt(0) = LocalPtValue(FindPtIndex, 0)
                    LoopPt(1) = LocalPtValue(FindPtIndex, 1)
                    LoopPt(2) = LocalPtValue(FindPtIndex, 2)
                    ufSess.Disp.DisplayTemporaryPoint(theView,
                                                      CType(4, UFDisp.ViewType),
                                                      LoopPt,
                                                      Props,
                                                      MarkerType)
                Next

            Else
                ' Shown when the check reports no break point.
                MsgBox("没有发现断点！", vbInformation + vbMsgBoxSetForeground, "提示")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves both text box values into shared settings as numbers, then shows and enables the main
    ''' form again.
    ''' </summary>
    Private Sub FormCheckCurveLoop_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        CurveClearnceDist = Val(TextBoxCurveClearnce.Text)
        CurveClearnceTrimDist = Val(TextBox_MaxTrimDist.Text)

        TheMainForm.Visible = True
        TheMainForm.Enabled = True
        TheMainForm.BringToFront()
        TheMainForm.Focus()

    End Sub

    ''' <summary>
    ''' The maximum trim distance comes from the saved setting, but the clearance box starts from
    ''' the custom line tolerance or the NX modelling distance tolerance.
    ''' </summary>
    Private Sub FormCheckCurveLoop_Load(sender As Object, e As EventArgs) Handles Me.Load
        TheMainForm.Enabled = False
        TheMainForm.Visible = False
        ' Converting through Decimal keeps small values out of exponent notation in the box.
        TextBox_MaxTrimDist.Text = CDec(CurveClearnceTrimDist).ToString()
        Dim LineTolerance As Double = 0.0254
        Dim AngleTolerance As Double = 0.5
        If UseCustomTolearnce Then
            LineTolerance = TheLineTolearnce
            AngleTolerance = TheAngleTolearnce
        Else
            ' Writes the modelling distance tolerance into the shared UG_Curve.NX_Tolerance as a
            ' side effect.
            ufSess.Modl.AskDistanceTolerance(UG_Curve.NX_Tolerance)
            LineTolerance = UG_Curve.NX_Tolerance
            ufSess.Modl.AskAngleTolerance(AngleTolerance)
        End If
        TextBoxCurveClearnce.Text = CDec(LineTolerance).ToString()
        BringToFront()
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking the label explains the clearance value: a gap or crossing larger than it counts as
    ''' a break.
    ''' </summary>
    Private Sub LabelSetupTolearnce_Click(sender As Object, e As EventArgs) Handles LabelSetupTolearnce.Click
        MsgBox("间隙或交叉点距离大于这个值，就判断为断点", vbInformation + vbMsgBoxSetForeground, "提示")
    End Sub
End Class
