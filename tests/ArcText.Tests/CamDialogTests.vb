Imports System.Reflection
Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.UF

' The engraving-operation dialog and the precision and colour dialog, through their own procedures.
Public Class CamDialogTests

    ''' <summary>
    ''' Points the shared gate fields at a fresh session, UF session and new work part. Tests call
    ''' it first so that curves, attributes and groups are created in a part that gate.TheWorkPart
    ''' names. Each call reuses the same temp file name.
    ''' </summary>
    Private Shared Function NewWorkPart() As Part
        gate.TheSess = Session.GetSession()
        gate.ufSess = UFSession.GetUFSession()
        gate.TheWorkPart = gate.TheSess.Parts.NewPart(Path.Combine(Path.GetTempPath(), "cam_dialog_test.prt"))
        Return gate.TheWorkPart
    End Function

    ''' <summary>
    ''' Reaches private handlers and procedures by name through reflection, over public and
    ''' non-public instance methods. A missing name makes GetMethod return Nothing and the call
    ''' throw, and overloaded names make GetMethod throw, so the test fails either way. With no
    ''' args, ParamArray passes an empty array, which fits parameterless methods.
    ''' </summary>
    Private Shared Sub Invoke(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Sub

    ''' <summary>
    ''' Gives each control a value that differs from what ClearOperationValues writes. A field that
    ''' a save and reload does not carry back is then left at its cleared value and caught by
    ''' AssertOperationValues.
    ''' </summary>
    Private Shared Sub SetOperationValues(ByVal f As FormAddNXOper)
        f.TextBox_Oper.Text = "T01"
        f.RdbClose.Checked = True
        f.ChkBoundaryOn.Checked = True
        f.TextBox_Offset.Text = "0.15"
        f.TextBoxDepth.Text = "0.8"
        f.TextBoxLayerDepth.Text = "0.2"
        f.RdbRadFirst.Checked = True
        f.Chk_CW.Checked = False
        f.TextBox_X.Text = "10.5"
        f.CheckBoxUseReferenceTool.Checked = True
        f.TextBoxReferenceTool.Text = "EM3"
        f.TextBoxOverlapDist.Text = "0.6"
        f.RdbOperType1.Checked = True
        f.Rdb_ToPoint.Checked = True
        ' These two values live in shared module state rather than on the form, so they outlast
        ' the form and are also set and reset here.
        Module_NX_CAM.NXCAMSetup.FedratCut = 1234
        Module_NX_CAM.NXCAMSetup.BoundaryCutMode = 3
    End Sub

    ''' <summary>
    ''' Writes a different value into every field that SetOperationValues touches, including the
    ''' other option of each radio choice, so nothing set earlier survives by chance.
    ''' </summary>
    Private Shared Sub ClearOperationValues(ByVal f As FormAddNXOper)
        f.TextBox_Oper.Text = "X"
        f.RdbOpen.Checked = True
        f.ChkBoundaryOn.Checked = False
        f.TextBox_Offset.Text = "0"
        f.TextBoxDepth.Text = "0"
        f.TextBoxLayerDepth.Text = "0"
        f.RdbCircleFirst.Checked = True
        f.Chk_CW.Checked = True
        f.TextBox_X.Text = "0"
        f.CheckBoxUseReferenceTool.Checked = False
        f.TextBoxReferenceTool.Text = ""
        f.TextBoxOverlapDist.Text = "0"
        f.RdbOperType0.Checked = True
        f.Rdb_NormalFace.Checked = True
        Module_NX_CAM.NXCAMSetup.FedratCut = 0
        Module_NX_CAM.NXCAMSetup.BoundaryCutMode = 0
    End Sub

    ''' <summary>
    ''' Checks every value from SetOperationValues except the operation name, which the file
    ''' round-trip test checks on its own. FedratCut is compared as the Double 1234.0.
    ''' </summary>
    Private Shared Sub AssertOperationValues(ByVal f As FormAddNXOper)
        Assert.Equal("0.15", f.TextBox_Offset.Text)
        Assert.True(f.RdbClose.Checked, "f.RdbClose.Checked")
        Assert.True(f.ChkBoundaryOn.Checked, "f.ChkBoundaryOn.Checked")
        Assert.Equal("0.8", f.TextBoxDepth.Text)
        Assert.Equal("0.2", f.TextBoxLayerDepth.Text)
        Assert.True(f.RdbRadFirst.Checked, "f.RdbRadFirst.Checked")
        Assert.False(f.Chk_CW.Checked, "f.Chk_CW.Checked")
        Assert.Equal("10.5", f.TextBox_X.Text)
        Assert.True(f.CheckBoxUseReferenceTool.Checked, "f.CheckBoxUseReferenceTool.Checked")
        Assert.Equal("EM3", f.TextBoxReferenceTool.Text)
        Assert.Equal("0.6", f.TextBoxOverlapDist.Text)
        Assert.True(f.RdbOperType1.Checked, "f.RdbOperType1.Checked")
        Assert.True(f.Rdb_ToPoint.Checked, "f.Rdb_ToPoint.Checked")
        Assert.Equal(1234.0, Module_NX_CAM.NXCAMSetup.FedratCut)
        Assert.Equal(3, Module_NX_CAM.NXCAMSetup.BoundaryCutMode)
    End Sub

    <Fact>
    Public Sub OperationSettingsSavedAndOpenedAgainGiveTheSameValues()
        NewWorkPart()
        ' A fixed temp path, overwritten on each run, so a stale file cannot pass as long as
        ' SaveInterfaceData succeeds.
        Dim SettingsFile As String = Path.Combine(Path.GetTempPath(), "cam_dialog_settings.ncs")
        Using f As New FormAddNXOper
            SetOperationValues(f)
            Invoke(f, "SaveInterfaceData", SettingsFile)
            ' Clearing between save and read is what proves the values come back from the file and
            ' not from the controls.
            ClearOperationValues(f)
            Invoke(f, "ReadInterfaceData", SettingsFile)
            Assert.Equal("T01", f.TextBox_Oper.Text)
            AssertOperationValues(f)
        End Using
    End Sub

    <Fact>
    Public Sub ParametersStoredOnACreatedGroupComeBackWhenItIsImported()
        Dim ThePart As Part = NewWorkPart()
        ' A bare group is added to the part so the form can write its parameters onto it and read
        ' them back, with no file involved.
        Dim TheGroup As New CAM.NCGroup
        ThePart.AddObject(TheGroup)
        Using f As New FormAddNXOper
            SetOperationValues(f)
            Invoke(f, "SetFormParamDataConfigToCamObject", TheGroup)
            ClearOperationValues(f)
            Invoke(f, "GetAttribParamFromCamObject", TheGroup)
            ' The reader stops at the first attribute it misses, and the overlap distance is one of
            ' the last it reads.
            AssertOperationValues(f)
        End Using
    End Sub

    <Fact>
    Public Sub CurvesOfACharacterMetAgainBeforeANewOneKeepEachCharacterInItsOwnGroup()
        NewWorkPart()
        ' Four curves in the order A, B, A, C, each carrying its character's centre and axis.
        Dim Keys() As String = {"0_0_300_0_0_0_1", "1_10_300_0_0_0_1", "0_0_300_0_0_0_1", "2_20_300_0_0_0_1"}
        ' Each line sits at a different x, so the grouping can only come from the attribute
        ' string. Keys 0 and 2 are equal, so three groups are expected: {0, 2}, {1} and {3}.
        Dim Curves(3) As Tag
        For i As Integer = 0 To 3
            gate.ufSess.Curve.CreateLine(New UFCurve.Line With {.start_point = {10.0 * i, 300, 0}, .end_point = {10.0 * i + 1, 305, 0}}, Curves(i))
            CType(Utilities.NXObjectManager.Get(Curves(i)), NXObject).SetUserAttribute(New NXObject.AttributeInformation With {.Title = "SelbelixChar_CenPt_AxisVect", .Type = NXObject.AttributeType.String, .StringValue = Keys(i)}, Update.Option.Now)
        Next
        Using f As New FormAddNXOper
            ' An argument array is kept so that the values the method writes into its ByRef
            ' parameters come back in Args after Invoke. Args(2) starts as Nothing and receives
            ' the group array.
            Dim Args() As Object = {Curves, 0, Nothing, 0}
            GetType(FormAddNXOper).GetMethod("ClassifyCamDriveByCharVect", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Args)
            ' Tags are sorted inside each group, so the comparison does not depend on the order in
            ' which the method stored them.
            Dim Groups = CType(Args(2), Module_NX_CAM.CamFinallyCharDriveStruct()).Select(Function(g) g.CurveTagCollection.Cast(Of Tag)().OrderBy(Function(t) t).ToArray()).ToArray()
            ' With three groups the test expects 2 in the fourth argument, one less than the group
            ' count.
            Assert.Equal(2, CInt(Args(3)))
            Assert.Equal(3, Groups.Length)
            Assert.Contains({Curves(0), Curves(2)}.OrderBy(Function(t) t).ToArray(), Groups)
            Assert.Contains({Curves(1)}, Groups)
            Assert.Contains({Curves(3)}, Groups)
        End Using
    End Sub

    <Fact>
    Public Sub InnerCurvesListedAmongTheOuterOnesLeaveTheOtherOuterCurvesInTheDrive()
        NewWorkPart()
        ' Three separate 4-unit lines on the x axis, at x 0, 10 and 20.
        Dim Curves(2) As Tag
        For i As Integer = 0 To 2
            gate.ufSess.Curve.CreateLine(New UFCurve.Line With {.start_point = {10.0 * i, 0, 0}, .end_point = {10.0 * i + 4, 0, 0}}, Curves(i))
        Next
        ' Outer boundary A, B, C; inner boundary C and A.
        Module_NX_CAM.OutDriveCurve = Curves.Select(Function(t) New Module_NX_CAM.DriveCurve_Structure With {.CurveTag = t, .Name = "OUT"}).ToArray()
        Module_NX_CAM.InDriveCurve = {Curves(2), Curves(0)}.Select(Function(t) New Module_NX_CAM.DriveCurve_Structure With {.CurveTag = t, .Name = "IN"}).ToArray()
        Using f As New FormAddNXOper
            Invoke(f, "DriveCurveTwoInOne")
            ' Expected order: the outer curves that are not inner ones (only B), then the inner
            ' list in its own order, C then A. This gives B, C, A.
            Assert.Equal({Curves(1), Curves(2), Curves(0)}, Module_NX_CAM.CamDriveCurveTag)
        End Using
        ' Resets the shared arrays so later tests do not start with this test's curves.
        Module_NX_CAM.OutDriveCurve = Nothing
        Module_NX_CAM.InDriveCurve = Nothing
    End Sub

    <Fact>
    Public Sub ColourMenuItemGivesTheRowTheColourItNames()
        NewWorkPart()
        Using f As New FormSetUp
            ' The load handler is called directly, with no sender, to fill the dialog before it is
            ' shown.
            Invoke(f, "FormSetUp_Load", Nothing, EventArgs.Empty)
            f.Show()
            ' The boundary swatch is passed as the sender of a single left-button press at (1, 1).
            ' The red menu item is then expected to fill that row's R, G and B boxes.
            Invoke(f, "ColorSwatch_MouseDown", f.LabelBoundaryColor, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
            f.RedToolStripMenuItem.PerformClick()
            ' Closes the context menu opened by the press so it does not stay up after the click.
            f.ContextMenuStrip1.Close()
            Assert.Equal({"255", "0", "0"}, {f.TextBoxBoundaryColor_R.Text, f.TextBoxBoundaryColor_G.Text, f.TextBoxBoundaryColor_B.Text})
        End Using
    End Sub

    <Fact>
    Public Sub AppliedColoursAndTolerancesReachTheDrawAndTheColourFileGivesThemBack()
        NewWorkPart()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "cam_dialog_setup")
        Directory.CreateDirectory(Path.Combine(Folder, "iniFile"))
        Module_NX_CAM.IniFilePath = Folder
        Comput.TheColorFilePath = Path.Combine(Folder, "iniFile")
        Comput.TheColorFileName = "myColor.color"
        Dim ColourFile As String = Path.Combine(Folder, "iniFile", "myColor.color")
        ' The colour file is deleted first, so what is read back later can only come from this
        ' test's OK.
        If File.Exists(ColourFile) Then File.Delete(ColourFile)
        Try
            Using f As New FormSetUp
                Invoke(f, "FormSetUp_Load", Nothing, EventArgs.Empty)
                f.TextBoxColor_R.Text = "10"
                f.TextBoxColor_G.Text = "20"
                f.TextBoxColor_B.Text = "30"
                f.TextBoxVentLineColor_G.Text = "255"
                f.RdbUseCustomTol.Checked = True
                f.TextBoxLineTol.Text = "0.01"
                f.TextBox_TanAngle.Text = "170"
                Invoke(f, "BtnOk_Click", Nothing, EventArgs.Empty)
            End Using
            ' Colours are stored as fractions of 255. 10 becomes about 0.039216 and is compared to
            ' six decimal places.
            Assert.Equal(10 / 255, Comput.TextColorRgb(0), 6)
            Assert.Equal(30 / 255, Comput.TextColorRgb(2), 6)
            ' 255 in the vent line's green box becomes exactly 1.0.
            Assert.Equal(1.0, Comput.VentLineColorRgb(1), 6)
            Assert.True(Comput.UseCustomTolearnce)
            Assert.Equal(0.01, Comput.TheLineTolearnce)
            Assert.Equal(170.0, Comput.CurveThinkToTanAngle)

            ' Zeroing the shared values means only ReadCostomColorFile can restore them in the
            ' checks below.
            Comput.TextColorRgb(0) = 0
            Comput.TextColorRgb(2) = 0
            Comput.VentLineColorRgb(1) = 0
            gate.ReadCostomColorFile(ColourFile)
            Assert.Equal(10 / 255, Comput.TextColorRgb(0), 6)
            Assert.Equal(30 / 255, Comput.TextColorRgb(2), 6)
            Assert.Equal(1.0, Comput.VentLineColorRgb(1), 6)
            ' OK also writes lastColorSet.ini next to the colour file.
            Assert.True(File.Exists(Path.Combine(Folder, "iniFile", "lastColorSet.ini")))
        Finally
            ' Restores the shared tolerance flag and the 0.0254 line tolerance even when an
            ' assertion fails. The colours are not restored.
            Comput.UseCustomTolearnce = False
            Comput.TheLineTolearnce = 0.0254
        End Try
    End Sub

    <Fact>
    Public Sub ColourFilesSavedWhereTheDecimalSeparatorIsACommaGiveTheColoursBack()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "cam_dialog_comma")
        Directory.CreateDirectory(Folder)
        WhereTheDecimalSeparatorIsAComma(
            Sub()
                ' What the colour dialog's OK saves: the current colours and the custom colours of the standard dialog.
                Comput.TextColorRgb(0) = 10 / 255
                ' Index 15 of the known colours is written and read along with the text colour.
                ' 128/255 is about 0.50196, so its text form carries a decimal separator.
                Comput.TheKnownColor(15).G = 128 / 255
                gate.SaveIniColorFile(Path.Combine(Folder, "lastColorSet.ini"))
                gate.SaveCostomColorFile(Path.Combine(Folder, "myColor.color"))
                ' Both values are zeroed before reading, so the asserts pass only if the files
                ' written under the comma separator parse back.
                Comput.TextColorRgb(0) = 0
                Comput.TheKnownColor(15).G = 0
                gate.ReadIniColorFile(Path.Combine(Folder, "lastColorSet.ini"))
                gate.ReadCostomColorFile(Path.Combine(Folder, "myColor.color"))
                Assert.Equal(10 / 255, Comput.TextColorRgb(0), 6)
                Assert.Equal(128 / 255, Comput.TheKnownColor(15).G, 6)
            End Sub)
    End Sub
    <Fact>
    Public Sub OpenBoundaryCurvesTakeTheBoundaryColourAndGetTheirOwnBackWhenCleared()
        NewWorkPart()
        Dim Lines(2) As Tag
        For i As Integer = 0 To 2
            Dim ThisLine As New UFCurve.Line With {.start_point = New Double() {i, 0, 0}, .end_point = New Double() {i, 5, 0}}
            gate.ufSess.Curve.CreateLine(ThisLine, Lines(i))
            ' Every line starts with colour 7, which ClearLastSelectDriveCurve is expected to give
            ' back.
            gate.ufSess.Obj.SetColor(Lines(i), 7)
        Next
        ' Open boundaries are drawn in colour 6.
        Comput.TheOpenColor = 6
        Dim Props As UFObj.DispProps = Nothing
        Using f As New FormAddNXOper
            f.RdbOpen.Checked = True
            Invoke(f, "Set_Close_Opened_BoundaryByGivenCurveTag", Lines, 2, False)
            ' All three lines are expected in both the single-open-curve list and the open drive
            ' list.
            Assert.Equal(3, Module_NX_CAM.TheSingleOpenCurve.Length)
            Assert.Equal(3, Module_NX_CAM.OpenDriveCurve.Length)
            For Each ThisTag As Tag In Lines
                gate.ufSess.Obj.AskDisplayProperties(ThisTag, Props)
                Assert.Equal(6, Props.color)
            Next
            ' Clearing the last selection returns each curve to the colour it had before it was
            ' marked, 7 here.
            Invoke(f, "ClearLastSelectDriveCurve")
            For Each ThisTag As Tag In Lines
                gate.ufSess.Obj.AskDisplayProperties(ThisTag, Props)
                Assert.Equal(7, Props.color)
            Next
        End Using
    End Sub

    ' The program started on a new part, in the CAM module, with 加工›创建NX刻字操作 open.
    Private Shared Function OpenEngravingDialog(ByVal name As String) As FormAddNXOper
        OpenPartAsTheHostDoes(name)
        ' A fresh start holds no engraving dialog (an earlier test may have made one it never showed).
        Module_NX_CAM.TheCreateCamOperation_Form = Nothing
        ' Main is started through RunAnswering, whose result is the list of message texts it met,
        ' as the clean-button tests compare.
        RunAnswering(Sub() gate.Main())
        ' Single throws unless exactly one main window is open, so a leftover window from another
        ' test fails here.
        Dim main As FormMain = Application.OpenForms.OfType(Of FormMain)().Single()
        main.ToCAMToolStripMenuItem.PerformClick()
        ' An empty result means opening the engraving dialog raised no message.
        Assert.Empty(RunAnswering(Sub() main.CreatOperToolStripMenuItem.PerformClick()))
        Return Application.OpenForms.OfType(Of FormAddNXOper)().Single()
    End Function

    ' The program closed, and NX back in modeling for the next session.
    Private Shared Sub LeaveTheProgram()
        CloseProgram()
        ' Switching back to modeling leaves NX as the next OpenEngravingDialog expects to find it.
        gate.TheSess.ApplicationSwitchImmediate("UG_APP_MODELING")
    End Sub

    ' The visible controls that cover a visible sibling or stand outside their container.
    Private Shared Function Misplaced(ByVal c As Control) As List(Of String)
        ' Only visible children are measured. Their Bounds are in the parent's client coordinates,
        ' so they compare directly with ClientRectangle.
        Dim kids As Control() = c.Controls.Cast(Of Control)().Where(Function(k) k.Visible).ToArray()
        Dim found As New List(Of String)
        For i As Integer = 0 To kids.Length - 1
            ' Children of a FlowLayoutPanel or TabControl skip the containment check. Otherwise a
            ' child that pokes past the client area is reported as "Child outside Parent".
            If Not (TypeOf c Is FlowLayoutPanel OrElse TypeOf c Is TabControl OrElse c.ClientRectangle.Contains(kids(i).Bounds)) Then found.Add(kids(i).Name & " outside " & c.Name)
            ' Starting j after i reports each overlapping pair once, as "A over B". TabControl
            ' children skip this check.
            For j As Integer = i + 1 To kids.Length - 1
                If Not TypeOf c Is TabControl AndAlso kids(i).Bounds.IntersectsWith(kids(j).Bounds) Then found.Add(kids(i).Name & " over " & kids(j).Name)
            Next
            ' Recursion adds every descendant's findings, so one call covers the whole form.
            found.AddRange(Misplaced(kids(i)))
        Next
        Return found
    End Function

    <Fact>
    Public Sub EngravingDialogShowsEveryControlInPlaceAndOpensItsMoreAndSettingsDialogs()
        Dim dlg As FormAddNXOper = OpenEngravingDialog("engrave_layout_test.prt")
        Try
            ' Each drive type shows its own groups; none covers another or leaves its container.
            For Each drive As RadioButton In {dlg.RdbClose, dlg.RdbCurve, dlg.RdbDrillOper, dlg.RdbOpen}
                drive.Checked = True
                ' DoEvents lets the layout changes from the radio switch apply before the bounds
                ' are measured.
                Application.DoEvents()
                Assert.Empty(Misplaced(dlg))
            Next
            ' 自定义参数, 展开 >>>: the cut parameters dock beside the dialog, bottoms level, their top within its height.
            dlg.RdbMoreCutParam.Checked = True
            Invoke(dlg, "Label_ShowMore_Click", Nothing, EventArgs.Empty)
            Dim panel As FormMoreCutParm = Application.OpenForms.OfType(Of FormMoreCutParm)().Single()
            ' The docked panel's top must fall between the dialog's top and bottom edges.
            Assert.InRange(panel.Top, dlg.Top, dlg.Bottom)
            Assert.Empty(Misplaced(panel))
            ' 折叠, then 设置 opens them as a window of their own.
            Invoke(dlg, "Label_ShowMore_Click", Nothing, EventArgs.Empty)
            Invoke(dlg, "LabelLocalSetup_Click", Nothing, EventArgs.Empty)
            Assert.True(Application.OpenForms.OfType(Of FormMoreCutParm)().Single().Visible)
            ' 更多: the CAM settings; 串选公差设置: the precision and colour settings.
            Invoke(dlg, "LabelMoreSetup_Click_1", Nothing, EventArgs.Empty)
            Assert.Empty(Misplaced(Application.OpenForms.OfType(Of FormCamMoreSetup)().Single()))
            Dim setUpMisplaced As List(Of String) = Nothing
            ' The callback sees each form that RunAnswering meets. It skips all but FormSetUp, and
            ' measures and closes that one while the click is still running. If FormSetUp never
            ' appears, setUpMisplaced stays Nothing and Assert.Empty fails.
            RunAnswering(Sub() Invoke(dlg, "LabelSetCurveStringTolearnce_Click", Nothing, EventArgs.Empty),
                         Function(f)
                             If Not TypeOf f Is FormSetUp Then Return False
                             setUpMisplaced = Misplaced(f)
                             f.Close()
                             Return True
                         End Function)
            Assert.Empty(setUpMisplaced)
        Finally
            ' Closing in Finally keeps a failed assertion from leaving the program open for the
            ' next test.
            LeaveTheProgram()
        End Try
    End Sub

    <Fact>
    Public Sub CleanButtonsDeleteTheEmptyProgramsAndUnusedToolsAndExitClosesTheDialog()
        Dim dlg As FormAddNXOper = OpenEngravingDialog("engrave_clean_test.prt")
        Try
            ' A program with an operation cut by EM1, an empty program and a tool that nothing uses.
            Dim setup As CAM.CAMSetup = gate.TheWorkPart.CAMSetup
            Dim groups As CAM.NCGroupCollection = setup.CAMGroupCollection
            ' USED gets operation OP1 cut with EM1, EMPTY gets nothing, and EM9 differs from EM1
            ' only in the third argument and is used by no operation.
            Dim used As CAM.NCGroup = groups.CreateProgram(setup.GetRoot(CAM.CAMSetup.View.ProgramOrder), "mill_planar", "PROGRAM", CAM.NCGroupCollection.UseDefaultName.False, "USED")
            groups.CreateProgram(setup.GetRoot(CAM.CAMSetup.View.ProgramOrder), "mill_planar", "PROGRAM", CAM.NCGroupCollection.UseDefaultName.False, "EMPTY")
            Module_NX_CAM.CreateMillTool_5_Param("EM1", setup.GetRoot(CAM.CAMSetup.View.MachineTool), 1.0, 0.0, 0.0, 50.0, 10.0, 0.0, 1, 2, 1, 1, 0.0)
            Module_NX_CAM.CreateMillTool_5_Param("EM9", setup.GetRoot(CAM.CAMSetup.View.MachineTool), 9.0, 0.0, 0.0, 50.0, 10.0, 0.0, 1, 2, 1, 1, 0.0)
            setup.CAMOperationCollection.Create(used, groups.FindObject("METHOD"), groups.FindObject("EM1"), groups.FindObject("WORKPIECE"), "mill_planar", "PLANAR_MILL", CAM.OperationCollection.UseDefaultName.False, "OP1")
            ' 清除 beside 程序组 and beside 刀具, each confirmed.
            Assert.Equal({"确实要删除所有空的程序组吗？"}, RunAnswering(Sub() dlg.BtnCleanProg.PerformClick(), Choice:="Yes"))
            Assert.Equal({"确实要删除所有未使用的刀具吗？"}, RunAnswering(Sub() dlg.BtnCleanCut.PerformClick(), Choice:="Yes"))
            Assert.Null(groups.FindObject("EMPTY"))
            Assert.Null(groups.FindObject("EM9"))
            ' The program with an operation must survive as the same object.
            Assert.Same(used, groups.FindObject("USED"))
            Assert.NotNull(groups.FindObject("EM1"))
            ' Exit is expected to dispose the dialog, not just hide it.
            dlg.BtnExit.PerformClick()
            Assert.True(dlg.IsDisposed)
        Finally
            LeaveTheProgram()
        End Try
    End Sub

    <Fact>
    Public Sub CleanMethodsKeepsTheEmptyNoneMethodAndDeletesTheOtherEmptyOnes()
        Dim dlg As FormAddNXOper = OpenEngravingDialog("engrave_clean_methods_test.prt")
        Try
            ' The setup's own NONE method is empty, and so is a method of the user's.
            Dim groups As CAM.NCGroupCollection = gate.TheWorkPart.CAMSetup.CAMGroupCollection
            ' FINISH is created with no operations, so it is empty like NONE.
            groups.CreateMethod(gate.TheWorkPart.CAMSetup.GetRoot(CAM.CAMSetup.View.MachineMethod), "mill_planar", "MILL_METHOD", CAM.NCGroupCollection.UseDefaultName.False, "FINISH")
            Assert.Equal({"确实要删除所有空的方法组吗？"}, RunAnswering(Sub() dlg.BtnCleanNth.PerformClick(), Choice:="Yes"))
            Assert.NotNull(groups.FindObject("NONE"))
            Assert.Null(groups.FindObject("FINISH"))
        Finally
            LeaveTheProgram()
        End Try
    End Sub

    <Fact>
    Public Sub MoreCamSettingsGoToTheCamSetupWithTheDriveToleranceKeptAboveTheFinalOne()
        Dim dlg As FormAddNXOper = OpenEngravingDialog("engrave_more_test.prt")
        Try
            ' 更多: the dialog steps aside while the settings are open.
            Invoke(dlg, "LabelMoreSetup_Click_1", Nothing, EventArgs.Empty)
            Dim more As FormCamMoreSetup = Application.OpenForms.OfType(Of FormCamMoreSetup)().Single()
            ' The engraving dialog must be hidden while the settings window is open.
            Assert.False(dlg.Visible)
            ' Index 1 of the part-type list is expected to become UsePartBoundary 1.
            more.ComboBoxUsePartType.SelectedIndex = 1
            more.ChK_OpenPathStartEvent.Checked = True
            more.TextBoxFaceTolearnce.Text = "0.02"
            more.TextBoxTolearnceScale.Text = "0.01"
            Assert.Empty(RunAnswering(Sub() more.BtnOk.PerformClick()))
            Assert.Equal(1, Module_NX_CAM.NXCAMSetup.UsePartBoundary)
            Assert.True(Module_NX_CAM.NXCAMSetup.OpenToolPathStartEvent)
            Assert.Equal(0.02, Module_NX_CAM.NXCAMSetup.FaceProfileTolearnce)
            ' The drive tolerance is never below 1.05 times the final one.
            Assert.Equal(0.021, Module_NX_CAM.NXCAMSetup.FaceProfileToolPathTolearnce, 9)
            ' After OK the settings window is gone and the dialog is shown and enabled again.
            Assert.True(more.IsDisposed AndAlso dlg.Visible AndAlso dlg.Enabled)
        Finally
            LeaveTheProgram()
        End Try
    End Sub

    <Fact>
    Public Sub ToolPickedWithTheCutterLibraryTakesItsFeedSpeedAndLayerDepth()
        Dim dlg As FormAddNXOper = OpenEngravingDialog("engrave_cutter_lib_test.prt")
        Try
            ' Tool number 1, whose line in the installed CAM_Ini\ToolLib.txt reads 1_300_20000_0.2.
            Dim setup As CAM.CAMSetup = gate.TheWorkPart.CAMSetup
            Module_NX_CAM.CreateMillTool_5_Param("EM1", setup.GetRoot(CAM.CAMSetup.View.MachineTool), 1.0, 0.0, 0.0, 50.0, 10.0, 0.0, 1, 2, 1, 1, 0.0)
            dlg.CheckBoxUseCutterLib.Checked = True
            Assert.True(dlg.CheckBoxUseCutterLib.Checked)
            ' The navigator's selected nodes are set to the EM1 tool before the tool option is
            ' clicked, so the dialog picks up EM1.
            gate.ufSess.UiOnt.SelectedNodes = {setup.CAMGroupCollection.FindObject("EM1").Tag}
            dlg.RdbTool.PerformClick()
            Assert.Equal("EM1", dlg.TextBoxTool.Text)
            Assert.Equal("0.2", dlg.TextBoxLayerDepth.Text)
            ' The cut, first-cut and step feeds all take 300, and the spindle speed takes 20000,
            ' as do the layer depth of 0.2, from the tool line.
            Assert.Equal({300.0, 300.0, 300.0, 20000.0}, {Module_NX_CAM.NXCAMSetup.FedratCut, Module_NX_CAM.NXCAMSetup.FedratFirstCut, Module_NX_CAM.NXCAMSetup.FedratStepCut, Module_NX_CAM.NXCAMSetup.SpindleSpeed})
        Finally
            ' Clears the selection even on failure, so a later test does not pick up EM1.
            gate.ufSess.UiOnt.SelectedNodes = {}
            LeaveTheProgram()
        End Try
    End Sub
End Class
