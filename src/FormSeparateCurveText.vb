' Lays out a line of curve text around a circle: the selected curves are split into characters and
' copied, and each copy is scaled and moved onto a circle whose centre comes from the main form.
' Selection handlers fill the shared tag list and the line vector and point, then preview the
' character frames as temporary graphics. The reset and reposition buttons call
' UpdateLineCurveText, which first deletes the previous run's objects against the undo mark set on
' load. Results are grouped with user attributes that GetControlParamFromGroupAttrib reads back
' when an existing group is picked, and dialog values persist in an ini file between sessions.
Option Compare Text
Option Strict Off
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Selection
Imports System
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Math
Imports System.IO


''' <summary>
''' Dialog that holds the selection state for one relayout; it hides the main form while open, and
''' for each pick it disables and hides itself so the user can work in the NX window.
''' </summary>
Public Class FormSeparateCurveText
    ''' <summary>
    ''' Name given to the result group. It is emptied on a fresh selection, so the next run
    ''' generates a timestamped name, and copied from a picked existing group, so reruns keep that
    ''' group's name.
    ''' </summary>
    Public LocalGroupName As String
    ''' <summary>
    ''' Tags of the selected original curves, valid from index 0 to LocalIniTextCurveIndex. The
    ''' preview splits these directly, while a run splits copies of them and stores their handles on
    ''' the group.
    ''' </summary>
    Public LocalIniSelectedNXObjTag As Tag() = Nothing
    ''' <summary>
    ''' Receives the copies made from the originals at the start of each run; those copies are
    ''' recoloured, relayered, split and moved, and they become the group's members.
    ''' </summary>
    Dim LocalIniTextCurveTag() As Tag
    ''' <summary>
    ''' Last valid index into the tag arrays, so the count is this value plus one; -1 means nothing
    ''' is selected, and both run and preview then stop with a message.
    ''' </summary>
    Public LocalIniTextCurveIndex As Integer
    ''' <summary>
    ''' Direction of the text line, global X by default on load. The split into characters uses it,
    ''' and it is drawn as a cone at LocalLinePt.
    ''' </summary>
    Public LocalLineVect(2) As Double
    ''' <summary>
    ''' Reference point on the text line, used by the split together with the direction; both are
    ''' saved in the ini file and on the result group.
    ''' </summary>
    Public LocalLinePt(2) As Double
    ''' <summary>
    ''' Circle centre read from the main form's coordinate boxes; in this form only the face-normal
    ''' scale computation fills it.
    ''' </summary>
    Public LocalCenter(2) As Double
    ''' <summary>
    ''' Factor applied to every character's height scale, between 0 and 1 when computed. It is reset
    ''' to 1 at each run and only changes when the face-normal option is on and the run is a reset.
    ''' </summary>
    Public LocalNormalScale As Double
    ''' <summary>
    ''' Invisible undo mark set on load; UpdateLineCurveText passes it to the update manager when it
    ''' deletes the previous result.
    ''' </summary>
    Public LocalUndoMarkId_SeparateText As Session.UndoMarkId

    ''' <summary>
    ''' Runs each time the form regains focus and closes it when NX has no display part, has no open
    ''' parts, or shows a display part other than the one the tool was started from; any exception
    ''' in these checks is ignored.
    ''' </summary>
    Private Sub FormSeparateCurveText_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If TheSess.Parts.Display Is Nothing Then
                TheFlagForm.Close()
                Me.Close()
                Exit Sub
            End If
            '***********************************
            If ufSess.Part.AskNumParts <= 0 Then
                TheFlagForm.Dispose()
                Me.Close()
                Exit Sub
            End If
            '****************************
            If ufSess.Part.AskDisplayPart <> TheStartPartTag Then
                TheNXOpen_UI.NXMessageBox.Show("报警信息", NXOpen.NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" & TheDisplayPartName & "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                TheFlagForm.Close()
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Hides and disables the main form for the life of this dialog. The defaults are set before
    ''' ReadInterFaceDate so that values saved in the ini file override them.
    ''' </summary>
    Private Sub FormSeparateCurveText_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TheMainForm.Enabled = False
        TheMainForm.Visible = False
        Me.BringToFront()
        LocalLineVect(0) = 1.0
        LocalLineVect(1) = 0.0
        LocalLineVect(2) = 0.0
        ' Starts with no text selected, so run and preview refuse to work until curves are picked.
        LocalIniTextCurveIndex = -1
        ' The update manager works against this mark when a run deletes the objects from the last
        ' run.
        LocalUndoMarkId_SeparateText = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "DeleteLastSeparateText")
        ' Clearing the delete list means the first run in this session deletes nothing.
        TheDeleteIndex = -1
        TheDeleteObj = Nothing
        ' Converts the RGB text colour into the nearest palette colour index in TheTextColor; a
        ' run applies that index to the copies when original colours are not kept.
        ufSess.Disp.AskClosestColor(0, TextColorRgb, 1, TheTextColor)
        Call ReadInterFaceDate()
    End Sub
    ''' <summary>
    ''' Saves the dialog values before re-enabling the main form; this also runs when BtnBack closes
    ''' the form.
    ''' </summary>
    Private Sub FormSeparateCurveText_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call SaveInterFaceDate()
        TheMainForm.Enabled = True
        TheMainForm.Visible = True
        TheMainForm.BringToFront()
    End Sub
    ''' <summary>
    ''' Hides the form while GetLineVector lets the user define the line, which overwrites both
    ''' LocalLineVect and LocalLinePt, then redraws the arrow. Errors are swallowed, and the Finally
    ''' block always brings the form back.
    ''' </summary>
    Private Sub LabelSelectVect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSelectVect.Click
        Me.Enabled = False
        Me.Visible = False
        Try
            GetLineVector("选择文字行的中心线矢量", LocalLineVect, LocalLinePt)
            LabelDisplayPointAndVect_Click(sender, e)
        Catch ex As Exception
        Finally
            Me.Enabled = True
            Me.Visible = True
            Me.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Picks only the reference point and leaves the direction as it is. If the pick fails, the
    ''' message says the current point stays in use, and the arrow and point are redrawn in both
    ''' cases.
    ''' </summary>
    Private Sub LabelSelectPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSelectPoint.Click
        Me.Enabled = False
        Me.Visible = False
        If SelectAcsPosition("选择排布参考点，该点对准排布圆上的角度点", LocalLinePt) = False Then
            MsgBox("没有指定参考点，将使用当前参考点！", MsgBoxStyle.Exclamation, "提示")
        End If
        LabelDisplayPointAndVect_Click(sender, e)
        Me.Enabled = True
        Me.Visible = True
        Me.Focus()
    End Sub
    ''' <summary>
    ''' Refresh clears earlier temporary graphics, then a cone is drawn at LocalLinePt along
    ''' LocalLineVect and the point is marked, so only the current state is on screen.
    ''' </summary>
    Private Sub LabelDisplayPointAndVect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelDisplayPointAndVect.Click
        ufSess.Disp.Refresh()
        ufSess.Disp.Conehead(-1, LocalLinePt, LocalLineVect, 0)
        ShowTempPoint(LocalLinePt)
    End Sub
    ''' <summary>
    ''' Computes LocalNormalScale as the cosine of the tilt between the Z axis and the surface
    ''' normal at the character position, handing the position to a GRIP program through text files.
    ''' Example: a normal of (0, 0.5, 0.866) is 30 degrees from Z, giving a scale of 0.866; a normal
    ''' of (0, 0, -1) is 180 degrees, folded to 0, so the scale stays 1. Any failure leaves the
    ''' scale at 1.
    ''' </summary>
    Private Sub Get_Y_ScaleByFaceNormal()
        Dim sr As StreamReader
        Dim RadValue As Double
        Dim RadAngle As Double
        Dim TheFaceNormal(2) As Double
        Dim TheNormalPt(2) As Double
        LocalNormalScale = 1.0
        Try
            Me.Enabled = False
            Me.Visible = False
            RadValue = Val(TextBoxRadius.Text)
            LocalCenter(0) = Val(TheMainForm.TextBox_X.Text)
            LocalCenter(1) = Val(TheMainForm.TextBox_Y.Text)
            LocalCenter(2) = Val(TheMainForm.TextBox_Z.Text)

            ' Angle of the layout point in radians: the dialog angle plus the main form's phase,
            ' both in degrees. The point lies on the circle at the centre's Z height; for example,
            ' angle 60, phase 30 and radius 100 about the origin give (0, 100, 0).
            RadAngle = PiDivBy180 * (Val(TextBoxAngle.Text) + Val(TheMainForm.TextBoxPhase.Text))
            TheNormalPt(0) = LocalCenter(0) + RadValue * Cos(RadAngle)
            TheNormalPt(1) = LocalCenter(1) + RadValue * Sin(RadAngle)
            TheNormalPt(2) = LocalCenter(2)
            ' The point is written to a file in TheVBtoGripPathName, one coordinate per line
            ' rounded to 12 decimals, before the GRIP program runs; any earlier file is
            ' overwritten.
            Dim NormalPointWriter As New System.IO.StreamWriter(TheVBtoGripPathName & "\NormalFacePointName.txt", False, System.Text.Encoding.Default)
            NormalPointWriter.WriteLine(Math.Round(TheNormalPt(0), 12))
            NormalPointWriter.WriteLine(Math.Round(TheNormalPt(1), 12))
            NormalPointWriter.WriteLine(Math.Round(TheNormalPt(2), 12))
            NormalPointWriter.Close()
            Try
                Dim TheParameters(0) As Object
                TheParameters(0) = "0"
                Try
                    ' A failure of the GRIP call itself is ignored; the read that follows decides
                    ' the outcome.
                    TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path & "\ValroNo\ArcText\FaceNormal.grx", TheParameters)
                Catch ex As Exception
                End Try
                ' The normal is expected one component per line; if the file is missing the read
                ' throws and the handler falls back to a scale of 1.
                sr = New StreamReader(TheVBtoGripPathName & "\NormalFaceValue.txt", System.Text.Encoding.Default)
                TheFaceNormal(0) = Val(sr.ReadLine())
                TheFaceNormal(1) = Val(sr.ReadLine())
                TheFaceNormal(2) = Val(sr.ReadLine())
                sr.Close()
                Dim TheCosAngle As Double
                ' VectAngle's radian result is converted to degrees, and an angle above 90 is
                ' folded to its supplement, so a normal pointing down gives the same tilt as one
                ' pointing up.
                TheCosAngle = VectAngle(0, 0, 1, TheFaceNormal(0), TheFaceNormal(1), TheFaceNormal(2)) * 180 / PI
                If TheCosAngle > 90 Then TheCosAngle = 180 - TheCosAngle
                ' The result file is deleted after a successful read, so a later failed GRIP run
                ' cannot hand this old normal to the next read; that read throws instead.
                If (File.Exists(TheVBtoGripPathName & "\NormalFaceValue.txt")) Then File.Delete(TheVBtoGripPathName & "\NormalFaceValue.txt")
                LocalNormalScale = Cos(PiDivBy180 * TheCosAngle)
            Catch ex As Exception
                LocalNormalScale = 1.0
            End Try
        Catch ex As Exception
            LocalNormalScale = 1.0
        Finally
            ' Visibility, focus and enabling are restored whether or not the computation worked.
            Me.Visible = True
            Me.BringToFront()
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' The reset line text button runs mode 0, which may recompute the face-normal scale and places
    ''' characters on the WCS circle.
    ''' </summary>
    Public Sub BtnSeparate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnResetLineText.Click
        UpdateLineCurveText(0)
    End Sub
    ''' <summary>
    ''' The reposition button runs mode 1, which places characters through GetCharNormalLineData and
    ''' writes per-curve and per-colour attributes.
    ''' </summary>
    Private Sub BtnRepositionLineText_Click(sender As Object, e As EventArgs) Handles BtnRepositionLineText.Click
        UpdateLineCurveText(1)
    End Sub
    ''' <summary>
    ''' Builds the circular layout in the part. It deletes the previous run's objects, copies the
    ''' originals, recolours and relayers the copies, splits them into characters and groups them.
    ''' It then shrinks each character by the line width and moves it from its own frame to a frame
    ''' on the circle. UpdateType 0 uses the WCS circle point mapped to absolute coordinates; 1 asks
    ''' GetCharNormalLineData for a point and axis and records attributes. Finally, all dialog
    ''' values and the original handles are stored on the group.
    ''' </summary>
    Private Sub UpdateLineCurveText(ByVal UpdateType As Integer)
        Dim TheCharSeparateStruct() As SeparateCurveTextStruct = Nothing
        Dim TheSeparateStructNum As Integer
        ' Half-width of the split frame: 0.95 of half the step length, so a step of 1.0 gives
        ' 0.475; it is raised below to at least twice the tolerance.
        Dim FrameDist As Double = 0.95 / 2 * Val(TextBoxStepLen.Text)
        Dim ClearnceDist As Double = Val(TextBoxClearnceDist.Text)
        Dim GroupTag As Tag
        Dim IniTextHandle As String = ""
        Dim TextWidthAngle As Double = Val(TextBoxAngle.Text)
        Dim TextPhaseAngle As Double = Val(TheMainForm.TextBoxPhase.Text)
        Dim TheCircCenPt(2) As Double
        TheCircCenPt(0) = Val(TheMainForm.TextBox_X.Text)
        TheCircCenPt(1) = Val(TheMainForm.TextBox_Y.Text)
        TheCircCenPt(2) = Val(TheMainForm.TextBox_Z.Text)

        Dim TheCircRad As Double = Val(TextBoxRadius.Text)
        Dim LineWidth As Double = Val(TextBoxLineWidth.Text)
        Dim XGap, XLen, YGap, YLen, ScaleX, ScaleY As Double
        Dim TheLineCurve As UFCurve.Line
        TheLineCurve = New UFCurve.Line()
        TheLineCurve.start_point = New Double(2) {}
        TheLineCurve.end_point = New Double(2) {}
        '---------------------------------------------------------------
        'LocalIniTextCurveIndex = -1 时 表明没有选择任何对象或没有 选择对象没有成功
        If LocalIniTextCurveIndex < 0 Then
            MsgBox("还没有选择直线文字！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "请选择直线文字")
            Exit Sub
        End If
        ' Radii below 0.5 are rejected before anything in the part changes.
        If TheCircRad < 0.5 Then
            MsgBox("排布半径过小，请更改！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "排布半径过小")
            Exit Sub
        End If
        ' Maps each colour index found on the character curves, used as a string key, to a
        ' sequential label string starting at 0.
        Dim AllColor As New Collection

        Dim TheDispProp As New UFObj.DispProps
        '*********************************
        Dim UseIniColor As Boolean = CheckBoxIniColor.Checked
        Dim IniTextCurveIndex, LayerLabel As Integer
        Dim DataIndex As Integer = 0
        Dim AllColorIndex As Integer = -1
        ' For each colour label, the running last index of curves with that colour; slots start at
        ' -1 so the first curve of a colour gets 0.
        Dim AllRedColorNum(256) As Integer
        Dim AllColorLabel As Integer = 0
        Dim IniCharxVect(2) As Double
        Dim IniCharyVect(2) As Double

        Dim NormWCS(2) As Double
        Dim CenPtStart(2) As Double
        Dim xVectStart(2) As Double
        Dim yVectStart(2) As Double
        IniCharxVect(0) = 1.0
        IniCharxVect(1) = 0.0
        IniCharxVect(2) = 0.0
        IniCharyVect(0) = 0.0
        IniCharyVect(1) = 1.0
        IniCharyVect(2) = 0.0
        NormWCS(0) = 0.0
        NormWCS(1) = 0.0
        NormWCS(2) = 1.0

        ' Angle on the circle, in radians, at which the current character's centre is placed.
        Dim CutTheta As Double = 0.0
        Dim TextReverseVect(2), NewxVect(2) As Double

        ' Output of GetCharNormalLineData, used only in mode 1: a flag, a point returned in
        ' GetCharCenXVect and an axis in GetCharCenYVect.
        Dim NeedGetCharCenter As Boolean = False
        Dim GetCharCenPt(2) As Double
        Dim GetCharCenXVect(2) As Double
        Dim GetCharCenYVect(2) As Double
        '以上为曲面参数相关
        Dim LineTolerance As Double = 0.0254

        ' The tolerance is either the user setting or the modelling distance tolerance; with a
        ' tolerance of 0.0254 the frame distance is at least 0.0508.
        If UseCustomTolearnce = True Then
            LineTolerance = TheLineTolearnce
        Else
            ufSess.Modl.AskDistanceTolerance(LineTolerance)
        End If
        If FrameDist < 2 * LineTolerance Then
            FrameDist = 2 * LineTolerance
        End If

        Try
            ' Objects recorded by the previous run are trimmed to TheDeleteIndex + 1 entries and
            ' deleted through the update manager against the load-time undo mark. Errors are
            ' ignored, and the index is reset so the same entries are not deleted again.
            If TheDeleteIndex >= 0 Then
                ReDim Preserve TheDeleteObj(TheDeleteIndex)
                TheSess.UpdateManager.AddObjectsToDeleteList(TheDeleteObj)
                TheSess.UpdateManager.DoUpdate(LocalUndoMarkId_SeparateText)
                TheDeleteIndex = -1
            End If
        Catch ex As Exception
        End Try
        LocalNormalScale = 1.0

        TheDeleteIndex = -1
        ' The delete list is reallocated with TheDeleteCurveCount + 1 empty slots. After this run
        ' it is trimmed to TheDeleteIndex + 1 entries, and the next run deletes exactly those
        ' entries.
        ReDim TheDeleteObj(0 To TheDeleteCurveCount)
        '---------------------------------------------------------------
        Dim UseSpecifyLayer As Boolean = RdbSpecify.Checked
        ' The layer box is converted implicitly and clamped to 1 through 256; for example, 0
        ' becomes 1 and 300 becomes 256.
        Dim LayerOption As Integer = TextBoxLayer.Text
        If LayerOption < 1 Then LayerOption = 1
        If LayerOption > 256 Then LayerOption = 256
        Dim WorkLayerId As Integer = 1
        ' Work layer, used for the copies and axis lines when the specify option is off.
        ufSess.Layer.AskWorkLayer(WorkLayerId)
        '---------------------------------------------------------------
        For LayerLabel = 0 To 256
            AllRedColorNum(LayerLabel) = -1
        Next
        ' The colour map starts empty on each run, so labels are numbered from 0 in the order
        ' colours are first met.
        AllColor.Clear()
        Try
            '---------------------------------------------------------------
            Call CopyNXObject(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, LocalIniTextCurveTag)
            For LayerLabel = 0 To LocalIniTextCurveIndex
                If UseIniColor = False Then
                    ufSess.Obj.SetColor(LocalIniTextCurveTag(LayerLabel), TheTextColor)
                End If
                If (UseSpecifyLayer = True) Then
                    ufSess.Obj.SetLayer(LocalIniTextCurveTag(LayerLabel), LayerOption)
                Else
                    ufSess.Obj.SetLayer(LocalIniTextCurveTag(LayerLabel), WorkLayerId)
                End If
            Next
            ' The face-normal scale is recomputed only in mode 0 with the option checked;
            ' otherwise it stays at the 1 set above.
            If CheckBoxUseNormalAngle.Checked = True And UpdateType = 0 Then
                Call Get_Y_ScaleByFaceNormal()
            End If
            ' Splits the copies into characters; each entry carries its curves, centre, x and y
            ' axes and extents. The final True differs from the preview call, which passes False
            ' and works on the originals.
            Call SeparateLineCurveText(LocalIniTextCurveTag, LocalIniTextCurveIndex, LocalLineVect, LocalLinePt, FrameDist, LineTolerance, Val(TextBoxLineTextSlantAngle.Text), TheCharSeparateStruct, TheSeparateStructNum, True)
            ufSess.Disp.Refresh()
            For CharLabel = 0 To TheSeparateStructNum
                ' Draws each character's frame with the clearance distance as margin, and records
                ' the colour of every curve so all labels are fixed before attributes are written.
                Call ShowCharDirectionAndFrame(TheCharSeparateStruct(CharLabel), Val(TextBoxLineTextSlantAngle.Text), ClearnceDist)
                For CurveLabel = 0 To TheCharSeparateStruct(CharLabel).CurveIndex
                    ufSess.Obj.AskDisplayProperties(TheCharSeparateStruct(CharLabel).CurveTag(CurveLabel), TheDispProp)
                    ' Example: curves coloured 186, 186 and 6 give the map 186 to label 0 and 6 to
                    ' label 1.
                    If AllColor.Contains(TheDispProp.color.ToString) = False Then
                        AllColorIndex += 1
                        AllColor.Add(AllColorIndex.ToString, TheDispProp.color.ToString, Nothing, Nothing)
                    End If
                Next
            Next
            ufSess.Disp.Conehead(-1, LocalLinePt, LocalLineVect, 0)
            ShowTempPoint(LocalLinePt)
            ' The group holds every copy made in this run; it gets a new timestamped name only
            ' when no name was carried over from a picked existing group.
            Call NX_GroupCleanup()
            ufSess.Group.CreateGroup(LocalIniTextCurveTag, LocalIniTextCurveIndex + 1, GroupTag)
            If LocalGroupName = "" Then LocalGroupName = SetNowTimeString() & "_Separate_L"
            ufSess.Obj.SetName(GroupTag, LocalGroupName)
            ' The group object is kept in TheSeparationTextGroupObj so attributes can be set on it
            ' below.
            TheSeparationTextGroupObj = DirectCast(NXObjectManager.Get(GroupTag), NXOpen.Group)
            For CharLabel = 0 To TheSeparateStructNum
                ' Characters that ended up with no curves are skipped entirely.
                If TheCharSeparateStruct(CharLabel).CurveIndex >= 0 Then
                    CenPtStart(0) = TheCharSeparateStruct(CharLabel).cPt_x
                    CenPtStart(1) = TheCharSeparateStruct(CharLabel).cPt_y
                    CenPtStart(2) = TheCharSeparateStruct(CharLabel).cPt_z
                    xVectStart(0) = TheCharSeparateStruct(CharLabel).xVect_x
                    xVectStart(1) = TheCharSeparateStruct(CharLabel).xVect_y
                    xVectStart(2) = TheCharSeparateStruct(CharLabel).xVect_z
                    yVectStart(0) = TheCharSeparateStruct(CharLabel).yVect_x
                    yVectStart(1) = TheCharSeparateStruct(CharLabel).yVect_y
                    yVectStart(2) = TheCharSeparateStruct(CharLabel).yVect_z
                    '************************************************
                    Call MoveObjByTwoCsys(CenPtStart, xVectStart, yVectStart, CenPtStart, IniCharxVect, IniCharyVect, TheCharSeparateStruct(CharLabel).CurveTag, TheCharSeparateStruct(CharLabel).CurveIndex)
                    ScaleX = 1.0
                    ScaleY = 1.0
                    ' Each extent is shrunk by one line width, but only when the remaining gap
                    ' exceeds 1.5 line widths. With height 10 and width 1 the gap is 9, so the
                    ' scale is 0.9; height 2 gives a gap of 1 and no scaling.
                    YLen = TheCharSeparateStruct(CharLabel).yrMaxReal - TheCharSeparateStruct(CharLabel).yrMinReal
                    YGap = YLen - LineWidth
                    If YGap > 1.5 * LineWidth Then ScaleY = YGap / YLen
                    XLen = TheCharSeparateStruct(CharLabel).xaMax - TheCharSeparateStruct(CharLabel).xaMin
                    XGap = XLen - LineWidth
                    If XGap > 1.5 * LineWidth Then ScaleX = XGap / XLen
                    ' The height scale also carries LocalNormalScale; depth is never scaled.
                    Call ScaleCurve(CenPtStart, ScaleX, LocalNormalScale * ScaleY, 1.0, TheCharSeparateStruct(CharLabel).CurveTag, TheCharSeparateStruct(CharLabel).CurveIndex)
                    Call MoveObjByTwoCsys(CenPtStart, IniCharxVect, IniCharyVect, CenPtStart, xVectStart, yVectStart, TheCharSeparateStruct(CharLabel).CurveTag, TheCharSeparateStruct(CharLabel).CurveIndex)

                    '获取字符定位点
                    CutTheta = PiDivBy180 * (TextWidthAngle + TextPhaseAngle) - (TheCharSeparateStruct(CharLabel).xaMin + TheCharSeparateStruct(CharLabel).xaMax) / 2 / TheCircRad

                    ' CutTheta is the start angle minus the character's mid-x divided by the
                    ' radius, so distance along the text line becomes arc length travelled
                    ' clockwise from the start angle. Example: angle 90, phase 0, mid-x 10 and
                    ' radius 100 give pi/2 - 0.1, about 84.3 degrees. TextReverseVect is the
                    ' outward radial unit direction at that angle.
                    TextReverseVect(0) = Math.Cos(CutTheta)
                    TextReverseVect(1) = Math.Sin(CutTheta)
                    TextReverseVect(2) = 0.0
                    ' The character's new x axis comes from the radial direction and WCS Z through
                    ' Vect1XtoVect2 and is normalised. The character's y axis will be the radial
                    ' direction, so its height points away from the centre.
                    Call Vect1XtoVect2(TextReverseVect, NormWCS, NewxVect)
                    Call UnitVect(NewxVect)
                    ' The character centre goes on the circle at that angle, at the centre's Z
                    ' height, since the radial direction has no Z part.
                    GetCharCenPt(0) = TheCircCenPt(0) + TheCircRad * TextReverseVect(0)
                    GetCharCenPt(1) = TheCircCenPt(1) + TheCircRad * TextReverseVect(1)
                    GetCharCenPt(2) = TheCircCenPt(2) + TheCircRad * TextReverseVect(2)
                    ' Both axes are converted from WCS to absolute coordinates. Mode 0 converts
                    ' the point as well, while mode 1 hands the WCS point to
                    ' GetCharNormalLineData.
                    Call MapVectWCS_to_ACS(NewxVect)
                    Call MapVectWCS_to_ACS(TextReverseVect)
                    If UpdateType = 0 Then
                        Call MapWCS_to_ACS(GetCharCenPt)
                    End If
                    If UpdateType = 1 Then
                        ' When the helper reports a result, its point becomes the character
                        ' centre, and the second axis of the target frame is rebuilt from the axis
                        ' it returns and the x axis.
                        Call GetCharNormalLineData(GetCharCenPt, NeedGetCharCenter, GetCharCenXVect, GetCharCenYVect)
                        If NeedGetCharCenter = True Then
                            GetCharCenPt(0) = GetCharCenXVect(0)
                            GetCharCenPt(1) = GetCharCenXVect(1)
                            GetCharCenPt(2) = GetCharCenXVect(2)
                            Call Vect1XtoVect2(GetCharCenYVect, NewxVect, TextReverseVect)
                            Call UnitVect(GetCharCenYVect)
                            ' Optional axis line from the character centre along the returned
                            ' axis, as long as the character's height and on the same layer as the
                            ' text. It is named, then added to the group and to the delete list
                            ' further down.
                            If DrawToolAxisLine = True Then
                                TheLineCurve.start_point(0) = GetCharCenXVect(0)
                                TheLineCurve.start_point(1) = GetCharCenXVect(1)
                                TheLineCurve.start_point(2) = GetCharCenXVect(2)
                                TheLineCurve.end_point(0) = GetCharCenXVect(0) + (TheCharSeparateStruct(CharLabel).yrMax - TheCharSeparateStruct(CharLabel).yrMin) * GetCharCenYVect(0)
                                TheLineCurve.end_point(1) = GetCharCenXVect(1) + (TheCharSeparateStruct(CharLabel).yrMax - TheCharSeparateStruct(CharLabel).yrMin) * GetCharCenYVect(1)
                                TheLineCurve.end_point(2) = GetCharCenXVect(2) + (TheCharSeparateStruct(CharLabel).yrMax - TheCharSeparateStruct(CharLabel).yrMin) * GetCharCenYVect(2)
                                ufSess.Curve.CreateLine(TheLineCurve, TheCharSeparateStruct(CharLabel).NormalLineTag)
                                If UseSpecifyLayer = True Then
                                    ufSess.Obj.SetLayer(TheCharSeparateStruct(CharLabel).NormalLineTag, LayerOption)
                                Else
                                    ufSess.Obj.SetLayer(TheCharSeparateStruct(CharLabel).NormalLineTag, WorkLayerId)
                                End If
                                ufSess.Obj.SetLineWidth(TheCharSeparateStruct(CharLabel).NormalLineTag, 2)
                                ufSess.Obj.SetFont(TheCharSeparateStruct(CharLabel).NormalLineTag, UFConstants.UF_OBJ_FONT_CENTERLINE)
                                ufSess.Obj.SetColor(TheCharSeparateStruct(CharLabel).NormalLineTag, TheCenterLineColor)
                                ufSess.Obj.SetName(TheCharSeparateStruct(CharLabel).NormalLineTag, "SeparationTextCurveCenter_LINE")
                            End If
                        End If
                    End If
                    ' Moves the character from its own frame to the frame built on the circle: the
                    ' computed centre, the new x axis and the radial or rebuilt axis.
                    Call MoveObjByTwoCsys(CenPtStart, xVectStart, yVectStart, GetCharCenPt, NewxVect, TextReverseVect, TheCharSeparateStruct(CharLabel).CurveTag, TheCharSeparateStruct(CharLabel).CurveIndex)

                    ' Mode 1 only. Each curve gets its character index with the rounded point and
                    ' axis, and the label of its colour. The group gets one attribute per curve,
                    ' keyed by colour label and running count, whose value is the curve's handle.
                    ' Example: the second curve of colour label 0 gets the key suffix _0_1.
                    If UpdateType = 1 Then
                        For DataIndex = 0 To TheCharSeparateStruct(CharLabel).CurveIndex
                            ufSess.Obj.AskDisplayProperties(TheCharSeparateStruct(CharLabel).CurveTag(DataIndex), TheDispProp)
                            ' The colour was collected above, so the lookup returns its label;
                            ' that label's running count is incremented before use.
                            LayerLabel = CInt(AllColor(TheDispProp.color.ToString).ToString)
                            AllRedColorNum(LayerLabel) += 1
                            '文字颜色存储完毕 开始设置属性
                            TheAttribInfo.Title = "SelbelixChar_CenPt_AxisVect"
                            TheAttribInfo.StringValue = CharLabel.ToString & "_" & Math.Round(GetCharCenXVect(0), 10).ToString & "_" & Math.Round(GetCharCenXVect(1), 10).ToString & "_" & Math.Round(GetCharCenXVect(2), 10).ToString & "_" & Math.Round(GetCharCenYVect(0), 8).ToString & "_" & Math.Round(GetCharCenYVect(1), 8).ToString & "_" & Math.Round(GetCharCenYVect(2), 8).ToString
                            Dim NewTextTag As NXObject = NXObjectManager.Get(TheCharSeparateStruct(CharLabel).CurveTag(DataIndex))
                            NewTextTag.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                            ufSess.Tag.AskHandleFromTag(TheCharSeparateStruct(CharLabel).CurveTag(DataIndex), IniTextHandle)
                            ' The display part's name inside the handle is replaced by a fixed
                            ' file name, so the stored string does not contain the actual part
                            ' name.
                            IniTextHandle = IniTextHandle.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")
                            '进行第一个属性设置
                            TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                            TheAttribInfo.StringValue = "Melbeto1968_OurTag_" & LayerLabel.ToString
                            NewTextTag.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                            '进行第二个属性设置
                            TheAttribInfo.Title = "Melbeto1968_OurTag_" & LayerLabel.ToString & "_" & AllRedColorNum(LayerLabel).ToString
                            TheAttribInfo.StringValue = IniTextHandle
                            TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                        Next
                    End If
                End If
            Next
            ' For each colour label, the group stores the last index of curves with that colour
            ' under an _AllIndex key, the same last-index-plus-entries layout that
            ' GetSeparationIniTextCurve reads.
            If UpdateType = 1 Then
                For DataIndex = 0 To AllColorIndex
                    TheAttribInfo.Title = "Melbeto1968_OurTag_" & DataIndex.ToString & "_AllIndex"
                    TheAttribInfo.StringValue = AllRedColorNum(DataIndex).ToString
                    TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                Next
                If DrawToolAxisLine = True Then
                    For CharLabel = 0 To TheSeparateStructNum
                        ' Only axis lines that exist are added to the group and recorded for
                        ' deletion by the next run.
                        If ufSess.Obj.AskStatus(TheCharSeparateStruct(CharLabel).NormalLineTag) = UFConstants.UF_OBJ_ALIVE Then
                            ufSess.Group.AddMemberToGroup(TheCharSeparateStruct(CharLabel).NormalLineTag, GroupTag)
                            Call CollectDeleteObj(TheCharSeparateStruct(CharLabel).NormalLineTag)
                        End If
                    Next
                End If
            End If
            ' Trims the delete list to what this run recorded; the next run deletes exactly these
            ' entries.
            ReDim Preserve TheDeleteObj(TheDeleteIndex)
            Try
                '---------------------------------------------------------------

                TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                ' LabelSelectExistSeparationText_Click checks the identifier attribute set here
                ' before it accepts a group. GetSeparationIniTextCurve reads back the last index
                ' and one handle per original curve.
                TheAttribInfo.StringValue = "TheSeparateReTransformText"
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TheSeparationText_AllIndex"
                TheAttribInfo.StringValue = LocalIniTextCurveIndex.ToString
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TheSeparationTextId"
                TheAttribInfo.StringValue = "This string is separated from line string"
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                Dim IniHandle As String = ""
                ' Handles of the originals, not of the copies, are stored, so editing an existing
                ' layout resplits the source text; the part name is replaced as for the curve
                ' handles.
                For DataIndex = 0 To LocalIniTextCurveIndex
                    ufSess.Tag.AskHandleFromTag(LocalIniSelectedNXObjTag(DataIndex), IniHandle)
                    IniHandle = IniHandle.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")
                    TheAttribInfo.Title = "TheSeparationText_" & DataIndex.ToString
                    TheAttribInfo.StringValue = IniHandle
                    TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                Next
                ' Dialog values are stored as raw text. Vector and point components use the
                ' invariant culture, so Val, which always expects a period as decimal separator,
                ' reads them back in GetControlParamFromGroupAttrib. Any failure silently skips
                ' the remaining attributes.
                TheAttribInfo.Title = "TextBoxStepLen"
                TheAttribInfo.StringValue = TextBoxStepLen.Text
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TextBoxRadius"
                TheAttribInfo.StringValue = TextBoxRadius.Text
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TextBoxAngle"
                TheAttribInfo.StringValue = TextBoxAngle.Text
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "CheckBoxUseNormalAngle"
                TheAttribInfo.StringValue = CheckBoxUseNormalAngle.Checked.ToString
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "LocalLineVect_X"
                TheAttribInfo.StringValue = LocalLineVect(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "LocalLineVect_Y"
                TheAttribInfo.StringValue = LocalLineVect(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "LocalLineVect_Z"
                TheAttribInfo.StringValue = LocalLineVect(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "LocalLinePt_X"
                TheAttribInfo.StringValue = LocalLinePt(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "LocalLinePt_Y"
                TheAttribInfo.StringValue = LocalLinePt(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "LocalLinePt_Z"
                TheAttribInfo.StringValue = LocalLinePt(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TextBoxLineTextSlantAngle"
                TheAttribInfo.StringValue = TextBoxLineTextSlantAngle.Text
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "RdbSpecify"
                TheAttribInfo.StringValue = RdbSpecify.Checked.ToString
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TextBoxLayer"
                TheAttribInfo.StringValue = TextBoxLayer.Text
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "TextBoxLineWidth"
                TheAttribInfo.StringValue = TextBoxLineWidth.Text
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                TheAttribInfo.Title = "CheckBoxIniColor"
                TheAttribInfo.StringValue = CheckBoxIniColor.Checked.ToString
                TheSeparationTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
            Catch ex As Exception

            End Try
            Dim nErrs1 As Integer
            ' A part cleanup turns highlighting off, with the group deletion option set as shown.
            Dim theCleanup1 As NXOpen.PartCleanup = TheSess.NewPartCleanup()
            theCleanup1.TurnOffHighlighting = True
            theCleanup1.GroupsToDelete = CType(2, NXOpen.PartCleanup.DeleteGroups)
            nErrs1 = theCleanup1.DoCleanup()
            theCleanup1.Dispose()
        Catch ex As Exception
            ' Any error is shown in full. The model update in Finally runs in every case, after
            ' attributes were set with the Later update option.
            MsgBox(ex.ToString)
        Finally
            ufSess.Modl.Update()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds a tag list from a group's handle attributes: the _AllIndex attribute gives the last
    ''' stored index, and each indexed attribute names one object. Objects no longer alive are
    ''' skipped and the rest are packed from index 0, so ThisCurveIndex ends as the last live index,
    ''' or -1 when none survive or the attribute is missing. Only the first live object's layer is
    ''' checked; layer statuses other than 1 or 2 bring a warning and set the layer to status 2.
    ''' </summary>
    Sub GetSeparationIniTextCurve(ByVal ThisGroupObj As Group, ByVal ThisMainTitle As String, ByRef ThisCurveTag() As Tag, ByRef ThisCurveIndex As Integer)
        Dim IniTextCurveIndex As Integer
        '******************************************************************************
        Dim ColorLayerId As Integer
        Dim Index_LastIniTextHandle As Integer = -1
        Dim ColorLayerTag As Tag
        Dim TheDispProp As New UFObj.DispProps
        '******************************************************************************
        ThisCurveIndex = -1
        If ThisGroupObj.HasUserAttribute(ThisMainTitle & "_AllIndex", NXOpen.NXObject.AttributeType.String, -1) = True Then
            Index_LastIniTextHandle = CInt(ThisGroupObj.GetUserAttribute(ThisMainTitle & "_AllIndex", NXOpen.NXObject.AttributeType.String, -1).StringValue)
            If Index_LastIniTextHandle >= 0 Then
                ReDim ThisCurveTag(0 To Index_LastIniTextHandle)
                '*****************************************************
                For IniTextCurveIndex = 0 To Index_LastIniTextHandle
                    Call ReadOneHandleStringInfo_From_NXObject(ThisGroupObj, ColorLayerTag, ThisMainTitle & "_" & IniTextCurveIndex.ToString)
                    If ufSess.Obj.AskStatus(ColorLayerTag) = UFConstants.UF_OBJ_ALIVE Then
                        ThisCurveIndex += 1
                        ThisCurveTag(ThisCurveIndex) = ColorLayerTag
                        If ThisCurveIndex = 0 Then
                            '**************************************************
                            ufSess.Obj.AskDisplayProperties(ColorLayerTag, TheDispProp)
                            ufSess.Layer.AskStatus(TheDispProp.layer, ColorLayerId)
                            If (ColorLayerId <> 2) And (ColorLayerId <> 1) Then
                                MsgBox("原始文字图层不是完全可见！必须将图层打开。", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "图层需打开")
                                ufSess.Layer.SetStatus(TheDispProp.layer, 2)
                            End If
                        End If
                    End If
                Next
                ' Trims the array to the live objects; with none alive this leaves an empty array
                ' and an index of -1.
                ReDim Preserve ThisCurveTag(ThisCurveIndex)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Restores dialog state from a result group: the values, the originals through
    ''' GetSeparationIniTextCurve, the line direction and point, and a delete list holding every
    ''' current group member, so the next run replaces this layout instead of adding a second one.
    ''' Groups without the step-length attribute are ignored. A missing attribute stops the reading
    ''' there, values already applied are kept, and the preview still runs.
    ''' </summary>
    Sub GetControlParamFromGroupAttrib(ByVal ThisGroupObj As Group)
        If ThisGroupObj.HasUserAttribute("TextBoxStepLen", NXOpen.NXObject.AttributeType.String, -1) = False Then Exit Sub
        '*********************************************
        CheckBoxIniColor.Checked = True
        Try
            TextBoxStepLen.Text = ThisGroupObj.GetUserAttribute("TextBoxStepLen", NXOpen.NXObject.AttributeType.String, -1).StringValue
            TextBoxRadius.Text = ThisGroupObj.GetUserAttribute("TextBoxRadius", NXOpen.NXObject.AttributeType.String, -1).StringValue
            TextBoxAngle.Text = ThisGroupObj.GetUserAttribute("TextBoxAngle", NXOpen.NXObject.AttributeType.String, -1).StringValue
            CheckBoxUseNormalAngle.Checked = ThisGroupObj.GetUserAttribute("CheckBoxUseNormalAngle", NXOpen.NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")

            Call GetSeparationIniTextCurve(ThisGroupObj, "TheSeparationText", LocalIniSelectedNXObjTag, LocalIniTextCurveIndex)
            TheDeleteIndex = -1
            TheDeleteTag = Nothing
            ' AskGroupData returns the member tags and their count; the count minus one becomes
            ' the last index, so a group of 12 members fills entries 0 to 11.
            ufSess.Group.AskGroupData(ThisGroupObj.Tag, TheDeleteTag, TheDeleteIndex)
            TheDeleteIndex -= 1
            ReDim TheDeleteObj(0 To TheDeleteIndex)
            For GroupLabel = 0 To TheDeleteIndex
                TheDeleteObj(GroupLabel) = NXObjectManager.Get(TheDeleteTag(GroupLabel))
            Next
            LocalLineVect(0) = Val(ThisGroupObj.GetUserAttribute("LocalLineVect_X", NXOpen.NXObject.AttributeType.String, -1).StringValue)
            LocalLineVect(1) = Val(ThisGroupObj.GetUserAttribute("LocalLineVect_Y", NXOpen.NXObject.AttributeType.String, -1).StringValue)
            LocalLineVect(2) = Val(ThisGroupObj.GetUserAttribute("LocalLineVect_Z", NXOpen.NXObject.AttributeType.String, -1).StringValue)
            LocalLinePt(0) = Val(ThisGroupObj.GetUserAttribute("LocalLinePt_X", NXOpen.NXObject.AttributeType.String, -1).StringValue)
            LocalLinePt(1) = Val(ThisGroupObj.GetUserAttribute("LocalLinePt_Y", NXOpen.NXObject.AttributeType.String, -1).StringValue)
            LocalLinePt(2) = Val(ThisGroupObj.GetUserAttribute("LocalLinePt_Z", NXOpen.NXObject.AttributeType.String, -1).StringValue)
            TextBoxLineTextSlantAngle.Text = ThisGroupObj.GetUserAttribute("TextBoxLineTextSlantAngle", NXOpen.NXObject.AttributeType.String, -1).StringValue
            ' The work-layer option is selected first so that it stays selected whenever the
            ' stored specify flag is false.
            RdbWorkLayer.Checked = True
            RdbSpecify.Checked = ThisGroupObj.GetUserAttribute("RdbSpecify", NXOpen.NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
            TextBoxLayer.Text = ThisGroupObj.GetUserAttribute("TextBoxLayer", NXOpen.NXObject.AttributeType.String, -1).StringValue
            TextBoxLineWidth.Text = ThisGroupObj.GetUserAttribute("TextBoxLineWidth", NXOpen.NXObject.AttributeType.String, -1).StringValue
            CheckBoxIniColor.Checked = ThisGroupObj.GetUserAttribute("CheckBoxIniColor", NXOpen.NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
        Catch ex As Exception

        End Try
        PreViewSeparation()
    End Sub

    ''' <summary>
    ''' Lets the user pick a result group, or a member of one, and loads its settings. The mask
    ''' allows the group type with the subtype shown; a pick that is not a group is resolved to its
    ''' owning group, and a group without the identifier attribute is rejected.
    ''' </summary>
    Private Sub LabelSelectExistSeparationText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSelectExistSeparationText.Click
        Dim includeFeatures As Boolean = False
        Dim featureSelect(0) As Selection.MaskTriple
        Dim resp As Response
        Dim ThisGroupObb As Group = Nothing
        Dim TheGroupTag As Tag
        Dim SelectObj As TaggedObject = Nothing
        featureSelect(0).Type = UFConstants.UF_group_type
        featureSelect(0).Subtype = 15
        featureSelect(0).SolidBodySubtype = 0
        Me.Enabled = False
        Me.Visible = False
        Try
            resp = SelectSingleObj("选择直线重排文字对话框", "选择直线重排文字", includeFeatures, featureSelect, SelectObj)
            If resp = Response.ObjectSelected Then
                Dim theObj_Type, theObj_Subtype As Integer
                ufSess.Obj.AskTypeAndSubtype(SelectObj.Tag, theObj_Type, theObj_Subtype)
                If theObj_Type = UFConstants.UF_group_type Then
                    ThisGroupObb = SelectObj
                Else
                    ufSess.Group.AskGroupOfTag(SelectObj.Tag, TheGroupTag)
                    ThisGroupObb = NXObjectManager.Get(TheGroupTag)
                End If
                ' This early exit restores the form itself because it skips the restore code at
                ' the end.
                If ThisGroupObb.HasUserAttribute("TheSeparationTextId", NXOpen.NXObject.AttributeType.String, -1) = False Then
                    MsgBox("选择的不是直线重排文字！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
                    Me.Visible = True
                    Me.Enabled = True
                    Me.BringToFront()
                    Exit Sub
                End If
                '通过GroupObb获取已存在的信息
                Call GetControlParamFromGroupAttrib(ThisGroupObb)
                ' Keeping the group name means the next run gives its new group the same name.
                LocalGroupName = ThisGroupObb.Name
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Me.Visible = True
        Me.Enabled = True
        Me.BringToFront()
    End Sub


    ''' <summary>
    ''' Usage notes. Among them, the WCS XY plane and the text plane must both be parallel to the
    ''' layout plane; the layout relies on this because it builds radial directions with no WCS Z
    ''' part.
    ''' </summary>
    Private Sub LabelMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelMessage.Click
        MsgBox("重要说明" & vbCrLf & vbCrLf & _
               "1.WCS的XY平面必须平行于排字平面" & vbCrLf & vbCrLf & _
               "2.要进行重排的直线行文字所在平面，也必须平行于排字平面" & vbCrLf & vbCrLf & _
               "3.轮胎侧曲面以及排布圆心，在主界面指定" & vbCrLf & vbCrLf & _
               "4.不同类型的曲线，需设置为不同的颜色，以便参数化编程时进行区分。" & vbCrLf & vbCrLf, _
               MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "重要说明")
    End Sub

    ''' <summary>
    ''' Explains the split distance: it should be slightly below the character spacing, for example
    ''' 0.9 for a spacing of 1.0.
    ''' </summary>
    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label26.Click
        MsgBox("字符拆分距离说明" & vbCrLf & vbCrLf & _
           "1.如果拆分距离大于字符之间的距离，则无法拆分字符；若拆分距离过小，则增加计算时间" & vbCrLf & vbCrLf & _
           "2.可根据字间距来设置拆分距离，规则是稍小于字间距。比如，字间距是1.0，则拆分距离可取值 0.9" & vbCrLf & vbCrLf & _
           "3.一般情况下，拆分距离取值0.1mm到10mm之间，推荐取值0.5mm" & vbCrLf & vbCrLf, _
           MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "重要说明")
    End Sub

    ''' <summary>
    ''' Explains why a slant angle is needed: slanted neighbours that overlap in height cannot be
    ''' split otherwise; LabelSelectSlantAngle_Click can measure it.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        MsgBox("字符拆分角度说明" & vbCrLf & vbCrLf & _
           "如果字符是倾斜的，而且相邻字符在高度方向有重叠，则无法完成拆分，因此需输入字体倾斜角(近似即可)" & vbCrLf & vbCrLf, _
           MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "重要说明")
    End Sub

    ''' <summary>
    ''' Closing triggers FormClosed, which saves the dialog values and restores the main form.
    ''' </summary>
    Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sets the radius from a picked point: the point is mapped to WCS, Dist_2D_OfTwoPt measures
    ''' its distance to the main form's centre, and the result is rounded to 5 decimals. A failed
    ''' pick writes a fixed default radius instead.
    ''' </summary>
    Private Sub LabelSelectRadPt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSelectRadPt.Click
        Dim TheRadPt(2) As Double
        Dim RefPt(2) As Double
        Me.Enabled = False
        Me.Visible = False
        If SelectAcsPosition("选择排布圆弧上任一点，获取排布半径", TheRadPt) = False Then
            MsgBox("参考点选择出现错误，将使用默认排布半径！", MsgBoxStyle.Exclamation, "出错提示")
            TextBoxRadius.Text = "235"
        Else
            MapACS_to_WCS(TheRadPt)
            RefPt(0) = Val(TheMainForm.TextBox_X.Text)
            RefPt(1) = Val(TheMainForm.TextBox_Y.Text)
            RefPt(2) = Val(TheMainForm.TextBox_Z.Text)
            TextBoxRadius.Text = (Math.Round(Dist_2D_OfTwoPt(RefPt, TheRadPt), 5)).ToString
        End If
        Me.Enabled = True
        Me.Visible = True
        Me.Focus()
    End Sub
    ''' <summary>
    ''' Sets the layout angle from a picked point: its WCS direction from the centre in degrees,
    ''' minus the main form's phase, because the run adds the phase back. Example: a point along +Y
    ''' from the centre with phase 30 gives 90 - 30 = 60, and the run uses 60 + 30 = 90. A failed
    ''' pick resets the angle to 0.
    ''' </summary>
    Private Sub LabelSelectAnglePt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSelectAnglePt.Click
        Dim TheRadPt(2) As Double
        Dim RefPt(2) As Double

        Dim TheCsysPhase As Double = Val(TheMainForm.TextBoxPhase.Text)
        Me.Enabled = False
        Me.Visible = False
        If SelectAcsPosition("指定一点，获取排布定位角度", TheRadPt) = False Then
            MsgBox("出现错误，将使用默认排布角度！", MsgBoxStyle.Exclamation, "出错提示")
            TextBoxAngle.Text = "0.0"
        Else
            MapACS_to_WCS(TheRadPt)
            RefPt(0) = Val(TheMainForm.TextBox_X.Text)
            RefPt(1) = Val(TheMainForm.TextBox_Y.Text)
            RefPt(2) = Val(TheMainForm.TextBox_Z.Text)
            TextBoxAngle.Text = ((RadianToDegree * Math.Atan2(TheRadPt(1) - RefPt(1), TheRadPt(0) - RefPt(0))) - TheCsysPhase).ToString
        End If
        Me.Enabled = True
        Me.Visible = True
        Me.Focus()
    End Sub
    Private Sub LabelPreViewSeparation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPreViewSeparation.Click
        Call PreViewSeparation()
    End Sub
    ''' <summary>
    ''' Shows the split of the original curves as temporary frames without changing the part:
    ''' nothing is copied, and False is passed to the split. The frame distance has a floor of 0.02
    ''' and then of twice the tolerance. Errors are ignored, so a failed preview just stops drawing.
    ''' </summary>
    Private Sub PreViewSeparation()
        Dim TheCharSeparateStruct() As SeparateCurveTextStruct = Nothing
        Dim TheSeparateStructNum As Integer
        Dim FrameDist As Double = 0.95 / 2 * Val(TextBoxStepLen.Text)
        If FrameDist < 0.02 Then FrameDist = 0.02
        Dim ClearnceDist As Double = Val(TextBoxClearnceDist.Text)
        Dim LineTextAngle As Double = Val(TextBoxLineTextSlantAngle.Text)
        Dim LineTolerance As Double = 0.0254
        If UseCustomTolearnce = True Then
            LineTolerance = TheLineTolearnce
        Else
            ufSess.Modl.AskDistanceTolerance(LineTolerance)
        End If
        If FrameDist < 2 * LineTolerance Then
            FrameDist = 2 * LineTolerance
        End If
        '---------------------------------------------------------------
        If LocalIniTextCurveIndex < 0 Then
            MsgBox("还没有选择原始直线文字！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "请选择直线文字")
            Exit Sub
        End If
        Try
            Call SeparateLineCurveText(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, LocalLineVect, LocalLinePt, FrameDist, LineTolerance, LineTextAngle, TheCharSeparateStruct, TheSeparateStructNum, False)
            ufSess.Disp.Refresh()
            For CharLabel = 0 To TheSeparateStructNum
                Call ShowCharDirectionAndFrame(TheCharSeparateStruct(CharLabel), LineTextAngle, ClearnceDist)
            Next
            ufSess.Disp.Conehead(-1, LocalLinePt, LocalLineVect, 0)
            ShowTempPoint(LocalLinePt)
            '**************************************************************
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Draws one character's frame as four temporary lines in the work view. The frame is the
    ''' character's extents grown by FrameDist on every side, sheared by the slant so the top edge
    ''' shifts forward and the bottom edge back along x by half the height times tan of the slant.
    ''' Example: height 10 and a slant of 10 degrees give shifts of about 0.88 each way. Characters
    ''' without curves draw nothing.
    ''' </summary>
    Private Sub ShowCharDirectionAndFrame(ByVal ThisCharSeparateStruct As SeparateCurveTextStruct, ByVal ThisSlantAngle As Double, ByVal FrameDist As Double)
        Dim Origin(2) As Double
        Dim xVect(2) As Double
        Dim yVect(2) As Double
        Dim zVect(2) As Double
        Dim CenPt(2) As Double
        Dim CenxVect(2) As Double
        Dim CenyVect(2) As Double
        Dim TheDispProp As New UFObj.DispProps
        TheDispProp.font = UFConstants.UF_OBJ_FONT_PHANTOM
        Dim ThisCSysTag As Tag
        Dim CharSlantAngle As Double = ThisSlantAngle * PI / 180
        ufSess.View.AskWorkView(ThisCSysTag)
        Dim xLen As Double = ThisCharSeparateStruct.xaMax - ThisCharSeparateStruct.xaMin + 2 * FrameDist
        Dim yLen As Double = ThisCharSeparateStruct.yrMax - ThisCharSeparateStruct.yrMin + 2 * FrameDist
        Try
            If ThisCharSeparateStruct.CurveIndex < 0 Then Exit Sub
            Origin(0) = ThisCharSeparateStruct.cPt_x
            Origin(1) = ThisCharSeparateStruct.cPt_y
            Origin(2) = ThisCharSeparateStruct.cPt_z
            xVect(0) = ThisCharSeparateStruct.xVect_x
            xVect(1) = ThisCharSeparateStruct.xVect_y
            xVect(2) = ThisCharSeparateStruct.xVect_z
            yVect(0) = ThisCharSeparateStruct.yVect_x
            yVect(1) = ThisCharSeparateStruct.yVect_y
            yVect(2) = ThisCharSeparateStruct.yVect_z
            Call UnitVect(xVect)
            Call UnitVect(yVect)
            '**************************左下角
            CenPt(0) = Origin(0) - 0.5 * xLen * xVect(0) - 0.5 * yLen * yVect(0)
            CenPt(1) = Origin(1) - 0.5 * xLen * xVect(1) - 0.5 * yLen * yVect(1)
            CenPt(2) = Origin(2) - 0.5 * xLen * xVect(2) - 0.5 * yLen * yVect(2)
            CenPt(0) = CenPt(0) - 0.5 * yLen * Tan(CharSlantAngle) * xVect(0)
            CenPt(1) = CenPt(1) - 0.5 * yLen * Tan(CharSlantAngle) * xVect(1)
            CenPt(2) = CenPt(2) - 0.5 * yLen * Tan(CharSlantAngle) * xVect(2)
            '***************************左上角
            CenxVect(0) = Origin(0) - 0.5 * xLen * xVect(0) + 0.5 * yLen * yVect(0)
            CenxVect(1) = Origin(1) - 0.5 * xLen * xVect(1) + 0.5 * yLen * yVect(1)
            CenxVect(2) = Origin(2) - 0.5 * xLen * xVect(2) + 0.5 * yLen * yVect(2)
            CenxVect(0) = CenxVect(0) + 0.5 * yLen * Tan(CharSlantAngle) * xVect(0)
            CenxVect(1) = CenxVect(1) + 0.5 * yLen * Tan(CharSlantAngle) * xVect(1)
            CenxVect(2) = CenxVect(2) + 0.5 * yLen * Tan(CharSlantAngle) * xVect(2)

            '**************************右下角
            CenyVect(0) = Origin(0) + 0.5 * xLen * xVect(0) - 0.5 * yLen * yVect(0)
            CenyVect(1) = Origin(1) + 0.5 * xLen * xVect(1) - 0.5 * yLen * yVect(1)
            CenyVect(2) = Origin(2) + 0.5 * xLen * xVect(2) - 0.5 * yLen * yVect(2)
            CenyVect(0) = CenyVect(0) - 0.5 * yLen * Tan(CharSlantAngle) * xVect(0)
            CenyVect(1) = CenyVect(1) - 0.5 * yLen * Tan(CharSlantAngle) * xVect(1)
            CenyVect(2) = CenyVect(2) - 0.5 * yLen * Tan(CharSlantAngle) * xVect(2)
            '***************************右上角
            zVect(0) = Origin(0) + 0.5 * xLen * xVect(0) + 0.5 * yLen * yVect(0)
            zVect(1) = Origin(1) + 0.5 * xLen * xVect(1) + 0.5 * yLen * yVect(1)
            zVect(2) = Origin(2) + 0.5 * xLen * xVect(2) + 0.5 * yLen * yVect(2)
            zVect(0) = zVect(0) + 0.5 * yLen * Tan(CharSlantAngle) * xVect(0)
            zVect(1) = zVect(1) + 0.5 * yLen * Tan(CharSlantAngle) * xVect(1)
            zVect(2) = zVect(2) + 0.5 * yLen * Tan(CharSlantAngle) * xVect(2)

            ' The four lines join the left edge, bottom, right edge and top, in that order.
            ufSess.Disp.DisplayTemporaryLine(ThisCSysTag, CType(4, UFDisp.ViewType), CenPt, CenxVect, TheDispProp)
            ufSess.Disp.DisplayTemporaryLine(ThisCSysTag, CType(4, UFDisp.ViewType), CenPt, CenyVect, TheDispProp)
            ufSess.Disp.DisplayTemporaryLine(ThisCSysTag, CType(4, UFDisp.ViewType), CenyVect, zVect, TheDispProp)
            ufSess.Disp.DisplayTemporaryLine(ThisCSysTag, CType(4, UFDisp.ViewType), CenxVect, zVect, TheDispProp)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Measures the text slant from a picked vector. The reference direction is derived from WCS Z
    ''' and LocalLineVect through Vect1XtoVect2. An angle of 90 or more is replaced by its
    ''' supplement and the vector reversed, so the value stays below 90; the sign turns negative
    ''' when the vector then points more than 90 degrees away from the line direction. Example: 100
    ''' degrees becomes 80 after reversal.
    ''' </summary>
    Private Sub LabelSelectSlantAngle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSelectSlantAngle.Click
        '提取信息 提取 Line_Vect_Pt
        Dim ReverseVect(2) As Double
        Dim RefxVect(2) As Double
        ReverseVect(0) = 0.0
        ReverseVect(1) = 0.0
        ReverseVect(2) = 1.0
        Call MapVectWCS_to_ACS(ReverseVect)
        Call Vect1XtoVect2(ReverseVect, LocalLineVect, RefxVect)
        Dim TheObjVect(2) As Double
        Dim TheActPt(2) As Double
        Me.Enabled = False
        Me.Visible = False
        Try
            GetLineVector("选择文字的倾斜角矢量", TheObjVect, TheActPt)
            ufSess.Disp.Refresh()
            ufSess.Disp.Conehead(-1, TheActPt, TheObjVect, 0)
            Dim TheSlantAngle As Double = RadianToDegree * VectAngle(TheObjVect, RefxVect)
            If TheSlantAngle >= 90 Then
                TheSlantAngle = 180 - TheSlantAngle
                TheObjVect(0) = -TheObjVect(0)
                TheObjVect(1) = -TheObjVect(1)
                TheObjVect(2) = -TheObjVect(2)
            End If
            If RadianToDegree * VectAngle(TheObjVect, LocalLineVect) > 90 Then
                TheSlantAngle = -TheSlantAngle
            End If
            ' Rounded to 12 decimals for the text box.
            TextBoxLineTextSlantAngle.Text = (Math.Round(TheSlantAngle, 12)).ToString
        Catch ex As Exception
        Finally
            Me.Enabled = True
            Me.Visible = True
            Me.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new selection. Curves of the types in the mask replace the original list, the
    ''' delete list and group name are cleared so the next run creates a fresh group and deletes
    ''' nothing, and a preview follows. The index is set to -1 before picking, so a cancelled or
    ''' failed pick leaves nothing selected.
    ''' </summary>
    Private Sub LabelSelectLineText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSelectLineText.Click
        Dim includeFeatures As Boolean = False
        Dim featureSelect(5) As Selection.MaskTriple
        Dim Selobjs() As NXObject = Nothing
        Dim LastTextIndex As Integer = -1
        Dim SelectMesg As String
        Dim JJ As Integer
        Me.Enabled = False
        Me.Visible = False
        featureSelect(0).Type = UFConstants.UF_line_type
        featureSelect(0).Subtype = 0
        featureSelect(0).SolidBodySubtype = 0
        featureSelect(1).Type = UFConstants.UF_circle_type
        featureSelect(1).Subtype = 2
        featureSelect(1).SolidBodySubtype = 0
        featureSelect(2).Type = UFConstants.UF_spline_type
        featureSelect(2).Subtype = 0
        featureSelect(2).SolidBodySubtype = 0
        featureSelect(3).Type = UFConstants.UF_conic_type
        featureSelect(3).Subtype = 2
        featureSelect(3).SolidBodySubtype = 0
        featureSelect(4).Type = UFConstants.UF_conic_type
        featureSelect(4).Subtype = 4
        featureSelect(4).SolidBodySubtype = 0
        featureSelect(5).Type = UFConstants.UF_conic_type
        featureSelect(5).Subtype = 3
        featureSelect(5).SolidBodySubtype = 0
        SelectMesg = "将选择要分离的曲线文字"
        Try
            LocalIniTextCurveIndex = -1
            If SelectNXObjects(SelectMesg, includeFeatures, featureSelect, Selobjs) = True Then
                LocalIniTextCurveIndex = -1
                TheDeleteIndex = -1
                LocalGroupName = ""
                ufSess.Disp.Refresh()
                LastTextIndex = Selobjs.Length - 1
                LocalIniTextCurveIndex = LastTextIndex
                ' Both arrays get one slot per picked object; only the originals are filled here,
                ' and the copies array is filled at run time.
                ReDim LocalIniSelectedNXObjTag(LastTextIndex)
                ReDim LocalIniTextCurveTag(LastTextIndex)
                For JJ = 0 To LastTextIndex
                    LocalIniSelectedNXObjTag(JJ) = Selobjs(JJ).Tag
                Next JJ
                PreViewSeparation()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Adds curves to the existing list, repeating the pick until the user ends it and previewing
    ''' after each pick. New tags go after the current last index: with 5 curves held (last index 4)
    ''' and 3 picked, the last index becomes 2 + 4 + 1 = 7 and the new tags fill 5 to 7. The current
    ''' originals are highlighted during picking and unhighlighted in Finally, with a part cleanup
    ''' before and after.
    ''' </summary>
    Private Sub LabelAddText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAddText.Click
        Dim featureEnable As Boolean = True
        Dim featureSelect(5) As Selection.MaskTriple
        Dim Selobjs() As NXObject = Nothing
        Dim SelectMesg As String
        Dim j As Integer
        Dim LastTextIndex As Integer
        Dim IniTextIndex As Integer
        Dim CurveCount As Integer
        Dim blank As Boolean = True
        Try
            Me.Enabled = False
            Me.SendToBack()
            Me.Visible = False
            Dim nErrs1 As Integer
            Dim theCleanup1 As NXOpen.PartCleanup = TheSess.NewPartCleanup()
            theCleanup1.TurnOffHighlighting = True
            theCleanup1.GroupsToDelete = CType(2, NXOpen.PartCleanup.DeleteGroups)
            nErrs1 = theCleanup1.DoCleanup()
            theCleanup1.Dispose()
            ufSess.Disp.Refresh()
            Call HighLightObj(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, 1)
            featureSelect(0).Type = UFConstants.UF_line_type
            featureSelect(0).Subtype = 0
            featureSelect(0).SolidBodySubtype = 0
            featureSelect(1).Type = UFConstants.UF_circle_type
            featureSelect(1).Subtype = 2
            featureSelect(1).SolidBodySubtype = 0
            featureSelect(2).Type = UFConstants.UF_spline_type
            featureSelect(2).Subtype = 0
            featureSelect(2).SolidBodySubtype = 0
            featureSelect(3).Type = UFConstants.UF_conic_type
            featureSelect(3).Subtype = 2
            featureSelect(3).SolidBodySubtype = 0
            featureSelect(4).Type = UFConstants.UF_conic_type
            featureSelect(4).Subtype = 4
            featureSelect(4).SolidBodySubtype = 0
            featureSelect(5).Type = UFConstants.UF_conic_type
            featureSelect(5).Subtype = 3
            featureSelect(5).SolidBodySubtype = 0
            SelectMesg = "将选择要添加的直线文字"
            While blank = True
                blank = SelectNXObjects(SelectMesg, featureEnable, featureSelect, Selobjs)
                If blank = False Then Exit While
                IniTextIndex = LocalIniTextCurveIndex
                LastTextIndex = Selobjs.Length - 1
                CurveCount = LastTextIndex + IniTextIndex + 1
                ReDim Preserve LocalIniSelectedNXObjTag(CurveCount)
                For j = 0 To LastTextIndex
                    LocalIniSelectedNXObjTag(j + IniTextIndex + 1) = Selobjs(j).Tag
                Next j
                LocalIniTextCurveIndex = CurveCount
                PreViewSeparation()
            End While
        Catch ex As Exception
        Finally
            Me.Enabled = True
            Me.Visible = True
            Me.BringToFront()
            Call HighLightObj(LocalIniSelectedNXObjTag, LocalIniTextCurveIndex, 0)
            Dim nErrs1 As Integer
            Dim theCleanup1 As NXOpen.PartCleanup = TheSess.NewPartCleanup()
            theCleanup1.TurnOffHighlighting = True
            theCleanup1.GroupsToDelete = CType(2, NXOpen.PartCleanup.DeleteGroups)
            nErrs1 = theCleanup1.DoCleanup()
            theCleanup1.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Removes picked curves from the list, repeating until the user ends the pick. Each match is
    ''' overwritten by the last entry and the last index drops by one, so order is not kept;
    ''' removing B from A, B, C, D leaves A, D, C. For each picked curve only the first matching
    ''' slot is replaced. When the list becomes empty no preview runs, and the index of -1 then
    ''' blocks runs and previews.
    ''' </summary>
    Private Sub LabelRemoveText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelRemoveText.Click
        If LocalIniTextCurveIndex < 0 Then
            MsgBox("还没有选择任何文字！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "还没有选择文字")
            Exit Sub
        End If
        Dim includeFeatures As Boolean = False
        Dim featureSelect(5) As Selection.MaskTriple
        Dim Selobjs() As NXObject = Nothing
        Dim SelectMesg As String
        Dim blank As Boolean = True
        Dim CharLabel As Integer
        Try
            Me.Enabled = False
            Me.SendToBack()
            Me.Visible = False
            Dim nErrs1 As Integer
            Dim theCleanup1 As NXOpen.PartCleanup = TheSess.NewPartCleanup()
            theCleanup1.TurnOffHighlighting = True
            theCleanup1.GroupsToDelete = CType(2, NXOpen.PartCleanup.DeleteGroups)
            nErrs1 = theCleanup1.DoCleanup()
            theCleanup1.Dispose()
            '***************************************************************
            Call PreViewSeparation()
            '********************************************************************************
            featureSelect(0).Type = UFConstants.UF_line_type
            featureSelect(0).Subtype = 0
            featureSelect(0).SolidBodySubtype = 0
            featureSelect(1).Type = UFConstants.UF_circle_type
            featureSelect(1).Subtype = 2
            featureSelect(1).SolidBodySubtype = 0
            featureSelect(2).Type = UFConstants.UF_spline_type
            featureSelect(2).Subtype = 0
            featureSelect(2).SolidBodySubtype = 0
            featureSelect(3).Type = UFConstants.UF_conic_type
            featureSelect(3).Subtype = 2
            featureSelect(3).SolidBodySubtype = 0
            featureSelect(4).Type = UFConstants.UF_conic_type
            featureSelect(4).Subtype = 4
            featureSelect(4).SolidBodySubtype = 0
            featureSelect(5).Type = UFConstants.UF_conic_type
            featureSelect(5).Subtype = 3
            featureSelect(5).SolidBodySubtype = 0
            SelectMesg = "将选择要移除的直线文字"
            While blank = True
                blank = SelectNXObjects(SelectMesg, includeFeatures, featureSelect, Selobjs)
                If blank = False Then Exit While
                '************************************************************************************
                For JJ = 0 To Selobjs.Length - 1
                    For CharLabel = 0 To LocalIniTextCurveIndex
                        If LocalIniSelectedNXObjTag(CharLabel) = Selobjs(JJ).Tag Then
                            LocalIniSelectedNXObjTag(CharLabel) = LocalIniSelectedNXObjTag(LocalIniTextCurveIndex)
                            LocalIniTextCurveIndex -= 1
                            Exit For
                        End If
                    Next
                Next
                If LocalIniTextCurveIndex >= 0 Then
                    ReDim Preserve LocalIniSelectedNXObjTag(LocalIniTextCurveIndex)
                    Call PreViewSeparation()
                End If
            End While
        Catch ex As Exception
        Finally
            Dim nErrs1 As Integer
            Dim theCleanup1 As NXOpen.PartCleanup = TheSess.NewPartCleanup()
            theCleanup1.TurnOffHighlighting = True
            theCleanup1.GroupsToDelete = CType(2, NXOpen.PartCleanup.DeleteGroups)
            nErrs1 = theCleanup1.DoCleanup()
            theCleanup1.Dispose()
            Me.Enabled = True
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Sub
    ''' <summary>
    ''' Toggles highlighting of the originals, using the label's foreground colour as the on/off
    ''' state: the default colour means off.
    ''' </summary>
    Private Sub LabelHilight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelHilight.Click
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
    ''' Writes the dialog values as key/value lines with a slash separator, overwriting the file;
    ''' the vector and point use the invariant culture so Val can read them back.
    ''' </summary>
    Private Sub SaveInterFaceDate()
        Dim sw As StreamWriter = New StreamWriter(IniFilePath & "\iniFile\LastLineSeparate.ini", False, System.Text.Encoding.Default)
        sw.WriteLine("TextBoxStepLen/" & TextBoxStepLen.Text)
        sw.WriteLine("TextBoxRadius/" & TextBoxRadius.Text)
        sw.WriteLine("TextBoxAngle/" & TextBoxAngle.Text)
        sw.WriteLine("LocalLineVect_0/" & LocalLineVect(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        sw.WriteLine("LocalLineVect_1/" & LocalLineVect(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        sw.WriteLine("LocalLineVect_2/" & LocalLineVect(2).ToString(System.Globalization.CultureInfo.InvariantCulture))
        sw.WriteLine("LocalLinePt_0/" & LocalLinePt(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        sw.WriteLine("LocalLinePt_1/" & LocalLinePt(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        sw.WriteLine("LocalLinePt_2/" & LocalLinePt(2).ToString(System.Globalization.CultureInfo.InvariantCulture))
        sw.WriteLine("CheckBoxUseNormalAngle/" & CheckBoxUseNormalAngle.Checked.ToString)
        sw.WriteLine("TextBoxLineTextSlantAngle/" & TextBoxLineTextSlantAngle.Text)
        sw.WriteLine("RdbSpecify/" & RdbSpecify.Checked.ToString)
        sw.WriteLine("TextBoxLayer/" & TextBoxLayer.Text)
        sw.WriteLine("CheckBoxIniColor/" & CheckBoxIniColor.Checked.ToString)
        sw.Close()
    End Sub
    ''' <summary>
    ''' Reads the same file line by line. The value is everything after the first slash, and a line
    ''' applies to a field when its text contains that field's key, so line order does not matter
    ''' and unknown lines are ignored. Booleans are true when the lower-cased value starts with
    ''' true. The reader is opened without a check, so the file must exist.
    ''' </summary>
    Private Sub ReadInterFaceDate()
        Dim TheReadData As String
        Dim sr As StreamReader = Nothing
        sr = New StreamReader(IniFilePath & "\iniFile\LastLineSeparate.ini", System.Text.Encoding.Default)
        CheckBoxIniColor.Checked = True
        While sr.EndOfStream = False
            Dim LineString As String = sr.ReadLine
            TheReadData = LineString.Substring(LineString.IndexOf("/") + 1)
            If LineString.IndexOf("TextBoxStepLen/") >= 0 Then
                TextBoxStepLen.Text = TheReadData
            End If
            If LineString.IndexOf("TextBoxRadius/") >= 0 Then
                TextBoxRadius.Text = TheReadData
            End If
            If LineString.IndexOf("TextBoxAngle/") >= 0 Then
                TextBoxAngle.Text = TheReadData
            End If
            If LineString.IndexOf("LocalLineVect_0/") >= 0 Then
                LocalLineVect(0) = Val(TheReadData)
            End If
            If LineString.IndexOf("LocalLineVect_1/") >= 0 Then
                LocalLineVect(1) = Val(TheReadData)
            End If
            If LineString.IndexOf("LocalLineVect_2/") >= 0 Then
                LocalLineVect(2) = Val(TheReadData)
            End If
            If LineString.IndexOf("LocalLinePt_0/") >= 0 Then
                LocalLinePt(0) = Val(TheReadData)
            End If
            If LineString.IndexOf("LocalLinePt_1/") >= 0 Then
                LocalLinePt(1) = Val(TheReadData)
            End If
            If LineString.IndexOf("LocalLinePt_2/") >= 0 Then
                LocalLinePt(2) = Val(TheReadData)
            End If
            If LineString.IndexOf("CheckBoxUseNormalAngle/") >= 0 Then
                CheckBoxUseNormalAngle.Checked = TheReadData.ToLower.StartsWith("true")
            End If
            If LineString.IndexOf("TextBoxLineTextSlantAngle/") >= 0 Then
                TextBoxLineTextSlantAngle.Text = TheReadData
            End If
            If LineString.IndexOf("RdbSpecify/") >= 0 Then
                RdbSpecify.Checked = TheReadData.ToLower.StartsWith("true")
                ' The work-layer option is kept the opposite of the specify option.
                RdbWorkLayer.Checked = Not RdbSpecify.Checked
            End If
            If LineString.IndexOf("TextBoxLayer/") >= 0 Then
                TextBoxLayer.Text = TheReadData
            End If
            If LineString.IndexOf("CheckBoxIniColor/") >= 0 Then
                CheckBoxIniColor.Checked = TheReadData.ToLower.StartsWith("true")
            End If
        End While
        sr.Close()
    End Sub
    ''' <summary>
    ''' Orients the work view toward a picked WCS point. The view's y axis is the horizontal
    ''' direction from the main form's centre to the point, mapped to absolute coordinates; z stays
    ''' the WCS Z axis; x is derived from y and z through Vect1XtoVect2 and normalised.
    ''' </summary>
    Private Sub LabelSetWorkViewToNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSetWorkViewToNow.Click
        Dim WorkingOrign(2) As Double
        Dim RefOrigin(2) As Double
        Dim WorkxVect(2) As Double
        Dim WorkyVect(2) As Double
        Dim WorkzVect(2) As Double
        WorkxVect(0) = 1.0
        WorkxVect(1) = 0.0
        WorkxVect(2) = 0.0
        WorkyVect(0) = 0.0
        WorkyVect(1) = 1.0
        WorkyVect(2) = 0.0
        WorkzVect(0) = 0.0
        WorkzVect(1) = 0.0
        WorkzVect(2) = 1.0
        Call MapVectWCS_to_ACS(WorkxVect)
        Call MapVectWCS_to_ACS(WorkyVect)
        Call MapVectWCS_to_ACS(WorkzVect)
        ' The centre boxes are converted to numbers implicitly because Option Strict is off.
        RefOrigin(0) = TheMainForm.TextBox_X.Text
        RefOrigin(1) = TheMainForm.TextBox_Y.Text
        RefOrigin(2) = TheMainForm.TextBox_Z.Text
        Try
            Me.Enabled = False
            Me.Visible = False
            If SelectWcsPosition("选择视图位置点", WorkingOrign) = True Then
                WorkyVect(0) = WorkingOrign(0) - RefOrigin(0)
                WorkyVect(1) = WorkingOrign(1) - RefOrigin(1)
                WorkyVect(2) = 0.0
                MapVectWCS_to_ACS(WorkyVect)
                Call UnitVect(WorkyVect)
                Call Vect1XtoVect2(WorkyVect, WorkzVect, WorkxVect)
                Call UnitVect(WorkxVect)
                SetWorkView(WorkxVect, WorkyVect, WorkzVect)
            End If
        Catch ex As Exception
        Finally
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Works like the previous handler, but the direction points to the mean of the points at
    ''' parameter 0.5 on every object in the delete list, mapped to WCS. Nothing happens when the
    ''' list is unset, and errors are ignored.
    ''' </summary>
    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
        Dim WorkingOrign(2) As Double
        Dim RefOrigin(2) As Double
        Dim WorkxVect(2) As Double
        Dim WorkyVect(2) As Double
        Dim WorkzVect(2) As Double
        WorkxVect(0) = 1.0
        WorkxVect(1) = 0.0
        WorkxVect(2) = 0.0
        WorkyVect(0) = 0.0
        WorkyVect(1) = 1.0
        WorkyVect(2) = 0.0
        WorkzVect(0) = 0.0
        WorkzVect(1) = 0.0
        WorkzVect(2) = 1.0
        Call MapVectWCS_to_ACS(WorkxVect)
        Call MapVectWCS_to_ACS(WorkyVect)
        Call MapVectWCS_to_ACS(WorkzVect)
        RefOrigin(0) = TheMainForm.TextBox_X.Text
        RefOrigin(1) = TheMainForm.TextBox_Y.Text
        RefOrigin(2) = TheMainForm.TextBox_Z.Text
        Try
            Dim ThisPt(2) As Double
            Dim MidPt(2) As Double
            If TheDeleteObj IsNot Nothing Then
                For ThisCount = 0 To TheDeleteObj.Length - 1
                    Call AskCurvePt(TheDeleteObj(ThisCount).Tag, 0.5, ThisPt)
                    MapACS_to_WCS(ThisPt)
                    If ThisCount = 0 Then
                        MidPt(0) = ThisPt(0)
                        MidPt(1) = ThisPt(1)
                        MidPt(2) = ThisPt(2)
                    Else
                        MidPt(0) = MidPt(0) + ThisPt(0)
                        MidPt(1) = MidPt(1) + ThisPt(1)
                        MidPt(2) = MidPt(2) + ThisPt(2)
                    End If
                Next
                ' The sum is divided by the number of entries, giving the mean point.
                MidPt(0) = MidPt(0) / (TheDeleteObj.Length - 1 + 1)
                MidPt(1) = MidPt(1) / (TheDeleteObj.Length - 1 + 1)
                MidPt(2) = MidPt(2) / (TheDeleteObj.Length - 1 + 1)
                WorkyVect(0) = MidPt(0) - RefOrigin(0)
                WorkyVect(1) = MidPt(1) - RefOrigin(1)
                WorkyVect(2) = 0.0
                MapVectWCS_to_ACS(WorkyVect)
                Call UnitVect(WorkyVect)
                Call Vect1XtoVect2(WorkyVect, WorkzVect, WorkxVect)
                Call UnitVect(WorkxVect)
                SetWorkView(WorkxVect, WorkyVect, WorkzVect)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        MsgBox("特为示例客户设计", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    ''' <summary>
    ''' Resets the work view with the identity orientation, whose rows are the X, Y and Z unit axes.
    ''' </summary>
    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click
        Dim vect1(8) As Double
        vect1(0) = 1.0
        vect1(1) = 0.0
        vect1(2) = 0.0
        vect1(3) = 0.0
        vect1(4) = 1.0
        vect1(5) = 0.0
        vect1(6) = 0.0
        vect1(7) = 0.0
        vect1(8) = 1.0
        Call SetWorkView(vect1)
    End Sub
End Class
