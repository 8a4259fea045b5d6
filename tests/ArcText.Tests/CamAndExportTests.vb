Imports System.Reflection
Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.UF

' The export of curves to AutoCAD/ZWCAD, the HZK drawing dialog, and the CAM jobs, each started behind the
' licence check through the program's own handlers and procedures.
<Collection("ArcText globals")>
Public Class CamAndExportTests

    Private Shared Sub CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Sub

    ' The program started on a new part, as the host starts it, with the CAD stand-ins installed.
    Private Shared Function StartOnNewPart(ByVal name As String) As FormMain
        OpenPartAsTheHostDoes(name)
        CadStandIn.ComRegistration.Register(GetType(AutoCAD.AcadApplication), GetType(ZWCAD.ZcadApplication))
        RunAnswering(Sub() gate.Main())
        Return Application.OpenForms.OfType(Of FormMain)().Single()
    End Function

    Private Shared Sub CloseForms()
        CloseProgram()
    End Sub

    ' The entity lines of a stand-in drawing, keyed by kind.
    Private Shared Function DrawingLines(ByVal product As String) As String()
        Return File.ReadAllLines(Path.Combine(HostSession.TempFolder, product, "Drawing1.txt"))
    End Function

    ' The values of each "key=" field of an entity line, rounded to 6 places.
    Private Shared Function Fields(ByVal line As String, ByVal key As String) As Double()()
        Return line.Split(" "c).Where(Function(s) s.StartsWith(key & "=")).Select(Function(s) s.Substring(key.Length + 1).Split(","c).Select(Function(v) Math.Round(Val(v), 6)).ToArray()).ToArray()
    End Function

    ' A line, an arc and a spline as the text drawing leaves them: named text curves of the part.
    Private Shared Function TextCurves() As Tag()
        Dim ufs As UFSession = UFSession.GetUFSession()
        Dim curves(2) As Tag
        ufs.Curve.CreateLine(New UFCurve.Line With {.start_point = {0, 0, 0}, .end_point = {10, 0, 0}}, curves(0))
        ufs.Curve.CreateArcThru3pts(1, {15, 0, 0}, {10 + 5 * Math.Cos(Math.PI / 4), 5 * Math.Sin(Math.PI / 4), 0}, {10, 5, 0}, curves(1))
        Dim thru = {New Double() {0, 10, 0}, New Double() {3, 12, 0}, New Double() {6, 11, 0}, New Double() {9, 14, 0}}.Select(Function(p) New UFCurve.PtSlopeCrvatr With {.point = p, .slope = {0, 0, 0}, .crvatr = {0, 0, 0}}).ToArray()
        ufs.Curve.CreateSplineThruPts(3, 0, 4, thru, Nothing, 0, curves(2))
        Return curves
    End Function

    <Fact>
    Public Sub TextCurvesExportedToAutoCadFlatAndToZwcadGroupedLeaveMatchingEntities()
        Dim main As FormMain = StartOnNewPart("cad_export_test.prt")
        Try
            Dim curves() As Tag = TextCurves()
            Dim picked = curves.Select(Function(t) CType(Utilities.NXObjectManager.Get(t), TaggedObject)).ToArray()
            Comput.CurveObligeToAcadXYPlain = True
            Comput.BreakSplineForAcad = False
            For Each product As String In {"AutoCAD", "ZWCAD"}
                Comput.ExportToZWCAD_AutoCAD = If(product = "AutoCAD", 1, 0)
                Comput.AcadStart_ID = False : Comput.ZWCADStart_ID = False ' a new drawing
                StandInDialogs.QueueSelection(Selection.Response.Ok, picked)
                ' 输出所选曲线 for AutoCAD, 成组输出 for ZWCAD.
                Dim shown = RunAnswering(Sub() CallPrivate(main, If(product = "AutoCAD", "AcadOutToolStripMenuItem_Click", "GroupCurveToAcadToolStripMenuItem_Click"), Nothing, EventArgs.Empty))
                Assert.DoesNotContain(shown, Function(m) m.Contains("关闭") OrElse m.Contains("没有发现"))
                Dim lines() As String = DrawingLines(product)
                Assert.Equal({New Double() {0, 0, 0}, New Double() {10, 0, 0}}, Fields(lines.Single(Function(l) l.StartsWith("LINE ")), "pt"))
                Dim arc As String = lines.Single(Function(l) l.StartsWith("ARC "))
                Assert.Equal({New Double() {10, 0, 0}}, Fields(arc, "pt"))
                Assert.Equal({New Double() {5, 0, Math.Round(Math.PI / 2, 6)}}, Fields(arc, "val"))
                Dim fit = Fields(lines.Single(Function(l) l.StartsWith("SPLINE ")), "pt")
                Assert.Equal({0.0, 10, 0}, fit.First())
                Assert.Equal({9.0, 14, 0}, fit(fit.Length - 3))
                ' Each entity takes the curve's colour (ACI), none is left ByLayer.
                Assert.DoesNotContain(256.0, lines.Where(Function(l) l.Contains(" handle=")).Select(Function(l) Fields(l, "color")(0)(0)))
                Dim groups = lines.Where(Function(l) l.StartsWith("GROUP ")).Select(Function(l) l.Split(" "c).Last()).Where(Function(items) items.Contains(","c)).ToArray()
                If product = "AutoCAD" Then
                    Assert.Empty(groups)
                Else
                    Assert.Equal(3, groups.Single().Split(","c).Length)
                End If
            Next
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub DrawnTextFromTheToolBarGoesToTheCadProgramThePublicSettingsChooseFlatOrAsItsGroup()
        Dim face As Face = Nothing
        Dim text() As Curve = VentAndSolidTextTests.StartAndDrawText("cad_text_test.prt", face, linked:=True)
        CadStandIn.ComRegistration.Register(GetType(AutoCAD.AcadApplication), GetType(ZWCAD.ZcadApplication))
        Try
            Dim main As FormMain = gate.TheMainForm
            For Each product As String In {"ZWCAD", "AutoCAD"}
                ' 公共设置: the CAD program, splines kept whole, NX groups kept as groups for AutoCAD only.
                CallPrivate(main, "SetUp_PublicToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                Dim setup As FormSetup_Public = Application.OpenForms.OfType(Of FormSetup_Public)().Single()
                setup.Rdb_Acad.Checked = product = "AutoCAD"
                setup.Rdb_ZWCad.Checked = product = "ZWCAD"
                setup.CheckBoxBreakSplineForAcad.Checked = False
                setup.CheckBoxGroupOutToAcad.Checked = product = "AutoCAD"
                RunAnswering(Sub() setup.BtnOk.PerformClick())
                Comput.AcadStart_ID = False : Comput.ZWCADStart_ID = False ' a new drawing
                ' 输出当前文字 (tool bar): the whole linked block, its centre arc and line too.
                Dim shown = RunAnswering(Sub() main.DrawToAcadToolStripButton.PerformClick())
                Assert.Equal({product & "还没有打开，必须立即打开。"}, shown.Select(Function(m) m.Replace("中望CAD", "ZWCAD")))
                ' An entity per curve, the splines as splines.
                Dim count As Integer = text.Length + 2
                Dim entities = DrawingLines(product).Where(Function(l) l.Contains(" handle=") AndAlso Not l.StartsWith("GROUP ")).ToArray()
                Assert.Equal(count, entities.Length)
                Assert.Equal(text.OfType(Of Spline)().Count(), entities.Count(Function(l) l.StartsWith("SPLINE ")))
                Dim groups = DrawingLines(product).Where(Function(l) l.StartsWith("GROUP ")).Select(Function(l) l.Split(" "c).Last()).Where(Function(items) items.Contains(","c)).ToArray()
                If product = "ZWCAD" Then Assert.Empty(groups) Else Assert.Equal(count, groups.Single().Split(","c).Length)
            Next
        Finally
            CloseForms()
        End Try
    End Sub

    ' Starts the program with a plane tyre side face picked and draws text with its HZK block, as 绘制 does once the
    ' licence check has passed; gives the block's top arc, which carries the block data.
    Private Shared Function DrawHzkBlock(ByVal name As String, ByRef main As FormMain) As Curve
        main = StartOnNewPart(name)
        Dim face As Face = Body.Sheet(gate.TheWorkPart, New Geom.PlaneSurf(Geom.Frame.FromZ(New Geom.V3(0, 0, -5), New Geom.V3(0, 0, 1)), 1000)).GetFaces()(0)
        StandInDialogs.QueueSelection(Selection.Response.Ok, face)
        CallPrivate(main, "LabelPickupTopFace_Click", Nothing, EventArgs.Empty)
        ' 关联文字: the drawn text and its block are kept in a group of their own.
        CallPrivate(main, "LinkTextToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        main.TextBoxRadius.Text = "300"
        main.RtBox1.Text = "AB"
        ' Only zone 1 holds text (a start may bring back the text of the last session).
        For Each zone As RichTextBox In {main.RtBox2, main.RtBox3, main.RtBox4, main.RtBox5, main.RtBox6, main.RtBox7, main.RtBox8, main.RtBox9, main.RtBox10}
            zone.Clear()
        Next
        main.Chk_HZK.Checked = True
        ' 活字块设计 (FormHZK on the whole text): the block's name and its own width (not sized to the text), kept by OK.
        main.Label41_Click(Nothing, EventArgs.Empty)
        Dim design As FormHZK = Application.OpenForms.OfType(Of FormHZK)().Single()
        design.TextBox_HzkName.Text = "HZK01"
        design.CheckBox_AutoHZK.Checked = False
        design.TextBox_Width.Text = "20"
        design.BtnOk.PerformClick()
        Dim theMain As FormMain = main
        Dim shown = RunAnswering(Sub() CallPrivate(theMain, "TakeOutOfBtnNX_Click"), Function(f) f.Modal AndAlso TypeOf f Is CheckFontLibForm AndAlso f.Visible.Equals(True) AndAlso CloseForm(f))
        Dim tops = gate.TheWorkPart.ObjectsOf(Of Curve)().Where(Function(c) c.HasUserAttribute("DranoTix_HzkName", NXObject.AttributeType.String, -1)).ToArray()
        Assert.True(tops.Length = 1, String.Join(vbLf, shown) & " / " & String.Join(",", Comput.HZK_Data_All.ArcArrayNum, Comput.HZK_Data_All.VirtualHzk, Comput.HZK_Data_All.Type, Comput.DrawTextToArc, Comput.DrawTextToLine, UG_Curve.ugCurveNum, gate.TheWorkPart.ObjectsOf(Of Curve)().Count()))
        Return tops(0)
    End Function

    Private Shared Function CloseForm(ByVal f As Form) As Boolean
        f.Close()
        Return True
    End Function

    ' The points of an operation's tool path as its CLSF file gives them (GOTO x, y, z).
    Private Shared Function ClsfPoints(ByVal op As CAM.Operation) As Geom.V3()
        Dim cls As String = Path.Combine(Path.GetTempPath(), op.Name & ".cls")
        gate.TheWorkPart.CAMSetup.OutputClsf({op}, "CLSF_STANDARD", cls, 1)
        Return File.ReadAllLines(cls).Where(Function(l) l.StartsWith("GOTO/")).Select(Function(l) l.Substring(5).Split(","c)).Select(Function(v) New Geom.V3(Val(v(0)), Val(v(1)), Val(v(2)))).ToArray()
    End Function

    <Fact>
    Public Sub HzkDrawingDialogWritesItsBlocksToTheDrawingAndItsTableWithTheConfiguredColumnsToTheWorkbook()
        Dim main As FormMain = Nothing
        Dim top As Curve = DrawHzkBlock("hzk_drawing_test.prt", main)
        Try
            Dim dlg As Form_HZK_DesignForACAD = ShowForm(New Form_HZK_DesignForACAD)
            StandInDialogs.QueueSelection(Selection.Response.ObjectSelected, top)
            Dim shown = RunAnswering(Sub() CallPrivate(dlg, "BtnSelectTopArc_Click", Nothing, EventArgs.Empty))
            Assert.True(shown.Count = 0, String.Join(vbLf, shown))
            Assert.Equal("HZK01", dlg.DataGridView.Rows(0).Cells(0).Value)
            Assert.Equal("300.00", dlg.DataGridView.Rows(0).Cells(1).Value)

            ' 输出活字块图纸 to AutoCAD: the sheet block, then a line of texts per block.
            Comput.ExportToZWCAD_AutoCAD = 1
            Comput.AcadStart_ID = False
            shown = RunAnswering(Sub() CallPrivate(dlg, "BtnAcad_Click", Nothing, EventArgs.Empty))
            Assert.DoesNotContain(shown, Function(m) m.Contains("关闭"))
            Dim drawing() As String = DrawingLines("AutoCAD")
            Dim sheet As Integer = File.ReadAllLines(Path.Combine(gate.The_UGII_BASE_DIR_Path, "GALROTEC_Soft", "ArcText", "HzkBlank.dwg")).Count(Function(l) l.Contains(" handle="))
            Assert.Equal(sheet, drawing.Count(Function(l) l.Contains(" handle=") AndAlso Not l.StartsWith("TEXT ")))
            Assert.Contains(drawing, Function(l) l.StartsWith("TEXT ") AndAlso l.Contains("text=""HZK01"""))

            ' FormExcelOutSet (配置): the area column is switched off and kept as the HZK layout.
            Dim configured As Boolean = False
            RunAnswering(Sub() CallPrivate(dlg, "Label4_Click_1", Nothing, EventArgs.Empty),
                         Function(f)
                             Dim setup = TryCast(f, FormExcelOutSet)
                             If setup Is Nothing OrElse configured Then Return False
                             configured = True
                             ' Run from the dialog's own message loop, where the confirmations are answered.
                             setup.BeginInvoke(Sub()
                                                   setup.ListViewExcelItem.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "面积").Checked = False
                                                   CallPrivate(setup, "LabelOutForHzk_Click", Nothing, EventArgs.Empty)
                                                   setup.BtnOk.PerformClick()
                                               End Sub)
                             Return True
                         End Function)
            Dim before As Integer = If(Directory.Exists(Path.Combine(HostSession.TempFolder, "Excel")), Directory.GetFiles(Path.Combine(HostSession.TempFolder, "Excel")).Length, 0)
            shown = RunAnswering(Sub() CallPrivate(dlg, "LabelHzkExcel_Click", Nothing, EventArgs.Empty))
            Dim book As String = New DirectoryInfo(Path.Combine(HostSession.TempFolder, "Excel")).GetFiles("Book*.csv").OrderBy(Function(f) f.LastWriteTimeUtc).Last().FullName
            Dim rows = File.ReadAllLines(book).Select(Function(l) l.Split(","c).Select(Function(c) c.Trim(""""c)).ToArray()).ToArray()
            Dim header() As String = rows.Single(Function(r) r(0) = "活块名称")
            Assert.DoesNotContain("面积", header)
            Assert.Contains("中心半径", header)
            Dim blocks = rows.Where(Function(r) r(0) = "HZK01").ToArray()
            Assert.Single(blocks)
            Assert.Equal("300.00", blocks(0)(Array.IndexOf(header, "中心半径")))
            ' The width designed in FormHZK.
            Assert.Equal("20.00", blocks(0)(Array.IndexOf(header, "活块宽度")))
        Finally
            CloseForms()
        End Try
    End Sub

    Private Shared Function Line(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double) As Tag
        Dim t As Tag
        gate.ufSess.Curve.CreateLine(New UFCurve.Line With {.start_point = {x0, y0, 0}, .end_point = {x1, y1, 0}}, t)
        Return t
    End Function

    Private Shared Function Objects(ByVal tags As IEnumerable(Of Tag)) As TaggedObject()
        Return tags.Select(Function(t) CType(Utilities.NXObjectManager.Get(t), TaggedObject)).ToArray()
    End Function

    <Fact>
    Public Sub EngravingDialogMakesTheOperationInTheGroupsChosenWithTheTextAsDriveAndTheDepthAndFeedEntered()
        Dim main As FormMain = StartOnNewPart("engrave_dialog_test.prt")
        Try
            ' 进入加工模块, then a program, an MCS and an end mill in the part.
            CallPrivate(main, "ToCAMToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim setup As CAM.CAMSetup = gate.TheWorkPart.CAMSetup
            Dim prog As CAM.NCGroup = setup.CAMGroupCollection.CreateProgram(setup.GetRoot(CAM.CAMSetup.View.ProgramOrder), "mill_planar", "PROGRAM", CAM.NCGroupCollection.UseDefaultName.False, "ENGRAVE")
            Dim mcs As CAM.NCGroup = Module_NX_CAM.CreateMcsGroup(setup.GetRoot(CAM.CAMSetup.View.Geometry), "MCS_TEXT")
            Module_NX_CAM.CreateMillTool_5_Param("EM1", setup.GetRoot(CAM.CAMSetup.View.MachineTool), 1.0, 0.0, 0.0, 50.0, 10.0, 0.0, 1, 2, 1, 1, 0.0)
            Dim tool As CAM.NCGroup = setup.CAMGroupCollection.FindObject("EM1")
            ' Two single-line characters on radius 300, named as the text drawing names them.
            UG_Curve.ObjName = "T"
            Dim charA As Tag() = {Line(0, 300, 2, 305), Line(2, 305, 4, 300)}
            Dim charB As Tag() = {Line(6, 300, 6, 305), Line(6, 305, 9, 302.5)}
            UG_Curve.SetCurveAttribute(charA(0), 0, "A") : UG_Curve.SetCurveAttribute(charA(1), 1, "A")
            UG_Curve.SetCurveAttribute(charB(0), 0, "B") : UG_Curve.SetCurveAttribute(charB(1), 1, "B")

            ' 创建NX刻字操作: the groups picked in the Operation Navigator, the text as open boundary.
            Dim dlg As FormAddNXOper = ShowForm(New FormAddNXOper)
            For Each pick In {Tuple.Create(dlg.RdbProg, prog), Tuple.Create(dlg.RdbMcs, mcs), Tuple.Create(dlg.RdbTool, tool)}
                gate.ufSess.UiOnt.SelectedNodes = {pick.Item2.Tag}
                pick.Item1.PerformClick()
            Next
            gate.ufSess.UiOnt.SelectedNodes = {}
            Assert.Equal({"ENGRAVE", "MCS_TEXT", "EM1"}, {dlg.TextBoxProg.Text, dlg.TextBoxMcs.Text, dlg.TextBoxTool.Text})
            dlg.RdbOpen.Checked = True
            dlg.RdbDriveManu.Checked = True
            StandInDialogs.QueueSelection(Selection.Response.Ok, Objects(charA.Concat(charB)))
            Dim shown = RunAnswering(Sub() CallPrivate(dlg, "BtnSelectOpenCurve_Click", Nothing, EventArgs.Empty))
            Assert.True(shown.Count = 0, String.Join(vbLf, shown))
            dlg.TextBox_Oper.Text = "P001"
            dlg.TextBoxDepth.Text = "0.3"
            dlg.CheckBoxAddNormalDepth.Checked = True
            ' The feed on the custom cut parameters (展开 >>>, FormMoreCutParm).
            CallPrivate(dlg, "Label_ShowMore_Click", Nothing, EventArgs.Empty)
            CType(GetType(FormAddNXOper).GetField("ThisMoreCutForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg), FormMoreCutParm).TextBoxCutFedrat.Text = "300"

            ' 创建, behind its licence check: the two advice prompts of an open boundary are answered 继续.
            StandInDialogs.QueueMessageButton(1)
            StandInDialogs.QueueMessageButton(1)
            shown = RunAnswering(Sub() dlg.BtnOk2_Sub_Again_Sub(), Function(f) TypeOf f Is FormShowWrap)
            Assert.True(shown.Count = 0, String.Join(vbLf, shown))
            Dim op As CAM.Operation = setup.CAMOperationCollection.FindObject("P001")
            Assert.Same(prog, op.GetParent(CAM.CAMSetup.View.ProgramOrder))
            Assert.Same(mcs, op.GetParent(CAM.CAMSetup.View.Geometry))
            Assert.Same(tool, op.GetParent(CAM.CAMSetup.View.MachineTool))
            Assert.Equal(charA.Concat(charB).OrderBy(Function(t) t), op.GeometryTags.OrderBy(Function(t) t))
            Assert.Equal(0.3, op.ParamNumber("SurfaceContourBuilder.CutParameters.TextDepth.Value", 0), 6)
            Assert.Equal(300.0, op.ParamNumber("SurfaceContourBuilder.FeedsBuilder.FeedCutBuilder.Value", 0))
            Assert.NotEmpty(ClsfPoints(op))
            Assert.Contains("name P001", PartText.ToText(gate.TheWorkPart))

            ' 封闭边界, 框选 on two squares, made the same way.
            Dim squares As Tag() = {Line(20, 300, 24, 300), Line(24, 300, 24, 304), Line(24, 304, 20, 304), Line(20, 304, 20, 300),
                                    Line(30, 300, 34, 300), Line(34, 300, 34, 304), Line(34, 304, 30, 304), Line(30, 304, 30, 300)}
            dlg.RdbClose.Checked = True
            StandInDialogs.QueueSelection(Selection.Response.Ok, Objects(squares))
            shown = RunAnswering(Sub() CallPrivate(dlg, "BtnSelectAllClosedBoundary_Click", Nothing, EventArgs.Empty))
            Assert.True(shown.Count = 0, String.Join(vbLf, shown))
            dlg.TextBox_Oper.Text = "P002"
            ' 创建 behind its licence check: the outlines and holes joined into the drive, then the creation.
            shown = RunAnswering(Sub()
                                     CallPrivate(dlg, "DriveCurveTwoInOne")
                                     dlg.BtnOk2_Sub_Again_Sub()
                                 End Sub, Function(f) TypeOf f Is FormShowWrap)
            Assert.True(shown.Count = 0, String.Join(vbLf, shown))
            Dim closed As CAM.Operation = setup.CAMOperationCollection.FindObject("P002")
            Assert.Equal(squares.OrderBy(Function(t) t), closed.GeometryTags.OrderBy(Function(t) t))
            Assert.Equal(0.3, closed.ParamNumber("SurfaceContourBuilder.CutParameters.TextDepth.Value", 0), 6)
            Assert.Equal(300.0, closed.ParamNumber("SurfaceContourBuilder.FeedsBuilder.FeedCutBuilder.Value", 0))
            Assert.NotEmpty(ClsfPoints(closed))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub CavityDialogMakesTheSectionThePlanarMillAndTheDrillOperationsWithItsTools()
        Dim main As FormMain = Nothing
        Dim top As Curve = DrawHzkBlock("cavity_test.prt", main)
        Try
            CallPrivate(main, "ToCAMToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim bottom As Face = Body.Sheet(gate.TheWorkPart, New Geom.PlaneSurf(Geom.Frame.FromZ(New Geom.V3(0, 0, -60), New Geom.V3(0, 0, -1)), 1000)).GetFaces()(0)
            ' 创建活字槽铣操作: the side mould's bottom face, the block outline, its bottom hole, the default tools.
            Dim dlg As FormHZK_PlanMill = ShowForm(New FormHZK_PlanMill)
            StandInDialogs.QueueSelection(Selection.Response.ObjectSelected, bottom)
            CallPrivate(dlg, "BtnSelectBotFace_Click", Nothing, EventArgs.Empty)
            Dim outline = gate.TheWorkPart.ObjectsOf(Of Curve)().Where(Function(c) c.Color = top.Color AndAlso c.Layer = top.Layer).ToArray()
            ' The outline's lines and arcs and the hole are picked in the dialogs' own lists.
            RunAnswering(Sub() CallPrivate(dlg, "BtnSelectCurveOutside_Click", Nothing, EventArgs.Empty), PickFromSelectionList(outline))
            Dim hole As Curve = gate.TheWorkPart.ObjectsOf(Of Curve)().Single(Function(c) c.Name.EndsWith("_HOLE_0"))
            RunAnswering(Sub() CallPrivate(dlg, "BtnSelectHole_Click", Nothing, EventArgs.Empty), PickFromSelectionList(hole))
            dlg.CheckBox_Hole.Checked = True
            dlg.CheckBoxPreDrill.Checked = True
            dlg.TextBoxBaseToolDia.Text = "6"
            CallPrivate(dlg, "BtnCreateToolByLib_Click", Nothing, EventArgs.Empty)
            Assert.Equal({"EM6", "DRL6A118", "DRL10A118"}, {dlg.TextBoxTool_R.Text, dlg.TextBoxTool_PreDrill.Text, dlg.TextBoxTool_Hole.Text})

            ' 创建操作, behind its licence check; the program's advice on tool sizes is answered by closing it.
            dlg.TextBoxOperName.Text = "HW_HZK"
            dlg.TextBoxDepth.Text = "18" : dlg.TextBoxFloorStock_F.Text = "0.3" : dlg.TextBoxEngSafeDist.Text = "24" : dlg.TextBoxPreDrillDepthOffset.Text = "1"
            Dim shown = RunAnswering(Sub() CallPrivate(dlg, "CreateCavityOperations"))
            Assert.DoesNotContain(shown, Function(m) m.Contains("直线长度为零") OrElse m.Contains("请重新指定"))
            Dim setup As CAM.CAMSetup = gate.TheWorkPart.CAMSetup
            Dim prog As CAM.NCGroup = setup.CAMGroupCollection.FindObject("HW_HZK")
            Dim Op = Function(name As String) CType(setup.CAMOperationCollection.FindObject(name), CAM.Operation)
            ' The pre-drill at the cavity, the planar mills of the cavity with the main cutter, the hole drilling.
            Assert.Same(prog, Op("HW_HZK_Y").GetParent(CAM.CAMSetup.View.ProgramOrder))
            Assert.Equal("DRL6A118", Op("HW_HZK_Y").GetParent(CAM.CAMSetup.View.MachineTool).Name)
            For Each name As String In {"HW_HZK_K", "HW_HZK_Q", "HW_HZK_C", "HW_HZK_D"}
                Assert.IsType(Of CAM.PlanarMilling)(Op(name))
                Assert.Same(prog, Op(name).GetParent(CAM.CAMSetup.View.ProgramOrder))
                Assert.Equal("EM6", Op(name).GetParent(CAM.CAMSetup.View.MachineTool).Name)
            Next
            ' Each planar mill keeps the cavity outline as its part boundary. The roughing steps down from the top face
            ' (-5) to the floor stock above the cavity floor (18 deep); the floor finish reaches the floor.
            Dim outlineTags = outline.Select(Function(c) c.Tag).OrderBy(Function(t) t).ToArray()
            For Each name As String In {"HW_HZK_K", "HW_HZK_Q", "HW_HZK_C", "HW_HZK_D"}
                Assert.Equal(outlineTags, Op(name).GeometryTags.OrderBy(Function(t) t).ToArray())
            Next
            Assert.Equal(-22.7, ClsfPoints(Op("HW_HZK_K")).Min(Function(p) p.Z), 3)
            Assert.Equal(-23.0, ClsfPoints(Op("HW_HZK_D")).Min(Function(p) p.Z), 3)
            ' The pre-drill: from the engage distance above the top face down to 1 above the floor, and back.
            Assert.Equal({19.0, -22.0, 19.0}, ClsfPoints(Op("HW_HZK_Y")).Select(Function(p) Math.Round(p.Z, 3)).ToArray())
            Dim drill As CAM.Operation = Op("HW_HZK_DC_0")
            Assert.Equal("DRL10A118", drill.GetParent(CAM.CAMSetup.View.MachineTool).Name)
            Assert.Equal({hole.Tag}, drill.GeometryTags.ToArray())
            ' The cavity's radial section is drawn beside it.
            Assert.True(CInt(GetType(FormHZK_PlanMill).GetField("LocalSectionIndex", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg)) >= 0)
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub BlockMillingDialogMakesTheBlockSolidAndItsMillingAndDrillingOperations()
        Dim main As FormMain = Nothing
        Dim top As Curve = DrawHzkBlock("block_mill_test.prt", main)
        Try
            Dim bottom As Face = Body.Sheet(gate.TheWorkPart, New Geom.PlaneSurf(Geom.Frame.FromZ(New Geom.V3(0, 0, -60), New Geom.V3(0, 0, -1)), 1000)).GetFaces()(0)
            StandInDialogs.QueueSelection(Selection.Response.Ok, bottom)
            CallPrivate(main, "LabelPickupBottomFace_Click", Nothing, EventArgs.Empty)
            ' 进入加工模块, then 创建铣活字块操作: the block outline, its hole, the default cutters.
            CallPrivate(main, "ToCAMToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim shown = RunAnswering(Sub() CallPrivate(main, "MillHzkToolStripMenuItem_Click", Nothing, EventArgs.Empty))
            Assert.True(shown.Count = 0, String.Join(vbLf, shown))
            Dim dlg As FormCreateSolid_Hzk_And_Operation = Application.OpenForms.OfType(Of FormCreateSolid_Hzk_And_Operation)().Single()
            ' The outline's lines and arcs and the hole are picked in the dialog's own lists.
            Dim outline = gate.TheWorkPart.ObjectsOf(Of Curve)().Where(Function(c) c.Color = top.Color AndAlso c.Layer = top.Layer).ToArray()
            Assert.Contains(outline, Function(c) TypeOf c Is Arc)
            RunAnswering(Sub() CallPrivate(dlg, "BtnSelectCurve_Click", Nothing, EventArgs.Empty), PickFromSelectionList(outline))
            Dim hole As Curve = gate.TheWorkPart.ObjectsOf(Of Curve)().Single(Function(c) c.Name.EndsWith("_HOLE_0"))
            shown = RunAnswering(Sub() CallPrivate(dlg, "BtnSelectHole_Click", Nothing, EventArgs.Empty), PickFromSelectionList(hole))
            Assert.True(shown.Count = 0, String.Join(vbLf, shown))
            dlg.TextBoxMainToolDia.Text = "6"
            CallPrivate(dlg, "LabelDefaultCutter_Click", Nothing, EventArgs.Empty)
            dlg.TextBoxHzkName.Text = "HW"
            dlg.TextBoxDepth.Text = "18" : dlg.TextBoxHoleDesignDepth.Text = "12" : dlg.TextBoxDrillMinDist.Text = "3"

            ' 创建操作: the block's solids first, then its program group of operations.
            shown = RunAnswering(Sub() CallPrivate(dlg, "BtnCreateOperation_Click", Nothing, EventArgs.Empty))
            Assert.True(gate.TheWorkPart.ObjectsOf(Of Body)().Count(Function(b) Not b.IsSheetBody) > 0)
            Dim setup As CAM.CAMSetup = gate.TheWorkPart.CAMSetup
            Dim group As CAM.NCGroup = setup.CAMGroupCollection.FindObject("HW")
            Dim Op = Function(name As String) CType(setup.CAMOperationCollection.FindObject(name), CAM.Operation)
            ' The side roughing contour cuts the block's solid with the main cutter.
            Assert.Same(group, Op("HW_K1").GetParent(CAM.CAMSetup.View.ProgramOrder))
            Assert.Equal("EM6", Op("HW_K1").GetParent(CAM.CAMSetup.View.MachineTool).Name)
            ' Its flow curves are the edges at the foot and the head of the block's four walls, and its passes climb
            ' from the one loop to the other.
            Dim edgeZ As New List(Of Double)
            For Each t As Tag In Op("HW_K1").GeometryTags
                Dim v1(2), v2(2) As Double, n As Integer
                gate.ufSess.Modl.AskEdgeVerts(t, v1, v2, n)
                edgeZ.AddRange({v1(2), v2(2)})
            Next
            Assert.Equal(8, Op("HW_K1").GeometryTags.Count)
            Dim climb = ClsfPoints(Op("HW_K1"))
            Assert.Contains(climb, Function(p) Math.Abs(p.Z - edgeZ.Min()) < 0.001)
            Assert.Contains(climb, Function(p) Math.Abs(p.Z - edgeZ.Max()) < 0.001)
            Assert.True(edgeZ.Max() - edgeZ.Min() > 1)
            ' The bottom is milled from the back (tool axis -Z) inside the block outline, up to the block's bottom
            ' (the top face -5 less the depth 18).
            Assert.Equal(gate.TheWorkPart.ObjectsOf(Of Curve)().Where(Function(c) c.Color = top.Color AndAlso c.Layer = top.Layer).Select(Function(c) c.Tag).OrderBy(Function(t) t).ToArray(),
                         Op("HW_D").GeometryTags.OrderBy(Function(t) t).ToArray())
            Assert.Equal(-23.0, ClsfPoints(Op("HW_D")).Max(Function(p) p.Z), 3)
            ' Drilling, chamfering and tapping at the block's holes (one picked gives all of its block), the tap
            ' sized from the hole.
            Dim holes = gate.TheWorkPart.ObjectsOf(Of Curve)().Where(Function(c) c.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1) AndAlso
                                                                          c.GetUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1).StringValue = "HZK_HOLE_0").Select(Function(c) c.Tag).OrderBy(Function(t) t).ToArray()
            Assert.Equal(2, holes.Length)
            Assert.Equal(holes, Op("HW_ZK").GeometryTags.OrderBy(Function(t) t).ToArray())
            ' Each hole is drilled from the clearance 3 below the block's bottom up the design depth 12 into it.
            Assert.Equal({-26.0, -11.0, -26.0, -26.0, -11.0, -26.0}, ClsfPoints(Op("HW_ZK")).Select(Function(p) Math.Round(p.Z, 3)).ToArray())
            Assert.Equal("DRL10A118", Op("HW_ZK").GetParent(CAM.CAMSetup.View.MachineTool).Name)
            Assert.Equal(holes, Op("HW_GS").GeometryTags.OrderBy(Function(t) t).ToArray())
            Assert.Equal("TAP_M12X1.75", Op("HW_GS").GetParent(CAM.CAMSetup.View.MachineTool).Name)
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub ToolDialogFromTheMenuPutsTheEndMillInThePartWithItsDiameter()
        Dim main As FormMain = StartOnNewPart("tool_dialog_test.prt")
        Try
            ' 加工›创建刀具 (in the CAM module): an end mill of diameter 8, named by the dialog.
            CallPrivate(main, "ToCAMToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim named As String = Nothing
            Dim shown = RunAnswering(Sub() CallPrivate(main, "CreateCutterToolStripMenuItem_Click", Nothing, EventArgs.Empty),
                                     Function(f)
                                         Dim dlg = TryCast(f, FormSelectDalbezoMillTool)
                                         If dlg Is Nothing OrElse named IsNot Nothing Then Return False
                                         dlg.TabControlToolCreate.SelectedIndex = 0
                                         dlg.CheckBox_AutoToolName.Checked = True
                                         dlg.TextBoxMill_ToolDia.Text = "8"
                                         named = dlg.TextBoxToolName.Text
                                         dlg.BtnCreateTool.PerformClick()
                                         Return True
                                     End Function)
            Assert.True(shown.Count = 0, String.Join(vbLf, shown))
            Assert.Equal("EM8", named)
            Dim tool As CAM.NCGroup = gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject("EM8")
            Assert.Same(gate.TheWorkPart.CAMSetup.GetRoot(CAM.CAMSetup.View.MachineTool), tool.GetParent())
            Assert.Equal(8.0, tool.ParamNumber("MillToolBuilder.TlDiameterBuilder.Value", 0))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub ProgramGroupIsCreatedInsideTheProgramSelectedInTheNavigator()
        Dim main As FormMain = StartOnNewPart("program_group_test.prt")
        Try
            CallPrivate(main, "ToCAMToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim setup As CAM.CAMSetup = gate.TheWorkPart.CAMSetup
            Dim parent As CAM.NCGroup = setup.CAMGroupCollection.CreateProgram(setup.GetRoot(CAM.CAMSetup.View.ProgramOrder), "mill_planar", "PROGRAM", CAM.NCGroupCollection.UseDefaultName.False, "SIDE")
            ' 创建程序组 from the engraving dialog, inside the program picked in the navigator.
            Dim dlg As FormAddNXOper = ShowForm(New FormAddNXOper)
            CallPrivate(dlg, "LabelCreateProg_Click", Nothing, EventArgs.Empty)
            Dim create As FormCreateProgGroup = Application.OpenForms.OfType(Of FormCreateProgGroup)().Single()
            create.TextBoxNewProgNcGroupName.Text = "SIDE_TEXT"
            gate.ufSess.UiOnt.SelectedNodes = {parent.Tag}
            Dim shown = RunAnswering(Sub() create.BtnCreateInside.PerformClick())
            gate.ufSess.UiOnt.SelectedNodes = {}
            Assert.True(shown.Count = 0, String.Join(vbLf, shown))
            Dim made As CAM.NCGroup = setup.CAMGroupCollection.FindObject("SIDE_TEXT")
            Assert.Same(parent, made.GetParent())
            Assert.Contains(made, parent.GetMembers())
            ' Inside the root, NC_PROGRAM, which has no parent of its own.
            create.TextBoxNewProgNcGroupName.Text = "ROOT_TEXT"
            Dim root As CAM.NCGroup = setup.GetRoot(CAM.CAMSetup.View.ProgramOrder)
            gate.ufSess.UiOnt.SelectedNodes = {root.Tag}
            shown = RunAnswering(Sub() create.BtnCreateInside.PerformClick())
            gate.ufSess.UiOnt.SelectedNodes = {}
            Assert.True(shown.Count = 0, String.Join(vbLf, shown))
            Assert.Contains(setup.CAMGroupCollection.FindObject("ROOT_TEXT"), root.GetMembers())
            ' The same name again is refused with the program's message.
            shown = RunAnswering(Sub() create.BtnCreateInside.PerformClick())
            Assert.Equal({"同名程序组或程序已经存在！"}, shown)
        Finally
            CloseForms()
        End Try
    End Sub
End Class
