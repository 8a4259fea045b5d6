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
        Return File.ReadAllLines(Path.Combine(Path.GetTempPath(), product, "Drawing1.txt"))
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

    ' Starts the program with a plane tyre side face picked and draws text with its HZK block, as 绘制 does once the
    ' licence check has passed; gives the block's top arc, which carries the block data.
    Private Shared Function DrawHzkBlock(ByVal name As String, ByRef main As FormMain) As Curve
        main = StartOnNewPart(name)
        Dim face As Face = Body.Sheet(gate.TheWorkPart, New Geom.PlaneSurf(Geom.Frame.FromZ(New Geom.V3(0, 0, -5), New Geom.V3(0, 0, 1)), 1000)).GetFaces()(0)
        StandInDialogs.QueueSelection(Selection.Response.Ok, face)
        CallPrivate(main, "LabelPickupTopFace_Click", Nothing, EventArgs.Empty)
        main.TextBoxRadius.Text = "300"
        main.RtBox1.Text = "AB"
        main.Chk_HZK.Checked = True
        Dim theMain As FormMain = main
        RunAnswering(Sub() CallPrivate(theMain, "TakeOutOfBtnNX_Click"), Function(f) f.Modal AndAlso TypeOf f Is CheckFontLibForm AndAlso f.Visible.Equals(True) AndAlso CloseForm(f))
        Return gate.TheWorkPart.ObjectsOf(Of Curve)().Single(Function(c) c.HasUserAttribute("DranoTix_HzkName", NXObject.AttributeType.String, -1))
    End Function

    Private Shared Function CloseForm(ByVal f As Form) As Boolean
        f.Close()
        Return True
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
            Assert.Equal("活字块", dlg.DataGridView.Rows(0).Cells(0).Value)
            Assert.Equal("300.00", dlg.DataGridView.Rows(0).Cells(1).Value)

            ' 输出活字块图纸 to AutoCAD: the sheet block, then a line of texts per block.
            Comput.ExportToZWCAD_AutoCAD = 1
            Comput.AcadStart_ID = False
            shown = RunAnswering(Sub() CallPrivate(dlg, "BtnAcad_Click", Nothing, EventArgs.Empty))
            Assert.DoesNotContain(shown, Function(m) m.Contains("关闭"))
            Dim drawing() As String = DrawingLines("AutoCAD")
            Dim sheet As Integer = File.ReadAllLines(Path.Combine(gate.The_UGII_BASE_DIR_Path, "GALROTEC_Soft", "ArcText", "HzkBlank.dwg")).Count(Function(l) l.Contains(" handle="))
            Assert.Equal(sheet, drawing.Count(Function(l) l.Contains(" handle=") AndAlso Not l.StartsWith("TEXT ")))
            Assert.Contains(drawing, Function(l) l.StartsWith("TEXT ") AndAlso l.Contains("text=""活字块"""))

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
            Dim before As Integer = If(Directory.Exists(Path.Combine(Path.GetTempPath(), "Excel")), Directory.GetFiles(Path.Combine(Path.GetTempPath(), "Excel")).Length, 0)
            shown = RunAnswering(Sub() CallPrivate(dlg, "LabelHzkExcel_Click", Nothing, EventArgs.Empty))
            Dim book As String = New DirectoryInfo(Path.Combine(Path.GetTempPath(), "Excel")).GetFiles("Book*.csv").OrderBy(Function(f) f.LastWriteTimeUtc).Last().FullName
            Dim rows = File.ReadAllLines(book).Select(Function(l) l.Split(","c).Select(Function(c) c.Trim(""""c)).ToArray()).ToArray()
            Dim header() As String = rows.Single(Function(r) r(0) = "活块名称")
            Assert.DoesNotContain("面积", header)
            Assert.Contains("中心半径", header)
            Dim blocks = rows.Where(Function(r) r(0) = "活字块").ToArray()
            Assert.Single(blocks)
            Assert.Equal("300.00", blocks(0)(Array.IndexOf(header, "中心半径")))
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
            Dim op As CAM.Operation = setup.CAMOperationCollection.FindObject("P001_1")
            Assert.Same(prog, op.GetParent(CAM.CAMSetup.View.ProgramOrder))
            Assert.Same(mcs, op.GetParent(CAM.CAMSetup.View.Geometry))
            Assert.Same(tool, op.GetParent(CAM.CAMSetup.View.MachineTool))
            Assert.Equal(charA.Concat(charB).OrderBy(Function(t) t), op.GeometryTags.OrderBy(Function(t) t))
            Assert.Equal(0.3, op.ParamNumber("SurfaceContourBuilder.CutParameters.TextDepth.Value", 0), 6)
            Assert.Equal(300.0, op.ParamNumber("SurfaceContourBuilder.FeedsBuilder.FeedCutBuilder.Value", 0))
            Assert.Contains("name P001_1", PartText.ToText(gate.TheWorkPart))
        Finally
            CloseForms()
        End Try
    End Sub
End Class
