Imports NXOpen
Imports NXOpen.UF

''' <summary>
''' 贴合曲线-不完全参数化: moves picked curves (non-parametric text curves) so that their radial
''' offsets from the base radius are measured along the tyre face (reference curves from the face,
''' CreateTwoBaseRefCurveAuto) or along flat lines (CreateTwoBaseRefCurve), through the entry
''' procedures of Module_TransScaleCurve.
''' </summary>
Public Class FormTransScaleCurve
    ''' <summary>
    ''' Picked curve tags, with LocalCurveIndex as the last index, so -1 means nothing is picked and
    ''' the count shown is index + 1.
    ''' </summary>
    Private LocalCurveTag() As Tag
    Private LocalCurveIndex As Integer = -1
    ''' <summary>
    ''' Picked face tags, following the same last-index convention as the curves.
    ''' </summary>
    Private LocalFaceTag() As Tag
    Private LocalFaceIndex As Integer = -1

    Private Sub FormTransScaleCurve_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBoxBaseRadius.Text = WrapAutoBaseRadValue.ToString
        TextBoxIniRadius.Text = WrapAutoBaseRadValue.ToString
        TextBoxScaleFac.Text = WrapScaleFac.ToString
        TextBoxZ.Text = WrapAutoProjZValue.ToString
        TextBoxRotAngle.Text = "0"
        ' Called once here so the face button's enabled state matches the radio button when the
        ' form opens.
        RdbFace_CheckedChanged(sender, e)
        ShowSelectCount()
    End Sub

    Private Sub ShowSelectCount()
        LabelCurveNum.Text = "已选曲线：" & (LocalCurveIndex + 1).ToString
        LabelFaceNum.Text = "已选曲面：" & (LocalFaceIndex + 1).ToString
    End Sub

    Private Sub RdbFace_CheckedChanged(sender As Object, e As EventArgs) Handles RdbFace.CheckedChanged
        BtnSelectFace.Enabled = RdbFace.Checked
    End Sub

    Private Sub CheckBox2D_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2D.CheckedChanged
        TextBoxZ.Enabled = CheckBox2D.Checked
    End Sub

    ''' <summary>
    ''' Lines, circles, splines, conics and points can be picked. A cancelled pick keeps the
    ''' previous selection, because the fields change only when SelectNXObjectsTag returns True.
    ''' </summary>
    Private Sub BtnSelectCurve_Click(sender As Object, e As EventArgs) Handles BtnSelectCurve.Click
        Dim Scope(4) As Selection.MaskTriple
        Scope(0).Type = UFConstants.UF_line_type
        Scope(1).Type = UFConstants.UF_circle_type
        Scope(2).Type = UFConstants.UF_spline_type
        Scope(3).Type = UFConstants.UF_conic_type
        Scope(4).Type = UFConstants.UF_point_type
        Dim SelectTags() As Tag = Nothing
        ' The form is hidden while picking in the graphics window, and the Finally block shows it
        ' again even if the selection throws.
        Me.Visible = False
        Try
            If SelectNXObjectsTag("选择要贴合的曲线", False, Scope, SelectTags) Then
                LocalCurveTag = SelectTags
                LocalCurveIndex = SelectTags.Length - 1
            End If
        Finally
            Me.Visible = True
            Me.BringToFront()
            ShowSelectCount()
        End Try
    End Sub

    Private Sub BtnSelectFace_Click(sender As Object, e As EventArgs) Handles BtnSelectFace.Click
        Dim Scope(0) As Selection.MaskTriple
        ' Solid type with solid-body subtype 20 limits the pick to faces.
        Scope(0).Type = UFConstants.UF_solid_type
        Scope(0).Subtype = 0
        Scope(0).SolidBodySubtype = 20 ' UF_UI_SEL_FEATURE_ANY_FACE
        Dim SelectTags() As Tag = Nothing
        Me.Visible = False
        Try
            If SelectNXObjectsTag("选择轮胎曲面", False, Scope, SelectTags) Then
                LocalFaceTag = SelectTags
                LocalFaceIndex = SelectTags.Length - 1
            End If
        Finally
            Me.Visible = True
            Me.BringToFront()
            ShowSelectCount()
        End Try
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        If LocalCurveIndex < 0 Then
            MsgBox("还没有选择要贴合的曲线！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        ' A face is required only in face mode. In flat-line mode the face selection is ignored.
        If RdbFace.Checked And LocalFaceIndex < 0 Then
            MsgBox("还没有选择轮胎曲面！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        Dim BaseRadius As Double = Val(TextBoxBaseRadius.Text)
        Dim IniRadius As Double = Val(TextBoxIniRadius.Text)
        ' The angle is typed in degrees and passed in radians. For example, 90 becomes about
        ' 1.5708.
        Dim RotAngle As Double = Val(TextBoxRotAngle.Text) * Math.PI / 180.0
        Dim ZValue As Double = Val(TextBoxZ.Text)
        ' The shared flag is saved here and restored in Finally, so it comes back on success,
        ' error or early exit.
        Dim LocalParentCurveUseID As Boolean = TheParentCurveUseID
        Dim DoneNum As Integer = 0
        ' Disabling the form blocks a second OK click while the curves are being processed.
        Me.Enabled = False
        Try
            ' These values are stored before the reference-curve check, so they persist even if
            ' that check aborts.
            WrapAutoBaseRadValue = BaseRadius
            WrapAutoProjZValue = ZValue
            ' A zero, negative or non-numeric factor leaves the previous WrapScaleFac unchanged.
            If Val(TextBoxScaleFac.Text) > 0 Then WrapScaleFac = Val(TextBoxScaleFac.Text)
            ' The reference curves are built here, so the picked parent curve is not used.
            TheParentCurveUseID = False
            Dim CenPt(2) As Double
            CenPt(0) = RotCenterPoint(0)
            CenPt(1) = RotCenterPoint(1)
            CenPt(2) = RotCenterPoint(2)
            If RdbFace.Checked Then
                ' The local face picks are copied into the shared tyre-face arrays before the
                ' reference curves are built from the face.
                TheTireSideFaceIndex = LocalFaceIndex
                ReDim TheTireSideFaceTag(LocalFaceIndex)
                ReDim TheTireSideFace(LocalFaceIndex)
                For i As Integer = 0 To LocalFaceIndex
                    TheTireSideFaceTag(i) = LocalFaceTag(i)
                    TheTireSideFace(i) = DirectCast(NXOpen.Utilities.NXObjectManager.Get(LocalFaceTag(i)), Face)
                Next
                CreateTwoBaseRefCurveAuto(BaseRadius, MaxSplineDivLengthOfCurve, CenPt)
            Else
                CreateTwoBaseRefCurve(BaseRadius, CenPt)
            End If
            ' The run aborts only when both reference curves are missing. Exit Sub still passes
            ' through Finally, which re-enables the form.
            If OutSideRefCurveTag = NXOpen.Tag.Null And InSideRefCurveTag = NXOpen.Tag.Null Then
                MsgBox("基准半径不正确，无法贴合文字！", vbMsgBoxSetForeground + vbCritical + vbQuestion, "提示")
                Exit Sub
            End If
            Dim ThisType, ThisSubType As Integer
            For i As Integer = 0 To LocalCurveIndex
                Dim NewTag As Tag = NXOpen.Tag.Null
                Dim WrapAllCurve As Boolean = False
                ' The object type decides the routine: splines go to the B-spline variant, and
                ' every other picked type goes to the general one.
                ufSess.Obj.AskTypeAndSubtype(LocalCurveTag(i), ThisType, ThisSubType)
                If ThisType = UFConstants.UF_spline_type Then
                    CreateTransScale_B_Spline(LocalCurveTag(i), TheLineTolearnce, MaxSplineDivChordOfCurve, MaxSplineDivLengthOfCurve, BaseRadius, IniRadius, CenPt, CenPt, ZValue, CheckBox2D.Checked, RotAngle, NXOpen.Tag.Null, NewTag, WrapAllCurve, ThisType, ThisSubType)
                Else
                    CreateTransScaleCurve(LocalCurveTag(i), TheLineTolearnce, MaxSplineDivChordOfCurve, MaxSplineDivLengthOfCurve, BaseRadius, IniRadius, CenPt, CenPt, ZValue, CheckBox2D.Checked, RotAngle, NewTag, WrapAllCurve, ThisType, ThisSubType)
                End If
                ' Only curves whose routine reports WrapAllCurve count as done. For example, 3 of
                ' 5 succeeding shows "3/5".
                If WrapAllCurve Then DoneNum += 1
            Next
            ufSess.Disp.Refresh()
            MsgBox("贴合完毕：" & DoneNum.ToString & "/" & (LocalCurveIndex + 1).ToString, MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
        Catch ex As Exception
            ' An exception stops the loop at the failing curve, and curves already moved stay
            ' moved.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        Finally
            TheParentCurveUseID = LocalParentCurveUseID
            Me.Enabled = True
        End Try
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
