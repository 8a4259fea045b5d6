Imports System.Reflection
Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.UF

' The character-distance table and the pattern-fill dialog, through their own handlers.
Public Class DialogJobsTests

    ''' <summary>
    ''' Points the shared session handles in gate at a fresh part in the temp folder and makes it
    ''' the work part. It then clears the queued dialog answers, so selections queued by an earlier
    ''' test cannot answer a pick made by this one.
    ''' </summary>
    Private Shared Function NewWorkPart() As Part
        gate.TheSess = Session.GetSession()
        gate.ufSess = UFSession.GetUFSession()
        gate.TheWorkPart = gate.TheSess.Parts.NewPart(Path.Combine(Path.GetTempPath(), "dialog_test.prt"))
        StandInDialogs.Clear()
        Return gate.TheWorkPart
    End Function

    Private Shared Function Find(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        ' Searches the whole control tree and takes the first match. An unknown name throws
        ' IndexOutOfRangeException, and a control of another type throws InvalidCastException.
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Sub Invoke(ByVal f As Form, ByVal handler As String)
        ' Calls a form's handler by name as a click would, with a null sender and empty EventArgs.
        ' Private handlers are reached too. A misspelt name makes GetMethod return Nothing, and
        ' the Invoke then throws NullReferenceException.
        f.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub PairDistanceTypedInTheTableIsAppliedToTheZoneAndTheLayout()
        Comput.TheLocalTempBox = 2
        Array.Clear(Comput.TheTransCombStrValue, 0, Comput.TheTransCombStrValue.Length)
        Comput.TheCombStrValue2(AscW("H"c), AscW("I"c)) = 0
        gate.AdvancedCharDistanceFormEdit = New FormCharComb
        Find(Of TextBox)(gate.AdvancedCharDistanceFormEdit, "Text1").Text = "H"
        Find(Of TextBox)(gate.AdvancedCharDistanceFormEdit, "Text2").Text = "I"
        Using table As New FormCharDistanceTable
            Find(Of RichTextBox)(table, "RichTextBoxForDist").Text = "ABCDEFGHIJ"
            table.Show()
            ' Cell 7 holds the distance of the pair in character cells 7 and 8.
            Find(Of TextBox)(table, "TextBox_7").Text = "0.4"
            ' PerformClick runs the apply handler synchronously, so the shared tables are already
            ' updated when the form closes.
            Find(Of Button)(table, "BtnApply").PerformClick()
            table.Close()
        End Using
        gate.AdvancedCharDistanceFormEdit.Close()
        Assert.Equal(0.4, Comput.TheCombStrValue2(AscW("H"c), AscW("I"c)), 12)
        Assert.Equal(0.4, Comput.CombStrValue(AscW("H"c), AscW("I"c)), 12)
        Assert.Equal(0.0, Comput.TheCombStrValue2(AscW("G"c), AscW("H"c)), 12)
    End Sub

    <Fact>
    Public Sub PairTableExportedAndImportedComesBackTheSame()
        Dim file As String = Path.Combine(Path.GetTempPath(), "CharDistRoundTrip.dst")
        ' The table is indexed by character code 0 to 126 on both axes. The three entries test a
        ' negative value, a value above 1 and a tiny value, which must not be rounded to zero on
        ' the way through the file.
        Dim table(126, 126) As Double
        table(AscW("A"c), AscW("V"c)) = -0.35
        table(AscW("/"c), AscW(" "c)) = 1.25
        table(AscW("T"c), AscW("o"c)) = 0.000001
        Using f As New FormCharDistanceTable
            f.WritePairTableFile(file, table, "Delat")
            Dim back(126, 126) As Double
            ' A value pre-filled in the target that is not in the file must be gone after reading,
            ' or the whole-array comparison below fails.
            back(AscW("W"c), AscW("A"c)) = 9
            ' The read reports 3, the number of non-zero entries set above.
            Assert.Equal(3, f.ReadPairTableFile(file, back, "Delat"))
            ' Cast flattens both 2-D arrays in the same order, so every one of the 127 × 127
            ' values is compared.
            Assert.Equal(table.Cast(Of Double)(), back.Cast(Of Double)())
            ' A space-pair file holds other keys, so it gives nothing to the pair table.
            Assert.Equal(0, f.ReadPairTableFile(file, back, "SpChr"))
        End Using
    End Sub

    <Fact>
    Public Sub FillWithNothingPickedGetsTheProgramsMessage()
        NewWorkPart()
        ' Both indexes start at -1. After the OK, ThisOutProjCurveNum is expected to stay at -1 as
        ' well, meaning no fill curve was made.
        UG_Curve.TheTextFillCenterLineIndex = -1
        UG_Curve.TheFillBoundaryIndex = -1
        Using fill As New FormCharFillCurve
            ' The boundary pick is answered with no curve.
            StandInDialogs.QueueSelection(Selection.Response.Ok)
            Invoke(fill, "BtnSelectCurve_Click")
            ' RunAnswering returns the texts of the message boxes raised during the call. Exactly
            ' one is expected, the program's own message, and it must match verbatim.
            Dim shown As List(Of String) = RunAnswering(Sub() fill.BtnOk_Click(Nothing, EventArgs.Empty))
            Assert.Equal({"还没有选择轮廓曲线！"}, shown)
            Assert.Equal(-1, fill.ThisOutProjCurveNum)
        End Using
    End Sub

    <Fact>
    Public Sub ParallelLineFillKeepsItsAngleAndSpacingForEditing()
        ' Nothing as the settings file means no settings file is saved and restored around the
        ' work.
        WithProgramStarted(Nothing, Sub(p)
            ' A closed square, 10 × 10, as the boundary.
            Dim corners As Double()() = {New Double() {0, 0, 0}, New Double() {10, 0, 0}, New Double() {10, 10, 0}, New Double() {0, 10, 0}}
            Dim square As New List(Of TaggedObject)
            For i As Integer = 0 To 3
                ' The Mod 4 wraps the fourth line from (0,10,0) back to (0,0,0), closing the
                ' square.
                Dim l As New UFCurve.Line With {.start_point = corners(i), .end_point = corners((i + 1) Mod 4)}
                Dim t As Tag
                gate.ufSess.Curve.CreateLine(l, t)
                ' The created tags are turned into objects so they can be queued as the answer to
                ' the boundary pick.
                square.Add(Utilities.NXObjectManager.Get(t))
            Next
            UG_Curve.TheTextFillCenterLineIndex = -1
            UG_Curve.TheFillBoundaryIndex = -1
            UG_Curve.TheFillCurveBaseName = ""
            Dim fillCurve As NXObject
            Using fill As New FormCharFillCurve
                ' All four lines are given together as the answer to the boundary pick.
                StandInDialogs.QueueSelection(Selection.Response.Ok, square.ToArray())
                Invoke(fill, "BtnSelectCurve_Click")
                Find(Of RadioButton)(fill, "RdBLine").Checked = True
                Find(Of RadioButton)(fill, "RdbLineText").Checked = True
                Find(Of TextBox)(fill, "TextBox_Angle").Text = "30"
                Find(Of TextBox)(fill, "TextBox_UnitDist").Text = "1.5"
                Dim shown As List(Of String) = RunAnswering(Sub() fill.BtnOk_Click(Nothing, EventArgs.Empty))
                ' Any message shown is used as the failure text, so a failing run shows what the
                ' dialog reported.
                Assert.True(shown.Count = 0, String.Join(vbLf, shown))
                Assert.True(fill.ThisOutProjCurveNum >= 0)
                ' The first output curve is kept so a second dialog can be opened on it for
                ' editing.
                fillCurve = fill.ThisOutProjCurve(0)
            End Using
            Using edit As New FormCharFillCurve
                StandInDialogs.QueueSelection(Selection.Response.Ok, fillCurve)
                ' The update handler picks the existing fill curve. The controls, the shared angle
                ' and the boundary index must come back as they were entered above.
                Invoke(edit, "BtnUpdate_Click")
                Assert.True(Find(Of RadioButton)(edit, "RdBLine").Checked)
                Assert.True(Find(Of RadioButton)(edit, "RdbLineText").Checked)
                Assert.Equal("30", Find(Of TextBox)(edit, "TextBox_Angle").Text)
                Assert.Equal("1.5", Find(Of TextBox)(edit, "TextBox_UnitDist").Text)
                Assert.Equal(30.0, Comput.TheFillLineAngle)
                Assert.Equal(3, UG_Curve.TheFillBoundaryIndex)
            End Using
                               End Sub)
    End Sub

    ''' <summary>
    ''' Starts the program on a new part as the host does; the settings file the test names is put back
    ''' afterwards, since the dialogs write their settings where the program reads them.
    ''' </summary>
    Private Shared Sub WithProgramStarted(ByVal settingsFile As String, ByVal work As Action(Of Part))
        Dim p As Part = OpenPartAsTheHostDoes("dialog_job.prt")
        ' The program's main entry runs under RunAnswering so that messages raised at startup are
        ' answered instead of blocking.
        RunAnswering(Sub() gate.Main())
        ' The & "" turns a Nothing name into an empty string, because Path.Combine throws on a
        ' null argument.
        Dim file As String = Path.Combine(Environment.GetEnvironmentVariable("UGII_BASE_DIR"), "GALROTEC_Soft", "ArcText", "iniFile", settingsFile & "")
        ' Bytes are kept only when a file is named. ReadAllBytes throws if the named file does not
        ' exist.
        Dim kept As Byte() = If(settingsFile Is Nothing, Nothing, IO.File.ReadAllBytes(file))
        Try
            work(p)
        Finally
            ' The restore and close run in Finally, so a failed assertion inside the work still
            ' leaves the settings file and the program as they were found.
            If kept IsNot Nothing Then IO.File.WriteAllBytes(file, kept)
            CloseProgram()
        End Try
    End Sub

    <Fact>
    Public Sub BoltHoleLayoutIsDrawnOnThePartAndDeleted()
        WithProgramStarted("lastSideWallBackData.ini",
            Sub(p)
                Dim setup As FormSetup_Public = ShowForm(New FormSetup_Public)
                setup.RdbLayout1.Checked = True
                setup.TextBoxLayoutD0.Text = "400"
                setup.TextBoxLayoutD1.Text = "450"
                setup.TextBoxHoleNum.Text = "4"
                setup.TextBoxHoleDia.Text = "12"
                setup.RdbZeroDefine.Checked = True
                setup.TextBoxZeroAngleDefine.Text = "0"
                setup.RdbAngleAlign1.Checked = True
                ' The update click must run without any message box.
                Assert.Empty(RunAnswering(Sub() setup.BtnUpdateLayoutHole.PerformClick()))
                Dim holes As Arc() = p.ObjectsOf(Of Arc)().Where(Function(a) a.Name <> "").ToArray()
                ' Eight named arcs: 4 holes on each of the two rings, 400 and 450.
                Assert.Equal(8, holes.Length)
                ' The layout centre is read from the main form's X and Y boxes. Val gives 0 for an
                ' empty box.
                Dim centre As Double() = {Val(gate.TheMainForm.TextBox_X.Text), Val(gate.TheMainForm.TextBox_Y.Text)}
                For Each hole As Arc In holes
                    ' Radius 6 is half the 12 entered as the hole diameter.
                    Assert.Equal(6.0, hole.Radius, 6)
                    Dim dx As Double = hole.CenterPoint.X - centre(0), dy As Double = hole.CenterPoint.Y - centre(1)
                    Dim ring As Double = Math.Sqrt(dx * dx + dy * dy)
                    ' Each hole must sit on one of the two rings to within 1e-6.
                    Assert.True(Math.Abs(ring - 400) < 0.000001 Or Math.Abs(ring - 450) < 0.000001, ring.ToString)
                    ' Half a pitch (45°) after the zero angle.
                    Assert.Equal(45.0, (Math.Atan2(dy, dx) * 180 / Math.PI + 360) Mod 90, 6)
                Next
                ' The hole count is also written to the part as a string attribute.
                Assert.Equal("4", p.GetUserAttribute("SideWallBackLayoutHoleNum", NXObject.AttributeType.String, -1).StringValue)
                setup.BtnDelete.PerformClick()
                ' Delete must remove every named arc the layout drew.
                Assert.Empty(p.ObjectsOf(Of Arc)().Where(Function(a) a.Name <> ""))
            End Sub)
    End Sub

    <Fact>
    Public Sub GlobalSettingsSetTheSplitterWidthAndTheCamLinkOfTheNextDraw()
        WithProgramStarted("lastSideWallBackData.ini",
            Sub(p)
                Dim Main As FormMain = gate.TheMainForm
                ' Link mode is switched on once, before both passes.
                Main.LinkTextToolStripMenuItem.PerformClick()
                ' The first pass runs unlinked and the second linked. Each pass reopens the
                ' settings dialog and draws once.
                For Each Linked As Boolean In {False, True}
                    Main.SetUp_PublicToolStripMenuItem.PerformClick()
                    Dim setup As FormSetup_Public = Application.OpenForms.OfType(Of FormSetup_Public)().Single()
                    ' Index 5 gives width 6 and index 1 gives width 2, so the splitter width is
                    ' the selected index plus one. The same holds in the next test, where index 3
                    ' gives 4.
                    setup.ComboBox_SplitterWidth.SelectedIndex = If(Linked, 1, 5)
                    setup.CheckBoxReplaceFirst.Checked = Linked
                    setup.BtnOk.PerformClick()
                    Assert.Equal(If(Linked, 2, 6), Main.SplitRT12.SplitterWidth)
                    Assert.Equal(Linked, Main.UpdFirstToolStripMenuItem.Checked)
                    ' The draw behind the licence check: a linked text group keeps its handle for the CAM operations.
                    Main.RtBox1_GotFocus(Nothing, Nothing)
                    Main.RtBox1.Text = "TYRE"
                    ' TakeOutOfBtnNX_Click is private and takes no parameters, hence reflection
                    ' with a Nothing argument list.
                    RunAnswering(Sub() GetType(FormMain).GetMethod("TakeOutOfBtnNX_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, Nothing))
                    ' Each pass adds one group whose name ends in "Group", so the last such group
                    ' is the one this pass drew.
                    Dim Drawn As Group = p.ObjectsOf(Of Group)().Last(Function(g) g.Name.EndsWith("Group"))
                    Assert.Equal(Linked, Drawn.HasUserAttribute("GroupHandleString_Melbeto1968", NXObject.AttributeType.String, -1))
                Next
                ' Back to the plain arc-text mode the next start expects.
                Main.ArcTextToolStripMenuItem.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub GlobalSettingsWithEmptyCountBoxesStillApplyTheOtherSettings()
        WithProgramStarted("lastSideWallBackData.ini",
            Sub(p)
                Dim Main As FormMain = gate.TheMainForm
                Main.SetUp_PublicToolStripMenuItem.PerformClick()
                Dim setup As FormSetup_Public = Application.OpenForms.OfType(Of FormSetup_Public)().Single()
                setup.ComboBox_SplitterWidth.SelectedIndex = 3
                ' Both count boxes are emptied in one step. The splitter width chosen in the same
                ' dialog must still be applied.
                setup.TextBoxOverlapNum.Text = "" : setup.TextBoxHoleNum.Text = ""
                setup.BtnOk.PerformClick()
                Assert.Equal(4, Main.SplitRT12.SplitterWidth)
                ' An empty hole count takes its least, 2.
                Assert.Equal(2, gate.SideWallBackLayoutHoleNum)
            End Sub)
    End Sub

    <Fact>
    Public Sub GlobalSettingsCloseWhenAnotherPartIsDisplayed()
        WithProgramStarted(Nothing,
            Sub(p)
                Dim setup As FormSetup_Public = ShowForm(New FormSetup_Public)
                ' The returned texts are the messages raised while the dialog is activated with
                ' another part displayed. Both the dialog and gate.TheFlagForm must end up
                ' disposed.
                Dim Texts = ActivateWithAnotherPartDisplayed(p, setup)
                Assert.True(Texts.Any(Function(t) t.Contains("在当前的文件中无法使用，程序必须立即关闭")), String.Join(vbLf, Texts))
                Assert.True(setup.IsDisposed)
                Assert.True(gate.TheFlagForm.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub CutPatternAndOneSpeedFeedsGoToTheCamSetup()
        WithProgramStarted("lastSet.ini",
            Sub(p)
                ' The shared CAM operation form and the show type are set before the more-params
                ' form is shown.
                Module_NX_CAM.TheCreateCamOperation_Form = New FormAddNXOper
                Comput.MoreCutParamFormShowType = 1
                Dim more As New FormMoreCutParm With {.Owner = gate.TheMainForm}
                ShowForm(more)
                ' The radial one-way menu item sets the mode label and turns off the cut-angle
                ' choice.
                more.RadialZigToolStripMenuItem.PerformClick()
                Assert.Equal("径向单向", more.LabelCutMode.Text)
                Assert.False(more.ComboBoxCutAngle.Enabled)
                more.CheckBoxOnlyOneSpeed.Checked = True
                more.TextBoxCutFedrat.Text = "777"
                ' Closing the form is what stores the values into NXCAMSetup, and it must raise no
                ' message.
                Assert.Empty(RunAnswering(Sub() more.Close()))
                Assert.Equal(11, Module_NX_CAM.NXCAMSetup.BoundaryCutMode)
                ' With one speed checked, the single feed of 777 goes to both the first-cut and
                ' the step-cut feed.
                Assert.Equal(777.0, Module_NX_CAM.NXCAMSetup.FedratFirstCut)
                Assert.Equal(777.0, Module_NX_CAM.NXCAMSetup.FedratStepCut)
                Assert.True(Module_NX_CAM.NXCAMSetup.UseOneCutSpeedID)
            End Sub)
    End Sub

    <Fact>
    Public Sub TextFillRadialLinesAreSpacedByTheDistanceWhateverTheDialogSwitch()
        WithProgramStarted(Nothing,
            Sub(p)
                ' The fill dialog's switch set to angle spacing must not change how text is filled.
                UG_Curve.FillCurveUnitDistType = 1
                Dim lines() As Tag = Nothing, last As Integer
                Try
                    ' FillCurveUnitDistType is put back to 0 in Finally, so a throw here cannot
                    ' leave the switch on for later tests.
                    UG_Curve.CreatCharFillCurveAuto(2, 10, 6, {50.0, 0, 0}, 0, 1.0, 0, lines, last, {0.0, 0, 0}, True, 0, 0, 0)
                Finally
                    UG_Curve.FillCurveUnitDistType = 0
                End Try
                ' last is the index of the last line made, so at least five lines are required.
                Assert.True(last >= 4)
                ' Only the first last + 1 tags are filled. Each line's direction angle is taken
                ' and sorted so neighbours can be compared.
                Dim angles As Double() = lines.Take(last + 1).Select(
                    Function(t)
                        Dim l As Line = CType(Utilities.NXObjectManager.Get(t), Line)
                        Return Math.Atan2(l.EndPoint.Y - l.StartPoint.Y, l.EndPoint.X - l.StartPoint.X)
                    End Function).OrderBy(Function(a) a).ToArray()
                ' An arc of 1.0 at the character's radius of 50 between neighbouring lines.
                For i As Integer = 1 To angles.Length - 1
                    ' The angle between neighbouring lines is arc length over radius: 1.0 / 50 =
                    ' 0.02 radians.
                    Assert.Equal(1.0 / 50, angles(i) - angles(i - 1), 9)
                Next
            End Sub)
    End Sub

End Class
