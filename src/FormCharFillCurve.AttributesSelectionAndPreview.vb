Option Compare Text
Option Strict Off
Imports NXOpen
Imports System.Math
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Public Class FormCharFillCurve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prefix of the fill parameters SetCurveAttribute_FillCurve writes on the first fill curve.
    ''' </summary>
    Private Const FillAttribPrefix As String = "FillCurve_"

#Region "参数读取与保存"
    ''' <summary>
    ''' 0 平行线, 1 同心圆, 2 径向线, 3 任意曲线, 4 已排好的曲线: the types CreatCharFillCurve and
    ''' CreatWholeFillCurve draw (4 takes the picked curves as they are).
    ''' </summary>
    Private Function GetFillLineTypeFromControl() As Integer
        ' Select Case True takes the first button in this order that is checked. Anything else,
        ' including 已排好的曲线 (RdbSelectExitCurve) or no button checked at all, falls through to 4.
        Select Case True
            Case RdBLine.Checked
                Return 0
            Case RdbCircle.Checked
                Return 1
            Case RdbRadLine.Checked
                Return 2
            Case RdbUserDefine.Checked
                Return 3
            Case Else
                Return 4
        End Select
    End Function

    ''' <summary>
    ''' Reads the dialog into the fill variables BtnOk_Click passes on: type, spacing (distance or
    ''' angle), offsets, rotation centre (WCS), layout, spacing location, and the centre and size
    ''' of the boundary in TheFinallyFillBoundaryCurveTag.
    ''' </summary>
    Private Sub GetControlValue()
        CharFillLineType = GetFillLineTypeFromControl()
        ' Val reads only a leading number, so "2.5mm" gives 2.5 and "abc" gives 0. A zero or
        ' negative spacing then falls back to 1.0, so the fill loops always have a positive step.
        CharFillLine_UnitDist = Val(TextBox_UnitDist.Text)
        If CharFillLine_UnitDist <= 0 Then CharFillLine_UnitDist = 1.0
        ' The angle spacing follows the same rule, with 0.5 as its fallback. For example, an entry
        ' of "-3" is replaced by 0.5.
        CharFillLine_UnitAngle = Val(TextBox_UnitAngle.Text)
        If CharFillLine_UnitAngle <= 0 Then CharFillLine_UnitAngle = 0.5
        ' The offsets are not clamped. Zero or negative values pass on as typed.
        CharFillLineStartDistDelat = Val(TextBox_DistDelat.Text)
        CharFillLineStartAngleDelat = Val(TextBox_AngleDelat.Text)
        ' The rotation centre is taken as typed in the dialog's boxes, which are filled from the
        ' main form or by LabelSelectCenPoint_Click in WCS.
        LocalFillRotateCenPt(0) = Val(TextBox_X.Text)
        LocalFillRotateCenPt(1) = Val(TextBox_Y.Text)
        LocalFillRotateCenPt(2) = Val(TextBox_Z.Text)
        DrawToArc = RdbArcText.Checked
        ' SelectedIndex is -1 when nothing is chosen. In that case the previous TheDistLocation is
        ' kept rather than overwritten.
        If ComboBox_DistLocation.SelectedIndex >= 0 Then TheDistLocation = ComboBox_DistLocation.SelectedIndex
        TheDistSpecifyRadStr = TextBoxFillDistRad.Text

        ' The boundary's box in WCS, from five points along each curve.
        Dim MinPt() As Double = {Double.MaxValue, Double.MaxValue, Double.MaxValue}
        ' The box starts at the opposite extremes, so the first sampled point sets both corners.
        Dim MaxPt() As Double = {Double.MinValue, Double.MinValue, Double.MinValue}
        Dim ThisPt(2) As Double
        ' With no boundary (index -1) this loop does not run and MinPt/MaxPt keep their extremes.
        ' The If below then leaves CharWidth, CharHeight and CharCenter untouched.
        For i As Integer = 0 To TheFinallyFillBoundaryCurveIndex
            For k As Integer = 0 To 4
                ' Each curve is sampled at parameters 0, 0.25, 0.5, 0.75 and 1. The box therefore
                ' covers only these points, and a curve that bulges between samples can reach past
                ' it.
                AskCurvePt(TheFinallyFillBoundaryCurveTag(i), 0.25 * k, ThisPt)
                ' Points are converted to WCS before they are compared, so the box is aligned with
                ' the WCS axes, not the absolute ones.
                MapACS_to_WCS(ThisPt)
                For m As Integer = 0 To 2
                    MinPt(m) = Min(MinPt(m), ThisPt(m))
                    MaxPt(m) = Max(MaxPt(m), ThisPt(m))
                Next
            Next
        Next
        If TheFinallyFillBoundaryCurveIndex >= 0 Then
            ' For example, samples from x=10 to 30 and y=5 to 15 give CharWidth 20, CharHeight 10
            ' and CharCenter (20, 10, z).
            CharWidth = MaxPt(0) - MinPt(0)
            CharHeight = MaxPt(1) - MinPt(1)
            For m As Integer = 0 To 2
                CharCenter(m) = 0.5 * (MinPt(m) + MaxPt(m))
            Next
            ' Straight lines are laid out about CharCenter + RotCenPt.
            If Not DrawToArc Then
                ' This makes the centre relative to the rotation centre. With CharCenter (20,10,0)
                ' and a rotation centre of (5,0,0), it becomes (15,10,0).
                For m As Integer = 0 To 2
                    CharCenter(m) = CharCenter(m) - LocalFillRotateCenPt(m)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' The hatch angle used for the fill: the 斜度 of the dialog, brought into (-180°, 180°].
    ''' </summary>
    Public Sub GetFinalFillAngle()
        ' VB's Mod keeps the sign of the dividend: 370 gives 10, -450 gives -90 and 200 stays 200.
        ' The two checks below then fold the result into (-180, 180].
        Dim ThisAngle As Double = Val(TextBox_Angle.Text) Mod 360.0
        ' For example, 200 becomes -160 and 540 (Mod gives 180) stays 180.
        If ThisAngle > 180.0 Then ThisAngle -= 360.0
        ' An entry of -180 becomes +180, so the range is closed only at the top.
        If ThisAngle <= -180.0 Then ThisAngle += 360.0
        TheFillLineAngle = ThisAngle
    End Sub

    ''' <summary>
    ''' Adds a parent text group once.
    ''' </summary>
    Private Sub AppendToParentGroupTag(ByVal ThisGroupTag As Tag, ByRef ParentGroupTag() As Tag, ByRef ParentGroupIndex As Integer)
        ' A linear search by Tag. When ParentGroupIndex is -1 the list is empty, the loop is
        ' skipped and the group is appended as element 0.
        For i As Integer = 0 To ParentGroupIndex
            If ParentGroupTag(i) = ThisGroupTag Then Exit Sub
        Next
        ParentGroupIndex += 1
        ReDim Preserve ParentGroupTag(ParentGroupIndex)
        ParentGroupTag(ParentGroupIndex) = ThisGroupTag
    End Sub

    ''' <summary>
    ''' Collects the text curves of each linked text line (group name and curve title kept in
    ''' TheTextFillCenterLineNameStruct) into TheTextFillBoundary, as they are now in the part, so
    ''' a fill follows its text when the text is redrawn.
    ''' </summary>
    Private Sub GetTextCurveBoundary(ByRef HasCurveBoundary As Boolean)
        ' Every call rebuilds the boundary from the part, so curves the text has replaced since
        ' the last call are picked up. Only names are stored between calls, never tags.
        Dim TextGroupTag As Tag
        Dim GroupMemberTag() As Tag = Nothing
        Dim MemberNum As Integer
        Dim MemberObj As NXObject
        ' Results from the previous call are dropped first. A link whose group is now missing
        ' therefore contributes nothing rather than stale curves.
        TheTextFillBoundary = Nothing
        TheTextFillBoundaryIndex = -1
        For LinkIndex As Integer = 0 To TheTextFillCenterLineIndex
            TextGroupTag = NXOpen.Tag.Null
            ' Starting from a Null tag, CycleByName returns the first object in the part with this
            ' name.
            ufSess.Obj.CycleByName(TheTextFillCenterLineNameStruct(LinkIndex).TextGroupName, TextGroupTag)
            ' A group that has been deleted or renamed leaves Null here, and that link is skipped
            ' without a message.
            If TextGroupTag = NXOpen.Tag.Null Then Continue For
            GroupMemberTag = Nothing
            MemberNum = 0
            ufSess.Group.AskGroupData(TextGroupTag, GroupMemberTag, MemberNum)
            For i As Integer = 0 To MemberNum - 1
                MemberObj = CType(NXObjectManager.Get(GroupMemberTag(i)), NXObject)
                ' A member counts only if it carries the title attribute and the title matches the
                ' stored one. StrComp follows Option Compare Text here, so letter case is ignored.
                If MemberObj.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1) AndAlso
                   StrComp(MemberObj.GetUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1).StringValue, TheTextFillCenterLineNameStruct(LinkIndex).MainTitle) = 0 Then
                    TheTextFillBoundaryIndex += 1
                    ReDim Preserve TheTextFillBoundary(TheTextFillBoundaryIndex)
                    TheTextFillBoundary(TheTextFillBoundaryIndex) = MemberObj
                End If
            Next
        Next
        ' True as soon as at least one curve of any linked text line was found.
        HasCurveBoundary = (TheTextFillBoundaryIndex >= 0)
    End Sub

    ''' <summary>
    ''' The controls whose values a fill keeps on its first curve.
    ''' </summary>
    Private Function FillParamControls() As Control()
        ' Each control's Name becomes an attribute title on the fill curve. Renaming a control in
        ' the designer would stop GetCurveAttribute from restoring it on fills saved earlier.
        Return {RdBLine, RdbCircle, RdbRadLine, RdbUserDefine, RdbSelectExitCurve,
                RdbArcText, RdbLineText, RdbWholeCircleFill,
                TextBox_Angle, TextBox_UnitDist, TextBox_UnitAngle, TextBox_DistDelat, TextBox_AngleDelat,
                TextBox_CurveExtendValue, TextBoxFillDistRad, TextBox_X, TextBox_Y, TextBox_Z,
                TextBoxStartAngle, TextBoxEndAngle, TextBoxStart_EndAngle, TextBoxAreaWidthDelat,
                CheckBoxUserCurveIniColor, CheckBoxFixedUserCurve, TextBoxLayerForExistCurve}
    End Function

    Private Sub SetFillAttrib(ByVal ThisObj As NXObject, ByVal ThisTitle As String, ByVal ThisValue As String)
        ' Only Title and StringValue of the shared TheAttribInfo are set here. Its other fields
        ' keep whatever they already hold.
        TheAttribInfo.Title = FillAttribPrefix & ThisTitle
        TheAttribInfo.StringValue = ThisValue
        ' Update.Option.Later defers the model update, so writing many attributes does not trigger
        ' an update for each one.
        ThisObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
    End Sub

    Private Function GetFillAttrib(ByVal ThisObj As NXObject, ByVal ThisTitle As String) As String
        ' Returns Nothing when the attribute is absent. Callers use this to tell "never saved"
        ' apart from an empty saved value.
        If ThisObj.HasUserAttribute(FillAttribPrefix & ThisTitle, NXObject.AttributeType.String, -1) Then
            Return ThisObj.GetUserAttribute(FillAttribPrefix & ThisTitle, NXObject.AttributeType.String, -1).StringValue
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes handles of the objects as Title_AllIndex and Title_i.
    ''' </summary>
    Private Sub SetFillHandleAttrib(ByVal ThisObj As NXObject, ByVal ThisTitle As String, ByVal ThisList() As NXObject, ByVal ThisIndex As Integer)
        ' Handles, unlike tags, persist with the part. This lets the list be found again after the
        ' part is closed and reopened.
        Dim HandleStr As String = ""
        ' The upper index is written even when it is -1. An empty list is thus stored explicitly,
        ' and reading it back gives an empty list rather than stale entries.
        SetFillAttrib(ThisObj, ThisTitle & "_AllIndex", ThisIndex.ToString)
        For i As Integer = 0 To ThisIndex
            ufSess.Tag.AskHandleFromTag(ThisList(i).Tag, HandleStr)
            SetFillAttrib(ThisObj, ThisTitle & "_" & i.ToString, HandleStr)
        Next
    End Sub

    ''' <summary>
    ''' Reads back what SetFillHandleAttrib wrote; objects that no longer exist are left out.
    ''' </summary>
    Private Sub GetFillHandleAttrib(ByVal ThisObj As NXObject, ByVal ThisTitle As String, ByRef ThisList() As NXObject, ByRef ThisIndex As Integer)
        ThisList = Nothing
        ThisIndex = -1
        Dim AllIndex As Integer = -1
        ' A missing _AllIndex leaves AllIndex at -1, so the loop reads nothing and the list comes
        ' back Nothing with index -1.
        If GetFillAttrib(ThisObj, ThisTitle & "_AllIndex") IsNot Nothing Then AllIndex = CInt(Val(GetFillAttrib(ThisObj, ThisTitle & "_AllIndex")))
        Dim ThisTag As Tag
        For i As Integer = 0 To AllIndex
            ' Appending "" turns a missing entry into an empty string before the handle is looked
            ' up.
            ThisTag = GetTagFromHandleStr(GetFillAttrib(ThisObj, ThisTitle & "_" & i.ToString) & "")
            ' Lookups that give Null are skipped and the list closes up. For example, three saved
            ' handles with the middle object deleted come back as a two-element list, index 1.
            If ThisTag <> NXOpen.Tag.Null Then
                ThisIndex += 1
                ReDim Preserve ThisList(ThisIndex)
                ThisList(ThisIndex) = CType(NXObjectManager.Get(ThisTag), NXObject)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keeps the fill's parameters on its first curve: the dialog values, the spacing type, the
    ''' linked text lines and the picked boundary, pattern and ready-made curves, so that editing or
    ''' a text update rebuilds the same fill (GetCurveAttribute reads them).
    ''' </summary>
    Private Sub SetCurveAttribute_FillCurve(ByVal ThisCurveTag As Tag)
        Dim ThisObj As NXObject = CType(NXObjectManager.Get(ThisCurveTag), NXObject)
        For Each ThisControl As Control In FillParamControls()
            ' Text boxes store their text. Every other control in the list is a radio button or a
            ' check box, whose Checked state is stored instead.
            If TypeOf ThisControl Is TextBox Then
                SetFillAttrib(ThisObj, ThisControl.Name, ThisControl.Text)
            Else
                ' The cast to Object makes .Checked late-bound under Option Strict Off, so one
                ' line serves both RadioButton and CheckBox.
                SetFillAttrib(ThisObj, ThisControl.Name, CType(ThisControl, Object).Checked.ToString)
            End If
        Next
        ' The type and angle are stored from the fill fields as they are now, not from the
        ' controls. GetCurveAttribute uses FillLineType as the marker that a curve holds
        ' parameters at all.
        SetFillAttrib(ThisObj, "FillLineType", CharFillLineType.ToString)
        SetFillAttrib(ThisObj, "FillLineAngle", TheFillLineAngle.ToString)
        ' A SelectedIndex of -1 is stored as "-1" when no spacing location was chosen.
        SetFillAttrib(ThisObj, ComboBox_DistLocation.Name, ComboBox_DistLocation.SelectedIndex.ToString)
        SetFillAttrib(ThisObj, "FillCurveUnitDistType", FillCurveUnitDistType.ToString)
        ' Text links are stored by group name and curve title, not by handle. The redrawn text
        ' curves, which are new objects, are then still found by GetTextCurveBoundary.
        SetFillAttrib(ThisObj, "TextLink_AllIndex", TheTextFillCenterLineIndex.ToString)
        For i As Integer = 0 To TheTextFillCenterLineIndex
            SetFillAttrib(ThisObj, "TextLinkGroupName_" & i.ToString, TheTextFillCenterLineNameStruct(i).TextGroupName)
            SetFillAttrib(ThisObj, "TextLinkMainTitle_" & i.ToString, TheTextFillCenterLineNameStruct(i).MainTitle)
        Next
        ' The three picked lists are stored as handles, each under its own title prefix, so
        ' GetCurveAttribute can restore them separately.
        SetFillHandleAttrib(ThisObj, "Boundary", TheSelectFillBoundaryObj, TheFillBoundaryIndex)
        SetFillHandleAttrib(ThisObj, "UserCurve", LocalUserDefineObj, LocalUserDefineIndex)
        SetFillHandleAttrib(ThisObj, "ExistCurve", LocalExistFillCurveObj, LocalExistFillCurveIndex)
    End Sub

    ''' <summary>
    ''' Puts the parameters SetCurveAttribute_FillCurve kept on a fill curve back into the dialog
    ''' and the fill state, ready for 更新. A curve without them changes nothing.
    ''' </summary>
    Public Sub GetCurveAttribute(ByVal ThisCurveTag As Tag)
        ' A Null tag, for instance when no group member carried parameters in BtnUpdate_Click,
        ' leaves the dialog as it is.
        If ThisCurveTag = NXOpen.Tag.Null Then Exit Sub
        Dim ThisObj As NXObject = CType(NXObjectManager.Get(ThisCurveTag), NXObject)
        If GetFillAttrib(ThisObj, "FillLineType") Is Nothing Then Exit Sub
        Dim ThisValue As String
        For Each ThisControl As Control In FillParamControls()
            ThisValue = GetFillAttrib(ThisObj, ThisControl.Name)
            ' A control with no saved value keeps its current value, so fills saved with fewer
            ' controls still load.
            If ThisValue Is Nothing Then Continue For
            If TypeOf ThisControl Is TextBox Then
                ThisControl.Text = ThisValue
            ElseIf TypeOf ThisControl Is CheckBox Then
                ' Boolean.ToString gives "True" or "False", so a search for "true" in lower case
                ' reads it back.
                CType(ThisControl, CheckBox).Checked = ThisValue.ToLower.Contains("true")
            ElseIf ThisValue.ToLower.Contains("true") Then
                CType(ThisControl, RadioButton).Checked = True
            End If
        Next
        ThisValue = GetFillAttrib(ThisObj, ComboBox_DistLocation.Name)
        ' Only the upper bound is checked. A stored "-1" sets SelectedIndex to -1, which clears
        ' the selection.
        If ThisValue IsNot Nothing AndAlso CInt(Val(ThisValue)) < ComboBox_DistLocation.Items.Count Then ComboBox_DistLocation.SelectedIndex = CInt(Val(ThisValue))
        ThisValue = GetFillAttrib(ThisObj, "FillCurveUnitDistType")
        If ThisValue IsNot Nothing Then FillCurveUnitDistType = CInt(Val(ThisValue))
        ' Called after FillCurveUnitDistType is restored, so the distance or angle box that
        ' becomes visible matches the restored type.
        ShowUnitDistType()
        TheTextFillCenterLineIndex = -1
        ' With no TextLink_AllIndex the index stays -1 and all links are cleared. Otherwise the
        ' stored names overwrite entries from 0 upward.
        If GetFillAttrib(ThisObj, "TextLink_AllIndex") IsNot Nothing Then TheTextFillCenterLineIndex = CInt(Val(GetFillAttrib(ThisObj, "TextLink_AllIndex")))
        For i As Integer = 0 To TheTextFillCenterLineIndex
            TheTextFillCenterLineNameStruct(i).TextGroupName = GetFillAttrib(ThisObj, "TextLinkGroupName_" & i.ToString)
            TheTextFillCenterLineNameStruct(i).MainTitle = GetFillAttrib(ThisObj, "TextLinkMainTitle_" & i.ToString)
        Next
        ' Each list is rebuilt from current objects. Picked curves deleted since the fill was made
        ' are left out, and their index counts drop to match.
        GetFillHandleAttrib(ThisObj, "Boundary", TheSelectFillBoundaryObj, TheFillBoundaryIndex)
        GetFillHandleAttrib(ThisObj, "UserCurve", LocalUserDefineObj, LocalUserDefineIndex)
        GetFillHandleAttrib(ThisObj, "ExistCurve", LocalExistFillCurveObj, LocalExistFillCurveIndex)
        ' The remove button is available only while at least one text link is loaded.
        BtnRemoveTextCurve.Enabled = (TheTextFillCenterLineIndex >= 0)
    End Sub
#End Region

#Region "窗口"
    ''' <summary>
    ''' The main window is hidden while the dialog is open (a hidden update restores it itself).
    ''' A new dialog starts a new fill with no boundary picked.
    ''' </summary>
    Private Sub FormCharFillCurve_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The main form is both disabled and hidden. FormClosed re-shows it outside its Try, so it
        ' comes back even if the close-time steps fail.
        TheMainForm.Enabled = False
        TheMainForm.Visible = False
        ' The WCS as it is on opening is kept in LocalWcsTag, and FormClosed sets it back.
        ufSess.Csys.AskWcs(LocalWcsTag)
        ' TheFillColor becomes the part's colour index closest to FillColorRgb.
        ufSess.Disp.AskClosestColor(0, FillColorRgb, 1, TheFillColor)
        ' Every opening clears the picked boundary, text links and fill name. TheFillCurveBaseName
        ' being empty means the next 更新 makes a new fill.
        TheFillBoundaryIndex = -1
        TheSelectFillBoundaryObj = Nothing
        TheTextFillCenterLineIndex = -1
        TheTextFillBoundaryIndex = -1
        TheTextFillBoundary = Nothing
        TheFinallyFillBoundaryCurveIndex = -1
        TheFillCurveBaseName = ""
        ' The angle and spacing location come from fields that FormClosed saved. A new dialog
        ' therefore starts with the last values used.
        TextBox_Angle.Text = TheFillLineAngle.ToString
        TextBoxFillDistRad.Text = TheDistSpecifyRadStr
        ' The saved location is applied only when it is a valid index for the combo's items.
        If TheDistLocation >= 0 And TheDistLocation < ComboBox_DistLocation.Items.Count Then ComboBox_DistLocation.SelectedIndex = TheDistLocation
        ' The arrangement centre starts as the main form's X/Y/Z.
        TextBox_X.Text = TheMainForm.TextBox_X.Text
        TextBox_Y.Text = TheMainForm.TextBox_Y.Text
        TextBox_Z.Text = TheMainForm.TextBox_Z.Text
        ' The distance and angle boxes share one position. ShowUnitDistType and
        ' SetFillTypeControls make sure only one of each pair is shown.
        TextBox_UnitAngle.Location = TextBox_UnitDist.Location
        TextBox_AngleDelat.Location = TextBox_DistDelat.Location
        ShowUnitDistType()
        SetFillTypeControls()
    End Sub

    Private Sub FormCharFillCurve_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The preview sheet is removed before anything else, so closing never leaves it in the
        ' part.
        DeletePreviewObj()
        ' Errors in the steps below are ignored so that the main form is always restored
        ' afterwards.
        Try
            ' These values are kept in the fill fields so the next FormCharFillCurve_Load can show
            ' them again.
            GetFinalFillAngle()
            If ComboBox_DistLocation.SelectedIndex >= 0 Then TheDistLocation = ComboBox_DistLocation.SelectedIndex
            TheDistSpecifyRadStr = TextBoxFillDistRad.Text
            ufSess.Csys.SetWcs(LocalWcsTag)
            ' A part cleanup with TurnOffHighlighting removes whatever highlighting the preview
            ' and the check boxes left on.
            Dim ThisCleanup As PartCleanup = TheSess.NewPartCleanup
            ThisCleanup.TurnOffHighlighting = True
            ThisCleanup.DoCleanup()
            ThisCleanup.Dispose()
        Catch ex As Exception
        End Try
        TheMainForm.Visible = True
        TheMainForm.Enabled = True
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ends this fill: the next 更新 makes a new fill instead of replacing the last one.
    ''' </summary>
    Private Sub Btn_ReSelect_Click(sender As Object, e As EventArgs) Handles Btn_ReSelect.Click
        DeletePreviewObj()
        ' Highlighting is switched off while the lists still hold the objects. Once they are
        ' cleared, HighLightObj can no longer reach those objects.
        HighLightObj(TheSelectFillBoundaryObj, TheFillBoundaryIndex, 0)
        HighLightObj(TheTextFillBoundary, TheTextFillBoundaryIndex, 0)
        HighLightObj(LocalUserDefineObj, LocalUserDefineIndex, 0)
        HighLightObj(LocalExistFillCurveObj, LocalExistFillCurveIndex, 0)
        ' Dropping ThisOutProjCurve and the base name ends the link to the fill being edited, so
        ' the next 更新 makes a new fill.
        ThisOutProjCurve = Nothing
        ThisOutProjCurveNum = -1
        TheFillCurveBaseName = ""
        TheFillBoundaryIndex = -1
        TheSelectFillBoundaryObj = Nothing
        TheTextFillCenterLineIndex = -1
        TheTextFillBoundaryIndex = -1
        TheFinallyFillBoundaryCurveIndex = -1
        LocalUserDefineObj = Nothing
        LocalUserDefineIndex = -1
        LocalExistFillCurveObj = Nothing
        LocalExistFillCurveIndex = -1
        BtnRemoveTextCurve.Enabled = False
        ' Unchecking fires each CheckedChanged handler. Because the lists are now empty, they
        ' switch nothing back on.
        ChkPrev.Checked = False
        ChkPrveTextCurve.Checked = False
        CheckBoxHilight.Checked = False
        CheckBoxShowExistCurve.Checked = False
    End Sub
#End Region

#Region "选择曲线"
    ''' <summary>
    ''' Hides the dialog while NX asks for a pick; RestoreAfterPick shows it again if it was shown
    ''' (a fill updated with the text runs with the dialog hidden).
    ''' </summary>
    Private Function HideForPick() As Boolean
        ' The previous visibility is returned so RestoreAfterPick shows the dialog again only if
        ' it was visible before.
        HideForPick = Me.Visible
        Me.Enabled = False
        Me.Visible = False
    End Function

    Private Sub RestoreAfterPick(ByVal WasVisible As Boolean)
        Me.Visible = WasVisible
        Me.Enabled = True
        ' BringToFront returns focus to the dialog after NX has had it for the pick.
        If WasVisible Then Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Lets the user pick curves (lines, arcs, splines, conics), with the dialog hidden meanwhile.
    ''' </summary>
    Private Function SelectFillCurves(ByVal ThisTitle As String, ByRef ThisObj() As NXObject) As Boolean
        ' Six mask entries: lines, circles (arcs), splines and three conic subtypes. Only these
        ' curve kinds can be picked.
        Dim CurveMask(5) As Selection.MaskTriple
        CurveMask(0).Type = UFConstants.UF_line_type : CurveMask(0).Subtype = 0
        CurveMask(1).Type = UFConstants.UF_circle_type : CurveMask(1).Subtype = 0
        CurveMask(2).Type = UFConstants.UF_spline_type : CurveMask(2).Subtype = 0
        CurveMask(3).Type = UFConstants.UF_conic_type : CurveMask(3).Subtype = 3
        CurveMask(4).Type = UFConstants.UF_conic_type : CurveMask(4).Subtype = 2
        CurveMask(5).Type = UFConstants.UF_conic_type : CurveMask(5).Subtype = 4
        ' The output is cleared first, so a cancelled or failed pick leaves ThisObj as Nothing.
        ThisObj = Nothing
        Dim WasVisible As Boolean = HideForPick()
        ' Finally restores the dialog even when the selection call throws.
        Try
            ' Success needs a True result and at least one object, so an empty pick counts as a
            ' failure.
            Return SelectNXObjects(ThisTitle, True, CurveMask, ThisObj) AndAlso ThisObj IsNot Nothing AndAlso ThisObj.Length > 0
        Finally
            RestoreAfterPick(WasVisible)
        End Try
    End Function

    ''' <summary>
    ''' Adds the picked objects not yet in the list.
    ''' </summary>
    Private Sub AddToObjList(ByVal NewObj() As NXObject, ByRef ThisList() As NXObject, ByRef ThisIndex As Integer)
        ' Duplicates are found by Tag. Because the list grows inside the loop, repeats within
        ' NewObj are dropped as well. ThisIndex -1 with ThisList Nothing counts as an empty list.
        For Each ThisObj As NXObject In NewObj
            Dim Found As Boolean = False
            For i As Integer = 0 To ThisIndex
                If ThisList(i).Tag = ThisObj.Tag Then Found = True
            Next
            If Not Found Then
                ThisIndex += 1
                ReDim Preserve ThisList(ThisIndex)
                ThisList(ThisIndex) = ThisObj
            End If
        Next
    End Sub

    Private Sub RemoveFromObjList(ByVal OldObj() As NXObject, ByRef ThisList() As NXObject, ByRef ThisIndex As Integer)
        Dim KeepIndex As Integer = -1
        ' KeepList gets the old size up front and is trimmed after the loop. When ThisIndex is -1
        ' it starts as an empty array.
        Dim KeepList(ThisIndex) As NXObject
        Dim Removed As Boolean
        ' For example, removing B from [A, B, C] keeps A and C and ends with KeepIndex 1.
        For i As Integer = 0 To ThisIndex
            Removed = False
            For Each ThisObj As NXObject In OldObj
                If ThisObj.Tag = ThisList(i).Tag Then Removed = True
            Next
            If Not Removed Then
                KeepIndex += 1
                KeepList(KeepIndex) = ThisList(i)
            End If
        Next
        ' ReDim Preserve to KeepIndex trims the unused tail. When nothing is kept, the list is set
        ' to Nothing rather than an empty array, matching the index of -1.
        ReDim Preserve KeepList(KeepIndex)
        ThisIndex = KeepIndex
        ThisList = If(KeepIndex >= 0, KeepList, Nothing)
    End Sub

    Private Sub BtnSelectCurve_Click(sender As Object, e As EventArgs) Handles BtnSelectCurve.Click
        Dim NewObj() As NXObject = Nothing
        If Not SelectFillCurves("选择封闭轮廓曲线", NewObj) Then Exit Sub
        ' Select replaces the boundary, whereas BtnAddCurve_Click adds to it. The old curves are
        ' unhighlighted before they leave the list.
        HighLightObj(TheSelectFillBoundaryObj, TheFillBoundaryIndex, 0)
        TheSelectFillBoundaryObj = Nothing
        TheFillBoundaryIndex = -1
        AddToObjList(NewObj, TheSelectFillBoundaryObj, TheFillBoundaryIndex)
        ' Highlighting is re-applied to the new list according to the preview check box.
        ChkPrev_CheckedChanged(sender, e)
    End Sub

    Private Sub BtnAddCurve_Click(sender As Object, e As EventArgs) Handles BtnAddCurve.Click
        Dim NewObj() As NXObject = Nothing
        If Not SelectFillCurves("添加封闭轮廓曲线", NewObj) Then Exit Sub
        AddToObjList(NewObj, TheSelectFillBoundaryObj, TheFillBoundaryIndex)
        ChkPrev_CheckedChanged(sender, e)
    End Sub

    Private Sub BtnRemoveCurve_Click(sender As Object, e As EventArgs) Handles BtnRemoveCurve.Click
        Dim OldObj() As NXObject = Nothing
        If Not SelectFillCurves("移除封闭轮廓曲线", OldObj) Then Exit Sub
        ' The removed curves are unhighlighted directly because they leave the list. The ChkPrev
        ' refresh below can no longer reach them.
        HighLightObj(OldObj, OldObj.Length - 1, 0)
        RemoveFromObjList(OldObj, TheSelectFillBoundaryObj, TheFillBoundaryIndex)
        ChkPrev_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Links the text lines of the picked text curves (their group and curve title), so the fill
    ''' is rebuilt on the curves the text has after each update.
    ''' </summary>
    Private Sub AddTextCurveLink(ByVal NewObj() As NXObject)
        Dim GroupTag As Tag, GroupName As String = "", MainTitle As String
        Dim NotText As Integer = 0
        For Each ThisObj As NXObject In NewObj
            GroupTag = NXOpen.Tag.Null
            ' A text curve must belong to a group and carry the title attribute. Anything else is
            ' counted and reported after the loop.
            ufSess.Group.AskGroupOfTag(ThisObj.Tag, GroupTag)
            If GroupTag = NXOpen.Tag.Null OrElse Not ThisObj.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1) Then
                NotText += 1
                Continue For
            End If
            Try
                ' A group without a name makes AskName throw, and that curve is counted as not
                ' text. The link needs the name because GetTextCurveBoundary finds the group again
                ' by name.
                ufSess.Obj.AskName(GroupTag, GroupName)
            Catch ex As Exception
                NotText += 1
                Continue For
            End Try
            MainTitle = ThisObj.GetUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1).StringValue
            Dim Found As Boolean = False
            ' A link is identified by group name and title together. A second curve of the same
            ' text line adds nothing.
            For i As Integer = 0 To TheTextFillCenterLineIndex
                If StrComp(TheTextFillCenterLineNameStruct(i).TextGroupName, GroupName) = 0 AndAlso
                   StrComp(TheTextFillCenterLineNameStruct(i).MainTitle, MainTitle) = 0 Then Found = True
            Next
            ' New links stop silently once the fixed-size name array is full.
            If Not Found AndAlso TheTextFillCenterLineIndex < UBound(TheTextFillCenterLineNameStruct) Then
                TheTextFillCenterLineIndex += 1
                TheTextFillCenterLineNameStruct(TheTextFillCenterLineIndex).TextGroupName = GroupName
                TheTextFillCenterLineNameStruct(TheTextFillCenterLineIndex).MainTitle = MainTitle
            End If
        Next
        ' One message reports how many picked curves could not be linked, rather than one message
        ' per curve.
        If NotText > 0 Then
            MsgBox("有" & NotText.ToString & "条曲线不是本软件生成的文字曲线(或没有创建CAM关联信息)，不能作为关联边界！请作为非关联边界选择。",
                   MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Exclamation, "提示")
        End If
        BtnRemoveTextCurve.Enabled = (TheTextFillCenterLineIndex >= 0)
        ' The text boundary is re-read and re-highlighted at once, according to the preview check
        ' box.
        ChkPrveTextCurve_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub BtnSelectTextCurve_Click(sender As Object, e As EventArgs) Handles BtnSelectTextCurve.Click
        Dim NewObj() As NXObject = Nothing
        If Not SelectFillCurves("选择字体封闭轮廓曲线", NewObj) Then Exit Sub
        ' The old text boundary is unhighlighted before the links are replaced. Resetting the
        ' index below makes AddTextCurveLink overwrite the old entries from 0.
        HighLightObj(TheTextFillBoundary, TheTextFillBoundaryIndex, 0)
        TheTextFillCenterLineIndex = -1
        AddTextCurveLink(NewObj)
    End Sub

    Private Sub BtnAddTextCurve_Click(sender As Object, e As EventArgs) Handles BtnAddTextCurve.Click
        Dim NewObj() As NXObject = Nothing
        If Not SelectFillCurves("添加字体封闭轮廓曲线", NewObj) Then Exit Sub
        AddTextCurveLink(NewObj)
    End Sub

    ''' <summary>
    ''' Unlinks the text lines of the picked text curves.
    ''' </summary>
    Private Sub BtnRemoveTextCurve_Click(sender As Object, e As EventArgs) Handles BtnRemoveTextCurve.Click
        Dim OldObj() As NXObject = Nothing
        If Not SelectFillCurves("移除字体封闭轮廓曲线", OldObj) Then Exit Sub
        HighLightObj(TheTextFillBoundary, TheTextFillBoundaryIndex, 0)
        Dim MainTitle As String
        ' Picked curves without the title attribute are ignored here without a message.
        For Each ThisObj As NXObject In OldObj
            If Not ThisObj.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1) Then Continue For
            MainTitle = ThisObj.GetUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1).StringValue
            Dim KeepIndex As Integer = -1
            ' Links are compacted in place, keeping those whose title differs. Only the title is
            ' compared, so a matching title is dropped whatever its group. For example, [T1, T2,
            ' T3] minus T2 gives [T1, T3] with index 1.
            For i As Integer = 0 To TheTextFillCenterLineIndex
                If StrComp(TheTextFillCenterLineNameStruct(i).MainTitle, MainTitle) <> 0 Then
                    KeepIndex += 1
                    TheTextFillCenterLineNameStruct(KeepIndex) = TheTextFillCenterLineNameStruct(i)
                End If
            Next
            TheTextFillCenterLineIndex = KeepIndex
        Next
        BtnRemoveTextCurve.Enabled = (TheTextFillCenterLineIndex >= 0)
        ChkPrveTextCurve_CheckedChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Picks the curves that 任意曲线 repeats over the boundary.
    ''' </summary>
    Private Sub LabelSelectUseCurve_Click(sender As Object, e As EventArgs) Handles LabelSelectUseCurve.Click
        Dim NewObj() As NXObject = Nothing
        If Not SelectFillCurves("选择任意填充曲线", NewObj) Then Exit Sub
        HighLightObj(LocalUserDefineObj, LocalUserDefineIndex, 0)
        LocalUserDefineObj = Nothing
        LocalUserDefineIndex = -1
        AddToObjList(NewObj, LocalUserDefineObj, LocalUserDefineIndex)
        ' Checking this radio button switches the fill type to 任意曲线 and, through
        ' FillType_CheckedChanged, enables its controls.
        RdbUserDefine.Checked = True
        ' The new pattern curves are highlighted, or not, according to CheckBoxHilight.
        CheckBoxHilight_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Picks ready-made fill curves, which 已排好的曲线 projects into the boundary as they are.
    ''' </summary>
    Private Sub BtnSelectExistCurve_Click(sender As Object, e As EventArgs) Handles BtnSelectExistCurve.Click
        Dim NewObj() As NXObject = Nothing
        If Not SelectFillCurves("选择已排好的填充曲线", NewObj) Then Exit Sub
        HighLightObj(LocalExistFillCurveObj, LocalExistFillCurveIndex, 0)
        LocalExistFillCurveObj = Nothing
        LocalExistFillCurveIndex = -1
        AddToObjList(NewObj, LocalExistFillCurveObj, LocalExistFillCurveIndex)
        RdbSelectExitCurve.Checked = True
        CheckBoxShowExistCurve_CheckedChanged(sender, e)
    End Sub

    Private Sub LabelSelectCenPoint_Click(sender As Object, e As EventArgs) Handles LabelSelectCenPoint.Click
        ' The current box values are passed as the starting position. They are replaced only when
        ' the pick succeeds.
        Dim ThisPt() As Double = {Val(TextBox_X.Text), Val(TextBox_Y.Text), Val(TextBox_Z.Text)}
        Dim WasVisible As Boolean = HideForPick()
        Try
            If SelectWcsPosition("拾取排列中心点", ThisPt) Then
                TextBox_X.Text = ThisPt(0).ToString
                TextBox_Y.Text = ThisPt(1).ToString
                TextBox_Z.Text = ThisPt(2).ToString
            End If
        Finally
            RestoreAfterPick(WasVisible)
        End Try
    End Sub

    ''' <summary>
    ''' Two picked points give the angle offset about the arrangement centre (from the first to the
    ''' second); a fill already made is redrawn with it at once.
    ''' </summary>
    Private Sub LabelAngleDelat_Click(sender As Object, e As EventArgs) Handles LabelAngleDelat.Click
        Dim CenPt() As Double = {Val(TextBox_X.Text), Val(TextBox_Y.Text), Val(TextBox_Z.Text)}
        ' Both points start at the centre. AndAlso asks for the second point only after the first
        ' was picked.
        Dim Pt1() As Double = {CenPt(0), CenPt(1), CenPt(2)}
        Dim Pt2() As Double = {CenPt(0), CenPt(1), CenPt(2)}
        Dim GotPoints As Boolean
        Dim WasVisible As Boolean = HideForPick()
        Try
            GotPoints = SelectWcsPosition("角度偏移：捕捉第一点", Pt1) AndAlso SelectWcsPosition("角度偏移：捕捉第二点", Pt2)
        Finally
            RestoreAfterPick(WasVisible)
        End Try
        If Not GotPoints Then Exit Sub
        ' Atan2 gives each point's direction from the centre, and their difference is the offset.
        ' For example, with centre (0,0), Pt1 (10,0) and Pt2 (0,10), the offset is π/2 − 0, which
        ' is 90°. The difference is not wrapped, so it can lie anywhere in (-360°, 360°).
        Dim DelatAngle As Double = Atan2(Pt2(1) - CenPt(1), Pt2(0) - CenPt(0)) - Atan2(Pt1(1) - CenPt(1), Pt1(0) - CenPt(0))
        ' Converted to degrees and rounded to six decimals before it is shown.
        TextBox_AngleDelat.Text = Math.Round(DelatAngle * 180 / PI, 6).ToString
        ' ThisOutProjCurveNum >= 0 means a fill was already made or loaded in this dialog. It is
        ' then rebuilt at once with the new offset.
        If ThisOutProjCurveNum >= 0 Then BtnOk_Click(sender, e)
    End Sub
#End Region

#Region "亮显与预览"
    Private Sub ChkPrev_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPrev.CheckedChanged
        ' Mode 1 highlights and mode 0 unhighlights the picked boundary list.
        HighLightObj(TheSelectFillBoundaryObj, TheFillBoundaryIndex, If(ChkPrev.Checked, 1, 0))
    End Sub

    Private Sub ChkPrveTextCurve_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPrveTextCurve.CheckedChanged
        ' The old text curves are unhighlighted before the list is re-read. Curves the text has
        ' replaced would otherwise stay highlighted.
        HighLightObj(TheTextFillBoundary, TheTextFillBoundaryIndex, 0)
        If ChkPrveTextCurve.Checked Then
            Dim HasBoundary As Boolean
            ' The boundary is re-read from the part each time, so the highlight shows the text's
            ' current curves.
            GetTextCurveBoundary(HasBoundary)
            HighLightObj(TheTextFillBoundary, TheTextFillBoundaryIndex, 1)
        End If
    End Sub

    Private Sub CheckBoxHilight_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxHilight.CheckedChanged
        HighLightObj(LocalUserDefineObj, LocalUserDefineIndex, If(CheckBoxHilight.Checked, 1, 0))
    End Sub

    Private Sub CheckBoxShowExistCurve_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxShowExistCurve.CheckedChanged
        HighLightObj(LocalExistFillCurveObj, LocalExistFillCurveIndex, If(CheckBoxShowExistCurve.Checked, 1, 0))
    End Sub

    Private Sub DeletePreviewObj()
        ' With no preview sheet there is nothing to delete.
        If ThisPreviewExtrudeObj Is Nothing Then Exit Sub
        Try
            ' An invisible undo mark keeps the preview deletion out of the user's undo list. Any
            ' error, such as the sheet already being gone, is ignored.
            Dim markId As Session.UndoMarkId = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
            TheSess.UpdateManager.AddObjectsToDeleteList(ThisPreviewExtrudeObj)
            TheSess.UpdateManager.DoUpdate(markId)
        Catch ex As Exception
        End Try
        ' The reference is cleared even when deletion failed, so the next call does not try again.
        ThisPreviewExtrudeObj = Nothing
    End Sub

    ''' <summary>
    ''' Shows the region the fill will cover: the linked text curves and the picked curves are
    ''' closed into the fill sheet, which stays highlighted until the next preview or the close.
    ''' </summary>
    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        DeletePreviewObj()
        Dim HasBoundary As Boolean
        ' The text boundary is re-read only while links exist.
        If TheTextFillCenterLineIndex >= 0 Then GetTextCurveBoundary(HasBoundary)
        If TheFillBoundaryIndex = -1 And TheTextFillBoundaryIndex = -1 Then
            MsgBox("还没有选择轮廓曲线！", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "警告")
            Exit Sub
        End If
        Dim BoundaryIndex As Integer = -1
        ' The upper bound is the sum of both counts minus one. For example, 3 picked curves (index
        ' 2) and 2 text curves (index 1) give upper bound 4, which is five slots.
        ReDim TheFinallyFillBoundaryCurveTag(TheFillBoundaryIndex + TheTextFillBoundaryIndex + 1)
        For i As Integer = 0 To TheFillBoundaryIndex
            BoundaryIndex += 1
            TheFinallyFillBoundaryCurveTag(BoundaryIndex) = TheSelectFillBoundaryObj(i).Tag
        Next
        For i As Integer = 0 To TheTextFillBoundaryIndex
            BoundaryIndex += 1
            TheFinallyFillBoundaryCurveTag(BoundaryIndex) = TheTextFillBoundary(i).Tag
        Next
        ' The combined index is kept for GetControlValue, which measures the boundary's box from
        ' these tags.
        TheFinallyFillBoundaryCurveIndex = BoundaryIndex
        Dim linTol As Double, angTol As Double
        ' UseCustomTolearnce chooses the dialog's own tolerances. Otherwise the modelling distance
        ' and angle tolerances are used.
        If UseCustomTolearnce Then
            linTol = TheLineTolearnce
            angTol = TheAngleTolearnce
        Else
            ufSess.Modl.AskDistanceTolerance(linTol)
            ufSess.Modl.AskAngleTolerance(angTol)
        End If
        Dim ZPt(2) As Double
        ' The sheet's Z level is the WCS Z at the midpoint of the first boundary curve.
        AskCurvePt(TheFinallyFillBoundaryCurveTag(0), 0.5, ZPt)
        MapACS_to_WCS(ZPt)
        Dim SheetFace() As Face = Nothing
        Dim CurveExtendValue As Double = Val(TextBox_CurveExtendValue.Text)
        ' The same extend value is passed for both sides of the sheet. A False result means the
        ' curves could not be made into a sheet, and the user is told what the boundary must
        ' satisfy.
        If CreateFillCurveSheetByExtrusionOnlyForAuto(TheFinallyFillBoundaryCurveTag, BoundaryIndex, linTol, angTol, False, SheetFace, ThisPreviewExtrudeObj, CurveExtendValue, CurveExtendValue, ZPt(2), False, False, 180, 0, 0) = False Then
            MsgBox("出现错误！所选的曲线必须封闭、成单链，不能出现多条曲线重合、相互交叉、间隙等情况", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "警告")
            Exit Sub
        End If
        ' The sheet faces stay highlighted while ThisPreviewExtrudeObj holds the sheet, until
        ' DeletePreviewObj removes it.
        If SheetFace IsNot Nothing Then HighLightObj(SheetFace, SheetFace.Length - 1, 1)
    End Sub
#End Region

#Region "填充类型"
    Private Sub ShowUnitDistType()
        ' Type 1 shows the angle box. Any other value shows the distance box.
        If FillCurveUnitDistType = 1 Then
            LabelDistOrAngleValue.Text = "间隔角度"
            TextBox_UnitAngle.Visible = True
            TextBox_UnitDist.Visible = False
        Else
            LabelDistOrAngleValue.Text = "间隔距离"
            TextBox_UnitAngle.Visible = False
            TextBox_UnitDist.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The spacing of radial lines and patterns is a distance or, when switched here, an angle.
    ''' </summary>
    Private Sub LabelDistOrAngleValue_Click(sender As Object, e As EventArgs) Handles LabelDistOrAngleValue.Click
        ' The value toggles between 0 and 1. Any value other than 1 becomes 1.
        FillCurveUnitDistType = If(FillCurveUnitDistType = 1, 0, 1)
        ShowUnitDistType()
    End Sub

    ''' <summary>
    ''' Enables what the chosen fill type uses.
    ''' </summary>
    Private Sub SetFillTypeControls()
        Dim FillType As Integer = GetFillLineTypeFromControl()
        ' The hatch angle applies only to parallel lines (0) and radial lines (2).
        TextBox_Angle.Enabled = (FillType = 0 Or FillType = 2)
        Label13.Enabled = TextBox_Angle.Enabled
        ' Spacing and offset apply to the four generated types (0 to 3). 已排好的曲线 (4) uses the
        ' picked curves unchanged.
        TextBox_UnitDist.Enabled = (FillType <= 3)
        TextBox_UnitAngle.Enabled = (FillType <= 3)
        LabelDistOrAngleValue.Enabled = (FillType <= 3)
        TextBox_DistDelat.Enabled = (FillType <= 3)
        LabelChar1.Enabled = (FillType <= 3)
        ' Radial lines start at an angle offset (picked with **), the others at a distance offset.
        TextBox_AngleDelat.Visible = (FillType = 2)
        LabelAngleDelat.Visible = (FillType = 2)
        TextBox_DistDelat.Visible = (FillType <> 2)
        LabelChar1.Text = If(FillType = 2, "角度偏移", "距离偏移")
        ' Disabling the combo raises EnabledChanged, which also updates Label8 and the radius box
        ' through ComboBox_DistLocation_SelectedIndexChanged.
        ComboBox_DistLocation.Enabled = (FillType <> 1 And FillType <> 4)
        ' The pattern-curve controls serve only 任意曲线 (3), and the ready-made-curve controls only
        ' 已排好的曲线 (4).
        LabelSelectUseCurve.Enabled = (FillType = 3)
        CheckBoxHilight.Enabled = (FillType = 3)
        CheckBoxFixedUserCurve.Enabled = (FillType = 3)
        BtnSelectExistCurve.Enabled = (FillType = 4)
        CheckBoxShowExistCurve.Enabled = (FillType = 4)
        CheckBoxBakToLayer.Enabled = (FillType = 4)
        TextBoxLayerForExistCurve.Enabled = (FillType = 4)
    End Sub

    Private Sub FillType_CheckedChanged(sender As Object, e As EventArgs) Handles RdBLine.CheckedChanged, RdbCircle.CheckedChanged,
            RdbRadLine.CheckedChanged, RdbUserDefine.CheckedChanged, RdbSelectExitCurve.CheckedChanged
        SetFillTypeControls()
    End Sub

    Private Sub ComboBox_DistLocation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_DistLocation.SelectedIndexChanged,
            ComboBox_DistLocation.EnabledChanged
        Label8.Enabled = ComboBox_DistLocation.Enabled
        ' The radius box is enabled only for the fourth entry (index 3), and only while the combo
        ' itself is enabled.
        TextBoxFillDistRad.Enabled = ComboBox_DistLocation.Enabled And ComboBox_DistLocation.SelectedIndex = 3
        Label2.Enabled = TextBoxFillDistRad.Enabled
    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        ' Help text only; it changes no state.
        MsgBox("间距位置：径向线、任意曲线阵列时，间隔距离在哪个半径上量取。" & vbCrLf & vbCrLf &
               "中径：填充边界到排列中心的最近和最远距离的平均值；" & vbCrLf &
               "内径：最近距离；外径：最远距离；指定半径：下面输入的半径(可以是表达式)。",
               MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        MsgBox("填充宽度增量(弧长)：在填充边界两侧附加的填充范围(沿圆弧量取)，" &
               "保证边界两端也被填满。单字排布时加在文字宽度上，圆弧阵列时用于计算填充角度。",
               MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    Private Sub LabelDistRem_Click(sender As Object, e As EventArgs) Handles LabelDistRem.Click
        MsgBox("注意：任意曲线阵列时，只选一条直线作为填充曲线时，间隔距离是相邻直线之间的垂直距离；" &
               "选择多条曲线时，间隔距离是相邻两组曲线沿排列方向的距离。",
               MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub
#End Region

#Region "删除和编辑已有填充"
    ''' <summary>
    ''' Picks one curve of an existing fill and returns its fill group, or Nothing with the message
    ''' when the pick is not a fill made here.
    ''' </summary>
    Private Function PickFillCurveGroup(ByVal ThisMessage As String) As Group
        Dim NewObj() As NXObject = Nothing
        If Not SelectFillCurves(ThisMessage, NewObj) Then Return Nothing
        Dim GroupTag As Tag = NXOpen.Tag.Null
        ' Only the first picked curve is used to find the fill group.
        ufSess.Group.AskGroupOfTag(NewObj(0).Tag, GroupTag)
        Dim FillGroup As Group = Nothing
        If GroupTag <> NXOpen.Tag.Null Then FillGroup = CType(NXObjectManager.Get(GroupTag), Group)
        ' Only a group carrying the TheFillCurveGroup_ID attribute is accepted as a fill.
        ' Ungrouped curves and other groups get the message.
        If FillGroup Is Nothing OrElse Not FillGroup.HasUserAttribute("TheFillCurveGroup_ID", NXObject.AttributeType.String, -1) Then
            MsgBox("选择的不是本软件创建的填充图案！", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Exclamation, "提示")
            Return Nothing
        End If
        Return FillGroup
    End Function

    ''' <summary>
    ''' Deletes a picked fill: its curves and its group. The text groups that listed it drop it at
    ''' their next update, when the group name no longer finds it.
    ''' </summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        Dim FillGroup As Group = PickFillCurveGroup("选择要删除的填充图案")
        If FillGroup Is Nothing Then Exit Sub
        Dim MemberTag() As Tag = Nothing, MemberNum As Integer = 0
        ufSess.Group.AskGroupData(FillGroup.Tag, MemberTag, MemberNum)
        ' With MemberNum 0 this is an empty array, and the If below skips deleting members.
        Dim MemberObj(MemberNum - 1) As NXObject
        For i As Integer = 0 To MemberNum - 1
            MemberObj(i) = CType(NXObjectManager.Get(MemberTag(i)), NXObject)
            ' A fill being edited in this dialog is gone as well.
            For k As Integer = 0 To ThisOutProjCurveNum
                If ThisOutProjCurve(k).Tag = MemberTag(i) Then
                    ThisOutProjCurve = Nothing
                    ThisOutProjCurveNum = -1
                    Exit For
                End If
            Next
        Next
        Try
            ' A visible undo mark lets the user undo the deletion. Errors are shown rather than
            ' ignored.
            Dim markId As Session.UndoMarkId = TheSess.SetUndoMark(Session.MarkVisibility.Visible, "删除填充图案")
            If MemberNum > 0 Then TheSess.UpdateManager.AddObjectsToDeleteList(MemberObj)
            TheSess.UpdateManager.AddToDeleteList(FillGroup)
            TheSess.UpdateManager.DoUpdate(markId)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Exclamation, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Picks an existing fill and loads it for editing: its parameters come back into the dialog,
    ''' and the next 更新 replaces its curves under the same name.
    ''' </summary>
    Private Sub BtnUpdate_Click(sender As Object, e As EventArgs) Handles BtnUpdate.Click
        Dim FillGroup As Group = PickFillCurveGroup("选择现有填充图案")
        If FillGroup Is Nothing Then Exit Sub
        Dim MemberTag() As Tag = Nothing, MemberNum As Integer = 0
        ufSess.Group.AskGroupData(FillGroup.Tag, MemberTag, MemberNum)
        ' Every member of the group becomes the fill being edited, and the next 更新 replaces them.
        ThisOutProjCurveNum = MemberNum - 1
        ReDim ThisOutProjCurve(ThisOutProjCurveNum)
        Dim ParamCurveTag As Tag = NXOpen.Tag.Null
        For i As Integer = 0 To ThisOutProjCurveNum
            ThisOutProjCurve(i) = CType(NXObjectManager.Get(MemberTag(i)), NXObject)
            ' The first member carrying FillLineType supplies the parameters. If no member has it,
            ' ParamCurveTag stays Null and GetCurveAttribute leaves the dialog unchanged.
            If ParamCurveTag = NXOpen.Tag.Null AndAlso ThisOutProjCurve(i).HasUserAttribute(FillAttribPrefix & "FillLineType", NXObject.AttributeType.String, -1) Then ParamCurveTag = MemberTag(i)
        Next
        Dim GroupName As String = ""
        ufSess.Obj.AskName(FillGroup.Tag, GroupName)
        ' Replace removes every "_Group" in the name. For example, "Fill3_Group" gives the base
        ' name "Fill3", under which the rebuilt fill is made.
        TheFillCurveBaseName = GroupName.Replace("_Group", "")
        GetCurveAttribute(ParamCurveTag)
        ' Re-reads the restored angle text into TheFillLineAngle and folds it into (-180°, 180°].
        GetFinalFillAngle()
    End Sub
#End Region

End Class
