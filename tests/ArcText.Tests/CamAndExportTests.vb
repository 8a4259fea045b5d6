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
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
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
End Class
