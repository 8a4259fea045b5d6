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

    Private Shared Function Dbg(f As Form) As Boolean
        IO.File.AppendAllText("/tmp/scratch/forms.txt", "FORM " & f.GetType().FullName & " " & f.Text & vbLf)
        f.Close()
        Return True
    End Function

    <Fact>
    Public Sub ScratchHzk()
        Dim main As FormMain = StartOnNewPart("hzk_drawing_test.prt")
        Try
            Dim face As Face = Body.Sheet(gate.TheWorkPart, New Geom.PlaneSurf(Geom.Frame.FromZ(New Geom.V3(0, 0, -5), New Geom.V3(0, 0, 1)), 1000)).GetFaces()(0)
            StandInDialogs.QueueSelection(Selection.Response.Ok, face)
            CallPrivate(main, "LabelPickupTopFace_Click", Nothing, EventArgs.Empty)
            main.RtBox1.Text = "AB"
            main.Chk_HZK.Checked = True
            Dim shown = RunAnswering(Sub() CallPrivate(main, "TakeOutOfBtnNX_Click"), AddressOf Dbg)
            Console.WriteLine(String.Join(vbLf, shown))
            Dim top As Curve = gate.TheWorkPart.ObjectsOf(Of Curve)().First(Function(c) c.HasUserAttribute("HzkCenterRadius", NXObject.AttributeType.String, -1))
            Dim dlg As New Form_HZK_DesignForACAD
            shown = RunAnswering(Sub() ShowForm(dlg), AddressOf Dbg)
            Console.WriteLine(String.Join(vbLf, shown))
            StandInDialogs.QueueSelection(Selection.Response.ObjectSelected, top)
            shown = RunAnswering(Sub() CallPrivate(dlg, "BtnSelectTopArc_Click", Nothing, EventArgs.Empty), AddressOf Dbg)
            Console.WriteLine(String.Join(vbLf, shown))
            For Each r As DataGridViewRow In dlg.DataGridView.Rows
                Console.WriteLine(String.Join(" | ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) If(c.Value Is Nothing, "", c.Value.ToString))))
            Next
            Comput.ExportToZWCAD_AutoCAD = 1
            shown = RunAnswering(Sub() CallPrivate(dlg, "BtnAcad_Click", Nothing, EventArgs.Empty), AddressOf Dbg)
            Console.WriteLine(String.Join(vbLf, shown))
            shown = RunAnswering(Sub() CallPrivate(dlg, "LabelHzkExcel_Click", Nothing, EventArgs.Empty), AddressOf Dbg)
            Console.WriteLine(String.Join(vbLf, shown))
        Finally
            CloseForms()
        End Try
    End Sub
End Class
