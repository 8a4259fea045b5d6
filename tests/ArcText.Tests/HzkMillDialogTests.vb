Imports System.Reflection
Imports System.Windows.Forms

' The HZK block and cavity milling dialogs: their settings files, the cavity group attributes and the tap thread rule.
<Collection("ArcText globals")>
Public Class HzkMillDialogTests

    ''' <summary>
    ''' Finds only non-public instance methods. A public or misspelt name gives Nothing, and the
    ''' Invoke then throws.
    ''' </summary>
    Private Shared Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim m As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic)
        Return m.Invoke(target, args)
    End Function

    Private Shared Function TempFile(ByVal name As String) As String
        ' The Guid makes each file name unique, so tests never read another test's settings file.
        Return Path.Combine(Path.GetTempPath(), "hzk_" & name & "_" & Guid.NewGuid().ToString("N") & ".ini")
    End Function

    <Fact>
    Public Sub HzkConfigSavedAndReopenedGivesTheSameValues()
        Dim first As String = TempFile("hzk1"), second As String = TempFile("hzk2")
        Using f As New FormCreateSolid_Hzk_And_Operation
            f.TextBoxHzkName.Text = "HW7"
            f.TextBoxDepth.Text = "21.5"
            f.Rdb_OnThick.Checked = True
            f.CheckBoxThreadTap.Checked = True
            f.ComboBoxSpindleType.SelectedIndex = 1
            f.TextBoxThreadName.Text = "12"
            f.TextBoxTapPitch.Text = "1.25"
            f.TextBox_K1_Tag.Text = "_R1"
            ' The second dialog reads the file and then saves it again. Identical text in both
            ' files proves that every saved field is read back into the control it came from.
            CallPrivate(f, "SaveHzkConfigFile", first)
        End Using
        Using g As New FormCreateSolid_Hzk_And_Operation
            CallPrivate(g, "ReadHzkConfigFile", first)
            Assert.Equal("HW7", g.TextBoxHzkName.Text)
            Assert.True(g.Rdb_OnThick.Checked)
            ' The two thickness choices exclude each other, so reading one as checked must leave
            ' the other unchecked.
            Assert.False(g.Rdb_OnMidThick.Checked)
            Assert.Equal(1, g.ComboBoxSpindleType.SelectedIndex)
            Assert.Equal("1.25", g.TextBoxTapPitch.Text)
            CallPrivate(g, "SaveHzkConfigFile", second)
        End Using
        Assert.Equal(File.ReadAllText(first), File.ReadAllText(second))
    End Sub

    <Fact>
    Public Sub DalbezoConfigSavedAndReopenedGivesTheSameValues()
        Dim first As String = TempFile("dal1"), second As String = TempFile("dal2")
        Using f As New FormHZK_PlanMill
            f.TextBoxOperName.Text = "HW_HZK9"
            f.CheckBoxPreDrill.Checked = True
            f.CheckBoxArcSpeedControl.Checked = False
            f.RdbMidLayer.Checked = True
            f.RdbThick_Max.Checked = True
            f.ComboBox_C.SelectedIndex = 1
            f.TextBoxCommonNum_C.Text = "4"
            f.TextBox_DJ_Tag2.Text = "_X2"
            ' This is the same round trip as above, for the cavity milling dialog and its own
            ' settings file format.
            CallPrivate(f, "SaveDalbezoConfigFile", first)
        End Using
        Using g As New FormHZK_PlanMill
            CallPrivate(g, "ReadDalbezoConfigFile", first)
            Assert.Equal("HW_HZK9", g.TextBoxOperName.Text)
            Assert.True(g.CheckBoxPreDrill.Checked)
            Assert.True(g.RdbMidLayer.Checked)
            Assert.True(g.RdbThick_Max.Checked)
            Assert.Equal(1, g.ComboBox_C.SelectedIndex)
            CallPrivate(g, "SaveDalbezoConfigFile", second)
        End Using
        Assert.Equal(File.ReadAllText(first), File.ReadAllText(second))
    End Sub

    <Fact>
    Public Sub BothMillingDialogsClosedAndOpenedAgainFromTheMenuShowTheValuesLeft()
        ' Starts the program the way the host does, in a fresh session with the data folder as
        ' installed. The values seen in round 1 can then only come from round 0 of this test.
        OpenPartAsTheHostDoes("hzk_reopen_test.prt")
        RunAnswering(Sub() gate.Main())
        Dim main As FormMain = gate.TheMainForm
        Try
            ' The CAM menu item is clicked first, and the milling items are opened after it.
            CallPrivate(main, "ToCAMToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            For Each round As Integer In {0, 1}
                ' 创建铣活字块操作, then 创建活字槽铣操作: the second time they show what the first left.
                RunAnswering(Sub() CallPrivate(main, "MillHzkToolStripMenuItem_Click", Nothing, EventArgs.Empty))
                Dim block As FormCreateSolid_Hzk_And_Operation = Application.OpenForms.OfType(Of FormCreateSolid_Hzk_And_Operation)().Single()
                ' Round 0 only sets values. Round 1 checks that closing the dialog kept them and
                ' that reopening it from the menu showed them again.
                If round = 1 Then Assert.Equal({"HW7", "21.5", "1"}, {block.TextBoxHzkName.Text, block.TextBoxDepth.Text, block.ComboBoxSpindleType.SelectedIndex.ToString()})
                block.TextBoxHzkName.Text = "HW7" : block.TextBoxDepth.Text = "21.5" : block.ComboBoxSpindleType.SelectedIndex = 1
                RunAnswering(Sub() block.Close())
                RunAnswering(Sub() CallPrivate(main, "MillBlockCavityToolStripMenuItem_Click", Nothing, EventArgs.Empty))
                Dim cavity As FormHZK_PlanMill = Application.OpenForms.OfType(Of FormHZK_PlanMill)().Single()
                If round = 1 Then Assert.Equal({"HW_HZK9", "7.5", "True"}, {cavity.TextBoxOperName.Text, cavity.TextBoxDepth.Text, cavity.RdbMidLayer.Checked.ToString()})
                cavity.TextBoxOperName.Text = "HW_HZK9" : cavity.TextBoxDepth.Text = "7.5" : cavity.RdbMidLayer.Checked = True
                RunAnswering(Sub() cavity.Close())
            Next
        Finally
            ' Every window is closed even if an assert failed, so none is left open into a later
            ' test.
            CloseProgram()
        End Try
    End Sub

    <Fact>
    Public Sub CavityGroupKeepsTheDialogSettingsForReEditing()
        Dim group As New NXOpen.CAM.NCGroup
        Dim first As String = TempFile("grp1"), second As String = TempFile("grp2")
        ' This value is set before the dialogs are built.
        ModuleDALBEZO_Mill.DalbezoPlanMillBoundNum = -1
        Using f As New FormHZK_PlanMill
            f.TextBoxTool_R.Text = "EM16"
            f.TextBoxDepth.Text = "7.5"
            f.TextBoxBackDwell.Text = "1.5"
            f.RdbThick_Inside.Checked = True
            CallPrivate(f, "SetDataFromGroupAttrib", group)
            CallPrivate(f, "SaveDalbezoConfigFile", first)
        End Using
        Using g As New FormHZK_PlanMill
            Assert.True(CBool(CallPrivate(g, "GetDataFromGroupAttrib", group)))
            Assert.Equal("EM16", g.TextBoxTool_R.Text)
            Assert.True(g.RdbThick_Inside.Checked)
            CallPrivate(g, "SaveDalbezoConfigFile", second)
        End Using
        ' Lines are kept as "Name/value". The operation-name line is left out of the comparison,
        ' and every other setting must match line for line.
        Dim firstLines As String() = File.ReadAllLines(first).Where(Function(l) Not l.StartsWith("TextBoxOperName/")).ToArray()
        Dim secondLines As String() = File.ReadAllLines(second).Where(Function(l) Not l.StartsWith("TextBoxOperName/")).ToArray()
        Assert.Equal(firstLines, secondLines)
    End Sub

    <Fact>
    Public Sub BlockOutlineKeepsTheDialogSettingsForReEditing()
        gate.TheSess = NXOpen.Session.GetSession()
        gate.ufSess = NXOpen.UF.UFSession.GetUFSession()
        gate.TheWorkPart = gate.TheSess.Parts.NewPart(Path.Combine(Path.GetTempPath(), "hzk_outline_test.prt"))
        ' Attribute writes use the shared attribute info, so its type is set to string before the
        ' settings are stored on the curve.
        ModuleCreateInsideLib.TheAttribInfo.Type = NXOpen.NXObject.AttributeType.String
        Dim t As NXOpen.Tag
        gate.ufSess.Curve.CreateLine(New NXOpen.UF.UFCurve.Line With {.start_point = {0, 0, 0}, .end_point = {10, 0, 0}}, t)
        Dim outline() As NXOpen.Curve = {CType(NXOpen.Utilities.NXObjectManager.Get(t), NXOpen.Curve)}
        ' The outline and the X direction are private fields, reached through reflection.
        Dim outlineField As FieldInfo = GetType(FormCreateSolid_Hzk_And_Operation).GetField("LocalHzkBoubdaryCurve", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim vectX As FieldInfo = GetType(FormCreateSolid_Hzk_And_Operation).GetField("LocalTransFormVectX", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The settings of a block are stored on the first curve of its outline; an outline of one curve is enough.
        Using f As New FormCreateSolid_Hzk_And_Operation
            vectX.SetValue(f, New Double() {0.0, 1.0, 0.0})
            f.TextBox_FinishedMill.Text = "BM6"
            CallPrivate(f, "SetCamAttribOnFormToHzkBoundary", outline(0))
        End Using
        Using g As New FormCreateSolid_Hzk_And_Operation
            ' The reading dialog needs the outline set before GetHzkParamFromBoundary runs.
            outlineField.SetValue(g, outline)
            CallPrivate(g, "GetHzkParamFromBoundary", outline(0))
            Assert.Equal({0.0, 1.0, 0.0}, CType(vectX.GetValue(g), Double()))
            Assert.Equal("BM6", g.TextBox_FinishedMill.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MillingWithNothingSelectedGetsTheProgramsMessages()
        gate.TheSess = NXOpen.Session.GetSession()
        gate.ufSess = NXOpen.UF.UFSession.GetUFSession()
        gate.TheWorkPart = gate.TheSess.Parts.NewPart(Path.Combine(Path.GetTempPath(), "hzk_mill_test.prt"))
        ' This marks that no side face has been chosen, which the cavity dialog reports before
        ' doing anything else.
        UG_Curve.TheTireSideFaceIndex = -1
        Using cavity As New FormHZK_PlanMill
            ' Exactly one message is expected from each dialog, and no other message may appear.
            Assert.Equal({"还没有选择侧模曲面！请返回主界面选取"}, RunAnswering(Sub() CallPrivate(cavity, "BtnCreateSection_Click", Nothing, EventArgs.Empty)))
        End Using
        Using block As New FormCreateSolid_Hzk_And_Operation
            Assert.Equal({"还没有选择活字块轮廓曲线！"}, RunAnswering(Sub() CallPrivate(block, "BtnCreateOperation_Click", Nothing, EventArgs.Empty)))
        End Using
    End Sub

    <Fact>
    Public Sub TapThreadComesFromTheBottomHoleDiameter()
        Using f As New FormCreateSolid_Hzk_And_Operation
            ' The second and third arguments are ByRef outputs, the thread size and the pitch,
            ' written back into the args array.
            Dim args() As Object = {8.5, "", 0.0}
            Dim m As MethodInfo = f.GetType().GetMethod("GetThreadPitchByBottomHoleDia", BindingFlags.Instance Or BindingFlags.NonPublic)
            m.Invoke(f, args)
            ' An 8.5 bottom hole gives size 10 with pitch 1.5, and 6.8 gives size 8 with pitch
            ' 1.25, as in the metric coarse tap-drill table.
            Assert.Equal("10", args(1))
            Assert.Equal(1.5, args(2))
            args = {6.8, "", 0.0}
            m.Invoke(f, args)
            Assert.Equal("8", args(1))
            Assert.Equal(1.25, args(2))
        End Using
    End Sub

End Class
