' Creates one end mill, drill or chamfer tool in the NX CAM machine-tool view, using values typed
' on three tabs of this form. On load it registers two template parts with the CAM session and
' restores every field from a key/value ini file. On close it writes all fields back and
' re-enables the owner window. While automatic naming is on, the text-change handlers rebuild the
' tool name from the active tab through SetupToolAutoName. Apply reads the active tab, rejects an
' empty or already-used name, then calls the matching creation routine and sets LocalToolCreated,
' which the create button checks before closing. Option Compare Text makes this file's string =
' comparisons ignore case.
Option Compare Text

Imports NXOpen
Imports NXOpen.CAM
Imports NXOpen.UF

Public Class FormSelectDalbezoMillTool

    ''' <summary>
    ''' This is evaluated when the form is constructed, so the work part must already have a CAM
    ''' setup by then. Every tool created here is parented to this root, and the duplicate-name
    ''' search starts from it.
    ''' </summary>
    Private ThisToolRootNcGroup As NCGroup = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineTool)

    ''' <summary>
    ''' This is public so the caller can read the chosen name after the dialog closes. Load and
    ''' Cancel both clear it, so the "EM20" initializer is only seen before the form loads, and a
    ''' cancelled dialog leaves an empty name.
    ''' </summary>
    Public LocalToolName As String = "EM20"


    ''' <summary>
    ''' Mirrors CheckBox_AutoToolName. Every TextChanged handler checks this flag before
    ''' regenerating the name.
    ''' </summary>
    Private LocalAutoToolNameID As Boolean = False
    ''' <summary>
    ''' Mirrors CheckBoxNameAdd. SetupToolAutoName appends "_" plus the suffix text only while this
    ''' is True.
    ''' </summary>
    Private LocalAutoToolNameAddID As Boolean = False

    ''' <summary>
    ''' Apply sets this False on entry and True only after a creation routine has run.
    ''' BtnCreateTool_Click uses it to decide whether to close the form.
    ''' </summary>
    Private LocalToolCreated As Boolean = False


    ''' <summary>
    ''' Clearing the name tells the caller nothing was chosen. Closing still raises FormClosed, so
    ''' the current field values are saved even on cancel.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        LocalToolName = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Registers the templates first and then restores the fields. Restoring changes control
    ''' values, which raises their TextChanged and CheckedChanged handlers during load.
    ''' </summary>
    Private Sub FormSelectDalbezoMillTool_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LocalToolName = ""

        ' Template directory under the NX installation, taken from the UGII_BASE_DIR environment
        ' variable.
        Dim PartPath As String = Environment.GetEnvironmentVariable("UGII_BASE_DIR") & "\MACH\resource\template_part\metric"


        ' OptAddType registers a template part so its tool types can be used for creation. Any
        ' exception is ignored, so a missing or rejected template does not stop the form from
        ' opening.
        Try
            ufSess.Cam.OptAddType(PartPath & "\mill_planar_DALBEZO.prt")
        Catch ex As Exception
        End Try

        Try
            ufSess.Cam.OptAddType(PartPath & "\drill_dalbezo.prt")
        Catch ex As Exception
        End Try



        Dim TextLine As String
        Dim Txt As String

        Dim srRead As IO.StreamReader = Nothing
        ' The ini file holds one "Key/value" line per control. If the file is absent, the designer
        ' values stay in place and the TheCreateToolType override below is skipped.
        If ((IO.File.Exists(IniFilePath & "\iniFile\LastToolParam.ini") = True)) Then
            srRead = New IO.StreamReader(IniFilePath & "\iniFile\LastToolParam.ini", System.Text.Encoding.Default)
            Try
            Do While (srRead.EndOfStream <> True)
                TextLine = srRead.ReadLine
                ' Takes the text after the first slash, so later slashes stay in the value. For a
                ' line with no slash, IndexOf gives -1, the start becomes 0 and the whole line is
                ' used.
                Txt = TextLine.Substring(TextLine.IndexOf("/") + 1)

                ' Each line is tested against every key as a substring, so the line order in the
                ' file decides which handler side effects run. The drill diameter and angle
                ' handlers recompute TipLen, and the stored TipLen line comes after them and
                ' overwrites the recomputed value.
                If TextLine.IndexOf("TabControlToolCreate/") >= 0 Then
                    TabControlToolCreate.SelectedIndex = CInt(Txt)
                End If

                If TextLine.IndexOf("TextBoxToolName/") >= 0 Then
                    TextBoxToolName.Text = Txt
                End If


                If TextLine.IndexOf("TextBoxMill_ToolDia/") >= 0 Then
                    TextBoxMill_ToolDia.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxMill_CornerRad/") >= 0 Then
                    TextBoxMill_CornerRad.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxMill_TapperHalfAngle/") >= 0 Then
                    TextBoxMill_TapperHalfAngle.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxMill_TipAngle/") >= 0 Then
                    TextBoxMill_TipAngle.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxMill_ToolLength/") >= 0 Then
                    TextBoxMill_ToolLength.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxMill_ToolFluteLen/") >= 0 Then
                    TextBoxMill_ToolFluteLen.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxMill_FlutesNum/") >= 0 Then
                    TextBoxMill_FlutesNum.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxMill_ToolNum/") >= 0 Then
                    TextBoxMill_ToolNum.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxMill_LengthAdjust/") >= 0 Then
                    TextBoxMill_LengthAdjust.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxMill_RadAdjust/") >= 0 Then
                    TextBoxMill_RadAdjust.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxMill_zOffset/") >= 0 Then
                    TextBoxMill_zOffset.Text = Txt
                End If

                If TextLine.IndexOf("TextBoxDrill_ToolDia/") >= 0 Then
                    TextBoxDrill_ToolDia.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxDrill_CornerRad/") >= 0 Then
                    TextBoxDrill_CornerRad.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxDrill_TipAngle/") >= 0 Then
                    TextBoxDrill_TipAngle.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxDrill_TipLen/") >= 0 Then
                    TextBoxDrill_TipLen.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxDrill_ToolLen/") >= 0 Then
                    TextBoxDrill_ToolLen.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxDrill_FluteLen/") >= 0 Then
                    TextBoxDrill_FluteLen.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxDrill_FlutesNum/") >= 0 Then
                    TextBoxDrill_FlutesNum.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxDrill_ToolNum/") >= 0 Then
                    TextBoxDrill_ToolNum.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxDrill_LenAdjust/") >= 0 Then
                    TextBoxDrill_LenAdjust.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxDrill_XOffset/") >= 0 Then
                    TextBoxDrill_XOffset.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxDrill_YzOffset/") >= 0 Then
                    TextBoxDrill_YzOffset.Text = Txt
                End If


                If TextLine.IndexOf("TextBoxChmf_ToolDia/") >= 0 Then
                    TextBoxChmf_ToolDia.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxChmf_CornerRad/") >= 0 Then
                    TextBoxChmf_CornerRad.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxChmf_ChmfAngle/") >= 0 Then
                    TextBoxChmf_ChmfAngle.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxChmf_ChmfLen/") >= 0 Then
                    TextBoxChmf_ChmfLen.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxChmf_ToolLen/") >= 0 Then
                    TextBoxChmf_ToolLen.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxChmf_ToolFluteLen/") >= 0 Then
                    TextBoxChmf_ToolFluteLen.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxChmf_FlutesNum/") >= 0 Then
                    TextBoxChmf_FlutesNum.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxChmf_ToolNum/") >= 0 Then
                    TextBoxChmf_ToolNum.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxChmf_LenAdjust/") >= 0 Then
                    TextBoxChmf_LenAdjust.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxChmf_RadAdjust/") >= 0 Then
                    TextBoxChmf_RadAdjust.Text = Txt
                End If
                If TextLine.IndexOf("TextBoxChmf_ZOffset/") >= 0 Then
                    TextBoxChmf_ZOffset.Text = Txt
                End If


                If TextLine.IndexOf("CheckBox_AutoToolName/") >= 0 Then
                    ' FormClosed writes Boolean.ToString() ("True"/"False"), and lowering the case
                    ' before Contains matches that. Setting Checked raises CheckedChanged, which
                    ' turns auto naming on and may regenerate the name from the fields loaded so
                    ' far.
                    CheckBox_AutoToolName.Checked = Txt.ToLower().Contains("true")
                End If

                If TextLine.IndexOf("TextBoxNameAdd/") >= 0 Then
                    TextBoxNameAdd.Text = Txt
                End If

                If TextLine.IndexOf("CheckBoxNameAdd/") >= 0 Then
                    CheckBoxNameAdd.Checked = Txt.ToLower().Contains("true")
                End If
            Loop
            Finally
                ' The Finally block closes the reader even if a conversion such as the CInt for
                ' the tab index throws.
                srRead.Close()
            End Try


            ' A non-negative TheCreateToolType from the caller overrides the tab restored from the
            ' file. FormClosed resets it to -1 afterwards.
            If TheCreateToolType >= 0 Then TabControlToolCreate.SelectedIndex = TheCreateToolType


        End If

    End Sub


    ''' <summary>
    ''' Overwrites the ini file, with no append, in the same Encoding.Default that Load reads. Every
    ''' key written here must match a key that Load looks for, or that field stops being restored.
    ''' </summary>
    Private Sub FormSelectDalbezoMillTool_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        Dim srSave As New IO.StreamWriter(IniFilePath & "\iniFile\LastToolParam.ini", False, System.Text.Encoding.Default)


        srSave.WriteLine("TabControlToolCreate/" & TabControlToolCreate.SelectedIndex.ToString())

        srSave.WriteLine("TextBoxToolName/" & TextBoxToolName.Text)


        srSave.WriteLine("TextBoxMill_ToolDia/" & TextBoxMill_ToolDia.Text)
        srSave.WriteLine("TextBoxMill_CornerRad/" & TextBoxMill_CornerRad.Text)
        srSave.WriteLine("TextBoxMill_TapperHalfAngle/" & TextBoxMill_TapperHalfAngle.Text)
        srSave.WriteLine("TextBoxMill_TipAngle/" & TextBoxMill_TipAngle.Text)
        srSave.WriteLine("TextBoxMill_ToolLength/" & TextBoxMill_ToolLength.Text)
        srSave.WriteLine("TextBoxMill_ToolFluteLen/" & TextBoxMill_ToolFluteLen.Text)
        srSave.WriteLine("TextBoxMill_FlutesNum/" & TextBoxMill_FlutesNum.Text)
        srSave.WriteLine("TextBoxMill_ToolNum/" & TextBoxMill_ToolNum.Text)
        srSave.WriteLine("TextBoxMill_LengthAdjust/" & TextBoxMill_LengthAdjust.Text)
        srSave.WriteLine("TextBoxMill_RadAdjust/" & TextBoxMill_RadAdjust.Text)
        srSave.WriteLine("TextBoxMill_zOffset/" & TextBoxMill_zOffset.Text)

        srSave.WriteLine("TextBoxDrill_ToolDia/" & TextBoxDrill_ToolDia.Text)
        srSave.WriteLine("TextBoxDrill_CornerRad/" & TextBoxDrill_CornerRad.Text)
        srSave.WriteLine("TextBoxDrill_TipAngle/" & TextBoxDrill_TipAngle.Text)
        srSave.WriteLine("TextBoxDrill_TipLen/" & TextBoxDrill_TipLen.Text)
        srSave.WriteLine("TextBoxDrill_ToolLen/" & TextBoxDrill_ToolLen.Text)
        srSave.WriteLine("TextBoxDrill_FluteLen/" & TextBoxDrill_FluteLen.Text)
        srSave.WriteLine("TextBoxDrill_FlutesNum/" & TextBoxDrill_FlutesNum.Text)
        srSave.WriteLine("TextBoxDrill_ToolNum/" & TextBoxDrill_ToolNum.Text)
        srSave.WriteLine("TextBoxDrill_LenAdjust/" & TextBoxDrill_LenAdjust.Text)
        srSave.WriteLine("TextBoxDrill_XOffset/" & TextBoxDrill_XOffset.Text)
        srSave.WriteLine("TextBoxDrill_YzOffset/" & TextBoxDrill_YzOffset.Text)


        srSave.WriteLine("TextBoxChmf_ToolDia/" & TextBoxChmf_ToolDia.Text)
        srSave.WriteLine("TextBoxChmf_CornerRad/" & TextBoxChmf_CornerRad.Text)
        srSave.WriteLine("TextBoxChmf_ChmfAngle/" & TextBoxChmf_ChmfAngle.Text)
        srSave.WriteLine("TextBoxChmf_ChmfLen/" & TextBoxChmf_ChmfLen.Text)
        srSave.WriteLine("TextBoxChmf_ToolLen/" & TextBoxChmf_ToolLen.Text)
        srSave.WriteLine("TextBoxChmf_ToolFluteLen/" & TextBoxChmf_ToolFluteLen.Text)
        srSave.WriteLine("TextBoxChmf_FlutesNum/" & TextBoxChmf_FlutesNum.Text)
        srSave.WriteLine("TextBoxChmf_ToolNum/" & TextBoxChmf_ToolNum.Text)
        srSave.WriteLine("TextBoxChmf_LenAdjust/" & TextBoxChmf_LenAdjust.Text)
        srSave.WriteLine("TextBoxChmf_RadAdjust/" & TextBoxChmf_RadAdjust.Text)
        srSave.WriteLine("TextBoxChmf_ZOffset/" & TextBoxChmf_ZOffset.Text)

        srSave.WriteLine("CheckBox_AutoToolName/" & CheckBox_AutoToolName.Checked.ToString())

        srSave.WriteLine("TextBoxNameAdd/" & TextBoxNameAdd.Text)
        srSave.WriteLine("CheckBoxNameAdd/" & CheckBoxNameAdd.Checked.ToString())

        srSave.Close()

        ' Owner must be set when the form is shown, because closing re-shows, enables and raises
        ' it.
        Owner.Visible = True
        Owner.Enabled = True
        Owner.BringToFront()

        ' The reset means the next opening restores the saved tab unless the caller sets a type
        ' again.
        TheCreateToolType = -1

    End Sub


    ''' <summary>
    ''' Builds the name from the active tab's fields and stores it in both LocalToolName and
    ''' TextBoxToolName. Tab 0 is end mill, 1 is drill and 2 is chamfer, matching BtnApply_Click.
    ''' </summary>
    Private Sub SetupToolAutoName()

        Dim Index As Integer = TabControlToolCreate.SelectedIndex

        ''端铣刀
        If Index = 0 Then

            Dim ToolDia As Double = Val(TextBoxMill_ToolDia.Text)
            Dim cr As Double = Val(TextBoxMill_CornerRad.Text)
            Dim TapAng As Double = Val(TextBoxMill_TapperHalfAngle.Text)
            Dim TipAng As Double = Val(TextBoxMill_TipAngle.Text)

            ' A corner radius that rounds to zero at 3 decimals gives a flat end mill. For
            ' example, D=10 gives "EM10".
            If Math.Round(cr, 3) = 0 Then
                LocalToolName = "EM" & ToolDia.ToString()
            Else
                Dim ParmR1 As Double = 0.0#
                ' With no taper the factor is tan(45°) = 1, so the corner radius must equal half
                ' the diameter for a ball end (D=10, R1=5 gives "BEM10"). A taper of B changes it
                ' to tan((90-B)/2): B=10 gives tan(40°) ≈ 0.839. PiDivBy180 is π/180,
                ' degrees to radians.
                ParmR1 = cr * Math.Tan(0.5 * (90 - TapAng) * PiDivBy180)
                ' Example with D=10, R=1 and no taper: ParmR1=1, which is less than 5, so the name
                ' is "EM10R1".
                If Math.Round(ParmR1, 3) = Math.Round(0.5 * ToolDia, 3) Then
                    LocalToolName = "BEM" & ToolDia.ToString()
                ElseIf Math.Round(ParmR1, 3) < Math.Round(0.5 * ToolDia, 3) Then
                    LocalToolName = "EM" & ToolDia.ToString() & "R" & Math.Round(cr, 3).ToString()
                Else
                    ' When the adjusted radius is larger than half the diameter, the name is just
                    ' "EM" with no diameter. The taper and tip suffixes below are still appended.
                    LocalToolName = "EM"
                End If
            End If

            ' Example with D=10, R=1, B=10 and A=5: ParmR1≈0.839, which is less than 5, so the
            ' name is "EM10R1" plus "B10A5". This gives "EM10R1B10A5", as in the naming help text.
            If Math.Round(TapAng, 4) <> 0 Then
                LocalToolName = LocalToolName & "B" & Math.Round(TapAng, 4).ToString()
            End If

            If Math.Round(TipAng, 4) <> 0 Then
                LocalToolName = LocalToolName & "A" & Math.Round(TipAng, 4).ToString()
            End If

        End If


        ''钻头
        If Index = 1 Then

            Dim ToolDia As Double = Val(TextBoxDrill_ToolDia.Text)
            Dim cr As Double = Val(TextBoxDrill_CornerRad.Text)
            Dim TipAngle As Double = Val(TextBoxDrill_TipAngle.Text)

            ' The angle is converted to text by concatenation. For example, D=10 and A=118 give
            ' "DRL10A118".
            LocalToolName = "DRL" & ToolDia.ToString() & "A" & TipAngle

        End If


        ''倒角刀
        If Index = 2 Then

            Dim ToolDia As Double = Val(TextBoxChmf_ToolDia.Text)
            Dim cr As Double = Val(TextBoxChmf_CornerRad.Text)

            Dim ChmfAngle As Double = Val(TextBoxChmf_ChmfAngle.Text)
            Dim ChmfLen As Double = Val(TextBoxChmf_ChmfLen.Text)


            Dim ToolLen As Double = Val(TextBoxChmf_ToolLen.Text)

            Dim ToolFluteLen As Double = Val(TextBoxChmf_ToolFluteLen.Text)

            ' Val gives 0 for empty or non-numeric text, so a bad count here does not stop name generation.
            Dim FlutesNum As Integer = CInt(Val(TextBoxChmf_FlutesNum.Text))
            Dim ToolNum As Integer = CInt(Val(TextBoxChmf_ToolNum.Text))
            Dim LenAdjust As Integer = CInt(Val(TextBoxChmf_LenAdjust.Text))
            Dim RadAdjust As Integer = CInt(Val(TextBoxChmf_RadAdjust.Text))

            Dim zOffset As Double = Val(TextBoxChmf_ZOffset.Text)

            ' D/2·tan(angle) is the largest chamfer length this diameter allows. For D=20 at 45°
            ' the limit is 10, so C=8 gives "CHF20C8B45", while C=12 gives just "CHF". Apply
            ' refuses the same condition.
            If 0.5 * ToolDia * Math.Tan(PiDivBy180 * ChmfAngle) < ChmfLen Then
                LocalToolName = "CHF"
            Else
                LocalToolName = "CHF" & ToolDia.ToString() & "C" & ChmfLen & "B" & ChmfAngle
            End If

        End If


        ' The suffix is added for every tab. TrimEnd removes only trailing spaces, so an empty
        ' suffix leaves the name ending in "_".
        If LocalAutoToolNameAddID Then
            LocalToolName = LocalToolName & "_" & TextBoxNameAdd.Text
            LocalToolName = LocalToolName.TrimEnd(" "c)
        End If

        ' TextBoxToolName has no handler here, so this write does not call back into the name
        ' builder. Apply reads its name from this box.
        TextBoxToolName.Text = LocalToolName

    End Sub


    ''' <summary>
    ''' Only the active tab's fields are read. Each early Exit Sub leaves LocalToolCreated False and
    ''' skips the navigator refresh.
    ''' </summary>
    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click
        Dim BatchCreateID As Boolean = CheckBox_AutoToolName.Checked
        LocalToolCreated = False

        ' This is tested after SearchCamGroupByName. A value other than Nothing means a group with
        ' that name already exists under the machine-tool root.
        Dim AppToolGroup As CAM.NCGroup = Nothing

        Dim Index As Integer = TabControlToolCreate.SelectedIndex

        ''端铣刀
        If Index = 0 Then

            ' Val turns unreadable text into 0, including for the count and register fields below.
            Dim ToolDia As Double = Val(TextBoxMill_ToolDia.Text)
            Dim cr As Double = Val(TextBoxMill_CornerRad.Text)
            Dim TapAng As Double = Val(TextBoxMill_TapperHalfAngle.Text)
            Dim TipAng As Double = Val(TextBoxMill_TipAngle.Text)

            Dim ToolLen As Double = Val(TextBoxMill_ToolLength.Text)
            Dim FluteLen As Double = Val(TextBoxMill_ToolFluteLen.Text)

            ' CInt rounds half to even, so "2.5" becomes 2 and "3.5" becomes 4.
            Dim nFlutes As Integer = CInt(Val(TextBoxMill_FlutesNum.Text))
            Dim ToolNum As Integer = CInt(Val(TextBoxMill_ToolNum.Text))
            Dim FirstReg As Integer = CInt(Val(TextBoxMill_LengthAdjust.Text))
            Dim SecondReg As Integer = CInt(Val(TextBoxMill_RadAdjust.Text))
            Dim zOffset As Double = Val(TextBoxMill_zOffset.Text)


            ' The name comes from the box whether it was typed or generated. The empty check and
            ' the duplicate check both run before anything is created.
            LocalToolName = TextBoxToolName.Text

            If LocalToolName = "" Then
                MsgBox("刀具名称一栏不能空置！", vbExclamation Or vbMsgBoxSetForeground, "刀具名称无效")
                Exit Sub
            End If


            ' Checks for a duplicate in the machine-tool view before creating, so two tools never
            ' get the same name through this form.
            SearchCamGroupByName(LocalToolName, ThisToolRootNcGroup, AppToolGroup)
            If Not AppToolGroup Is Nothing Then
                MsgBox("同名刀具已经存在！请修改刀具名称", vbExclamation Or vbMsgBoxSetForeground, "刀具已经存在")
                Exit Sub
            End If

            ' Arguments are positional. Keep this order in step with CreateMillTool_5_Param; the
            ' drill and chamfer calls use different orders.
            CreateMillTool_5_Param(LocalToolName, ThisToolRootNcGroup, ToolDia, cr, TapAng, ToolLen, FluteLen, TipAng, ToolNum, nFlutes, FirstReg, SecondReg, zOffset)

        End If


        ''钻头
        If Index = 1 Then

            Dim ToolDia As Double = Val(TextBoxDrill_ToolDia.Text)
            Dim cr As Double = Val(TextBoxDrill_CornerRad.Text)
            Dim TipAngle As Double = Val(TextBoxDrill_TipAngle.Text)
            Dim TtlLen As Double = Val(TextBoxDrill_ToolLen.Text)

            Dim FluteLen As Double = Val(TextBoxDrill_FluteLen.Text)

            Dim nFlutes As Integer = CInt(Val(TextBoxDrill_FlutesNum.Text))
            Dim ToolNum As Integer = CInt(Val(TextBoxDrill_ToolNum.Text))
            Dim FirstReg As Integer = CInt(Val(TextBoxDrill_LenAdjust.Text))

            Dim XOffset As Double = Val(TextBoxDrill_XOffset.Text)
            Dim YZOffset As Double = Val(TextBoxDrill_YzOffset.Text)


            LocalToolName = TextBoxToolName.Text

            If LocalToolName = "" Then
                MsgBox("刀具名称一栏不能空置！", vbExclamation Or vbMsgBoxSetForeground, "刀具名称无效")
                Exit Sub
            End If


            SearchCamGroupByName(LocalToolName, ThisToolRootNcGroup, AppToolGroup)
            If Not AppToolGroup Is Nothing Then
                MsgBox("同名刀具已经存在！请修改刀具名称", vbExclamation Or vbMsgBoxSetForeground, "刀具已经存在")
                Exit Sub
            End If


            ' In this call the tip angle comes before the lengths and the corner radius after
            ' them, unlike the mill and chamfer calls.
            CreateDrillTool(LocalToolName, ThisToolRootNcGroup, ToolDia, TipAngle, TtlLen, FluteLen, cr, nFlutes, ToolNum, FirstReg, XOffset, YZOffset)

        End If


        ''倒角刀
        If Index = 2 Then

            Dim ToolDia As Double = Val(TextBoxChmf_ToolDia.Text)
            Dim cr As Double = Val(TextBoxChmf_CornerRad.Text)

            Dim ChmfAngle As Double = Val(TextBoxChmf_ChmfAngle.Text)
            Dim ChmfLen As Double = Val(TextBoxChmf_ChmfLen.Text)


            Dim ToolLen As Double = Val(TextBoxChmf_ToolLen.Text)

            Dim ToolFluteLen As Double = Val(TextBoxChmf_ToolFluteLen.Text)

            Dim FlutesNum As Integer = CInt(Val(TextBoxChmf_FlutesNum.Text))
            Dim ToolNum As Integer = CInt(Val(TextBoxChmf_ToolNum.Text))
            Dim LenAdjust As Integer = CInt(Val(TextBoxChmf_LenAdjust.Text))
            Dim RadAdjust As Integer = CInt(Val(TextBoxChmf_RadAdjust.Text))

            Dim zOffset As Double = Val(TextBoxChmf_ZOffset.Text)


            ' Geometry is validated before the name, so a conflict is reported first. The message
            ' suggests a larger diameter, a shorter chamfer length or a smaller angle. For D=20 at
            ' 45° the limit is 10, so C=8 passes.
            If 0.5 * ToolDia * Math.Tan(PiDivBy180 * ChmfAngle) < ChmfLen Then


                MsgBox("刀具参数相互冲突！请按下述方法中的一个或多个解决：" & vbCrLf &
                     vbCrLf & vbCrLf & "1 增大刀具直径" &
                     vbCrLf & vbCrLf & "2 减小斜角长度" &
                     vbCrLf & vbCrLf & "3 减小斜角角度",
                       vbInformation Or vbMsgBoxSetForeground, "刀具参数冲突"
                               )
                Exit Sub
            End If


            LocalToolName = TextBoxToolName.Text

            If LocalToolName = "" Then
                MsgBox("刀具名称一栏不能空置！", vbExclamation Or vbMsgBoxSetForeground, "刀具名称无效")
                Exit Sub
            End If


            SearchCamGroupByName(LocalToolName, ThisToolRootNcGroup, AppToolGroup)
            If Not AppToolGroup Is Nothing Then
                MsgBox("同名刀具已经存在！请修改刀具名称", vbExclamation Or vbMsgBoxSetForeground, "刀具已经存在")
                Exit Sub
            End If

            CreateChamferTool(LocalToolName, ThisToolRootNcGroup, ToolDia, cr, ChmfAngle, ToolLen, ToolFluteLen, ChmfLen, ToolNum, FlutesNum, LenAdjust, RadAdjust, zOffset)

        End If

        ' Refreshes the operation navigator display so the new tool appears.
        ufSess.UiOnt.Refresh()
        LocalToolCreated = True


    End Sub


    ''' <summary>
    ''' Apply is reused and then the form closes only on success. Closing raises FormClosed, which
    ''' saves the fields.
    ''' </summary>
    Private Sub BtnCreateTool_Click(sender As Object, e As EventArgs) Handles BtnCreateTool.Click
        BtnApply_Click(sender, e)
        If Not LocalToolCreated Then Exit Sub
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting each box raises its TextChanged handler. With auto naming on, the "EM20" set first
    ''' is regenerated from D=20 and R=0, which gives the same name.
    ''' </summary>
    Private Sub SetMillToolToDefault()
        TextBoxToolName.Text = "EM20"
        TextBoxMill_ToolDia.Text = "20.0"
        TextBoxMill_CornerRad.Text = "0.0"
        TextBoxMill_TapperHalfAngle.Text = "0.0"
        TextBoxMill_TipAngle.Text = "0.0"
        TextBoxMill_ToolLength.Text = "75.0"
        TextBoxMill_ToolFluteLen.Text = "50.0"
        TextBoxMill_FlutesNum.Text = "2"
        TextBoxMill_ToolNum.Text = "0"
        TextBoxMill_LengthAdjust.Text = "0"
        TextBoxMill_RadAdjust.Text = "0"
        TextBoxMill_zOffset.Text = "0.0"
    End Sub

    Private Sub SetDrillToolToDefault()
        TextBoxDrill_ToolDia.Text = "12.0"
        TextBoxDrill_CornerRad.Text = "0.0"
        TextBoxDrill_TipAngle.Text = "118.0"
        ' This matches the tip-length formula for D=12 and A=118: 6·tan(31°)≈3.6052. The drill
        ' handlers have already recomputed it by the time this line runs.
        TextBoxDrill_TipLen.Text = "3.6051637141654"
        TextBoxDrill_ToolLen.Text = "50.0"
        TextBoxDrill_FluteLen.Text = "35.0"
        TextBoxDrill_FlutesNum.Text = "2"
        TextBoxDrill_ToolNum.Text = "0"
        TextBoxDrill_LenAdjust.Text = "0"
        TextBoxDrill_XOffset.Text = "0.0"
        TextBoxDrill_YzOffset.Text = "0.0"
    End Sub

    Private Sub SetChmferToolToDefault()
        ' These defaults pass Apply's chamfer check, since 10·tan(45°)=10 is at least the chamfer
        ' length of 8.
        TextBoxChmf_ToolDia.Text = "20"
        TextBoxChmf_CornerRad.Text = "0.0"
        TextBoxChmf_ChmfAngle.Text = "45.0"
        TextBoxChmf_ChmfLen.Text = "8.0"
        TextBoxChmf_ToolLen.Text = "50.0"
        TextBoxChmf_ToolFluteLen.Text = "36.0"
        TextBoxChmf_FlutesNum.Text = "2"
        TextBoxChmf_ToolNum.Text = "0"
        TextBoxChmf_LenAdjust.Text = "0"
        TextBoxChmf_RadAdjust.Text = "0"
        TextBoxChmf_ZOffset.Text = "0.0"
    End Sub


    ''' <summary>
    ''' Only the visible tab is reset. The other tabs keep their values.
    ''' </summary>
    Private Sub SetToolToDefault()
        Dim ToolType As Integer = TabControlToolCreate.SelectedIndex
        If ToolType = 0 Then SetMillToolToDefault()
        If ToolType = 1 Then SetDrillToolToDefault()
        If ToolType = 2 Then SetChmferToolToDefault()
    End Sub

    Private Sub LabelDefaultTool_Click(sender As Object, e As EventArgs) Handles LabelDefaultTool.Click
        ' No is the default button. Any answer other than No loads the defaults.
        If MsgBox("确实要加载默认刀具数据吗？", vbQuestion Or vbYesNo Or vbDefaultButton2 Or vbMsgBoxSetForeground, "请确认") = vbNo Then Exit Sub
        SetToolToDefault()
    End Sub

    ''' <summary>
    ''' Tip length is D/2·tan(90−A/2), the height of the point cone. For D=12 and A=118 that is
    ''' 6·tan(31°)≈3.605. It is recomputed on every change, whether or not auto naming is on.
    ''' </summary>
    Private Sub TextBoxDrill_ToolDia_TextChanged(sender As Object, e As EventArgs) Handles TextBoxDrill_ToolDia.TextChanged
        Dim TipLen As Double = 0.5 * Val(TextBoxDrill_ToolDia.Text) * Math.Tan(PiDivBy180 * (90 - 0.5 * Val(TextBoxDrill_TipAngle.Text)))
        TextBoxDrill_TipLen.Text = Math.Round(TipLen, 12).ToString()
        If LocalAutoToolNameID Then
            SetupToolAutoName()
        End If
    End Sub

    ''' <summary>
    ''' Same formula as the diameter handler, so change both together.
    ''' </summary>
    Private Sub TextBoxDrill_TipAngle_TextChanged(sender As Object, e As EventArgs) Handles TextBoxDrill_TipAngle.TextChanged
        Dim TipLen As Double = 0.5 * Val(TextBoxDrill_ToolDia.Text) * Math.Tan(PiDivBy180 * (90 - 0.5 * Val(TextBoxDrill_TipAngle.Text)))
        TextBoxDrill_TipLen.Text = Math.Round(TipLen, 12).ToString()
        If LocalAutoToolNameID Then
            SetupToolAutoName()
        End If
    End Sub

    ''' <summary>
    ''' When auto naming is on, the name box is read-only and the suffix controls are enabled. When
    ''' it is turned off, the last generated name stays in the box and becomes editable.
    ''' </summary>
    Private Sub CheckBox_AutoToolName_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_AutoToolName.CheckedChanged
        LocalAutoToolNameID = CheckBox_AutoToolName.Checked
        TextBoxToolName.ReadOnly = LocalAutoToolNameID

        Label44.Enabled = LocalAutoToolNameID
        CheckBoxNameAdd.Enabled = LocalAutoToolNameID
        TextBoxNameAdd.Enabled = LocalAutoToolNameID
        If LocalAutoToolNameID Then
            SetupToolAutoName()
        End If
    End Sub

    ''' <summary>
    ''' Shows the naming rules that SetupToolAutoName follows: the EM, BEM, DRL and CHF prefixes
    ''' with the R, B, A and C parameters and their examples.
    ''' </summary>
    Private Sub Label44_Click(sender As Object, e As EventArgs) Handles Label44.Click
        MsgBox("刀具自动命名规则" & vbCrLf _
               & vbCrLf & vbCrLf & "(1) EM-表示端铣刀(End_Mill)。BEM-表示特殊的端铣刀，球头刀(Ball_End_Mill)。" _
               & vbCrLf & vbCrLf & "端铣刀辅助参数：R-表示端铣刀底部圆角半径，B-表示单边锥度角，A-表示底部尖角。" _
               & vbCrLf & vbCrLf & "注意：R，B，A等于零时，不再列出。" _
               & vbCrLf & vbCrLf & "注意：球头刀的R不单独列出。" _
               & vbCrLf & vbCrLf & "示例：EM10 表示直径10mm的端铣刀" _
               & vbCrLf & vbCrLf & "示例：EM10R1 表示直径10mm、圆角半径1mm的端铣刀" _
               & vbCrLf & vbCrLf & "示例：BEM10 表示直径10mm球头刀" _
               & vbCrLf & vbCrLf & "示例：EM10R1B10A5 表示直径10mm、圆角半径1mm、单边斜度10度、尖角5度的锥形端铣刀" _
               & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "(2) DRL-表示钻头(DRILLING_TOOL)" _
               & vbCrLf & vbCrLf & "钻头辅助参数：A-表示钻头尖部的整体角度。" _
               & vbCrLf & vbCrLf & "示例：DRL10A118 表示直径10mm、钻尖角度118度的钻头刀具。" _
               & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "(3) CHF-表示倒角刀(CHAMFER_MILL)" _
               & vbCrLf & vbCrLf & "倒角刀辅助参数：C-表示倒角部分的长度，B-表示倒角斜度。" _
               & vbCrLf & vbCrLf & "示例：CHF10C4B45 表示直径10mm、倒角长度4mm、倒角角度45度的倒角刀具",
                                vbInformation Or vbMsgBoxSetForeground, "刀具名称说明")
    End Sub

    ''' <summary>
    ''' Only fields that feed into the name have handlers. Editing lengths, flute counts or
    ''' registers does not regenerate the name.
    ''' </summary>
    Private Sub TextBoxMill_ToolDia_TextChanged(sender As Object, e As EventArgs) Handles TextBoxMill_ToolDia.TextChanged
        If LocalAutoToolNameID Then SetupToolAutoName()
    End Sub

    Private Sub TextBoxMill_CornerRad_TextChanged(sender As Object, e As EventArgs) Handles TextBoxMill_CornerRad.TextChanged
        If LocalAutoToolNameID Then SetupToolAutoName()
    End Sub

    Private Sub TextBoxMill_TapperHalfAngle_TextChanged(sender As Object, e As EventArgs) Handles TextBoxMill_TapperHalfAngle.TextChanged
        If LocalAutoToolNameID Then SetupToolAutoName()
    End Sub

    Private Sub TextBoxMill_TipAngle_TextChanged(sender As Object, e As EventArgs) Handles TextBoxMill_TipAngle.TextChanged
        If LocalAutoToolNameID Then SetupToolAutoName()
    End Sub

    Private Sub TextBoxChmf_ToolDia_TextChanged(sender As Object, e As EventArgs) Handles TextBoxChmf_ToolDia.TextChanged
        If LocalAutoToolNameID Then SetupToolAutoName()
    End Sub

    Private Sub TextBoxChmf_ChmfLen_TextChanged(sender As Object, e As EventArgs) Handles TextBoxChmf_ChmfLen.TextChanged
        If LocalAutoToolNameID Then SetupToolAutoName()
    End Sub

    Private Sub TextBoxChmf_ChmfAngle_TextChanged(sender As Object, e As EventArgs) Handles TextBoxChmf_ChmfAngle.TextChanged
        If LocalAutoToolNameID Then SetupToolAutoName()
    End Sub

    ''' <summary>
    ''' Switching tabs rebuilds the name from the newly selected tool type.
    ''' </summary>
    Private Sub TabControlToolCreate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControlToolCreate.SelectedIndexChanged
        If LocalAutoToolNameID Then SetupToolAutoName()
    End Sub


    ''' <summary>
    ''' The flag is updated before regenerating, so the suffix is added or dropped right away.
    ''' </summary>
    Private Sub CheckBoxNameAdd_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxNameAdd.CheckedChanged
        LocalAutoToolNameAddID = CheckBoxNameAdd.Checked
        If LocalAutoToolNameID Then SetupToolAutoName()
    End Sub

    Private Sub TextBoxNameAdd_TextChanged(sender As Object, e As EventArgs) Handles TextBoxNameAdd.TextChanged
        ' A suffix edit changes the name only when both auto naming and the suffix option are on.
        If LocalAutoToolNameAddID AndAlso LocalAutoToolNameID Then SetupToolAutoName()
    End Sub

    ''' <summary>
    ''' Information only. It says mills and chamfer tools are set as carbide and drills as
    ''' high-speed steel.
    ''' </summary>
    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click
        MsgBox("刀具材料说明" & vbCrLf _
            & vbCrLf & vbCrLf & "(1) 轮胎模具行业常用刀具材料分为硬质合金和高速钢" _
            & vbCrLf & vbCrLf & "(2) 本软件内部将铣刀和倒角刀设置为硬质合金，钻头设置为高速钢" _
            & vbCrLf & vbCrLf & "(3) 目前，暂时没有发现刀具材料的不同，对加工编程有什么影响。设置刀具材料估计是NX软件为以后发展做的技术储备。将来一旦需要，本软件会及时跟进。",
                                   vbInformation Or vbMsgBoxSetForeground, "刀具材料说明")
    End Sub
End Class
