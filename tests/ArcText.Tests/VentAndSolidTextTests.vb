Imports System.Reflection
Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.UF

' The vent-hole solids and the normal solid text, started behind the licence check through the
' dialogs' own handlers.
<Collection("ArcText globals")>
Public Class VentAndSolidTextTests

    Private Shared Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As List(Of String)
        Return RunAnswering(Sub() target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args))
    End Function

    ''' <summary>
    ''' The program started on a new part with the flat tyre face (z 0) picked in the main window, and "LO" drawn as
    ''' arc text on radius 150 (关联文字 when linked) as 绘制 does once its licence check has passed; gives the face and
    ''' the text curves.
    ''' </summary>
    Friend Shared Function StartAndDrawText(ByVal name As String, ByRef face As Face, Optional ByVal linked As Boolean = False) As Curve()
        Dim p As Part = OpenPartAsTheHostDoes(name)
        RunAnswering(Sub() gate.Main())
        Dim main As FormMain = gate.TheMainForm
        face = Body.Sheet(p, New Geom.PlaneSurf(Geom.Frame.FromZ(New Geom.V3(0, 0, 0), New Geom.V3(0, 0, 1)), 1000)).GetFaces()(0)
        StandInDialogs.QueueSelection(Selection.Response.Ok, face)
        CallPrivate(main, "LabelPickupTopFace_Click", Nothing, EventArgs.Empty)
        If linked Then CallPrivate(main, "LinkTextToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        main.RtBox1_GotFocus(Nothing, Nothing)
        main.RtBox1.Text = "LO"
        For Each zone As RichTextBox In {main.RtBox2, main.RtBox3, main.RtBox4, main.RtBox5, main.RtBox6, main.RtBox7, main.RtBox8, main.RtBox9, main.RtBox10}
            zone.Clear()
        Next
        main.RdB_Arc.Checked = True
        main.TextBoxRadius.Text = "150" : main.TextBoxH1.Text = "8" : main.TextBoxD1.Text = "2"
        CallPrivate(main, "TakeOutOfBtnNX_Click")
        Return p.ObjectsOf(Of Curve)().Where(Function(c) Not (c.Name & "").Contains("CENTER")).ToArray()
    End Function

    <Fact>
    Public Sub SolidTextOfDrawnTextIsAnExtrudeAndABodyPerCharacterOnThePickedFaceAndIsDeletedAgain()
        Dim face As Face = Nothing
        Dim text() As Curve = StartAndDrawText("solid_text_drawn.prt", face)
        Try
            Dim p As Part = gate.TheWorkPart
            ' 创建法向实体文字: the dialog's own tyre face, the drawn text, closed profiles along the face normal.
            Dim f As FormManuFill3DCreate = ShowForm(New FormManuFill3DCreate)
            ' 更新 before any text is picked is refused with the program's message.
            Assert.Equal({"还没有选择文字曲线！"}, RunAnswering(Sub() f.BtnUpdateSolidText.PerformClick()))
            StandInDialogs.QueueSelection(Selection.Response.Ok, face)
            Assert.Empty(CallPrivate(f, "LabelSelectTireFace_Click", Nothing, EventArgs.Empty))
            f.RdbTextAndClosedProfile.Checked = True : f.Rdb_MixedNormal.Checked = True
            StandInDialogs.QueueSelection(Selection.Response.Ok, text)
            Assert.Empty(CallPrivate(f, "LabelSelectArcText_Click", Nothing, EventArgs.Empty))
            f.TextBoxCloseSolidHeigth.Text = "1.0" : f.TextBoxCloseSolidTaper.Text = "0"
            ' The unregistered copy nags three times and goes on.
            Assert.Equal(3, RunAnswering(Sub() f.BtnUpdateSolidText.PerformClick()).Where(Function(s) s.StartsWith("软件还没有注册")).Count())
            ' In the printed part: an L and an O, each the one body of an extrude feature, standing 1 above the face.
            Dim printed() As String = PartText.ToText(p).Split({"object "}, StringSplitOptions.None)
            Dim solids = p.ObjectsOf(Of Body)().Where(Function(b) Not b.IsSheetBody).ToArray()
            Assert.Equal(2, solids.Length)
            Dim extrudes = printed.Where(Function(o) o.Contains("feature EXTRUDE")).ToArray()
            Assert.Equal(solids.Select(Function(b) "featbodies " & CInt(b.Tag)).OrderBy(Function(s) s), extrudes.Select(Function(o) o.Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries).Single(Function(l) l.StartsWith("featbodies"))).OrderBy(Function(s) s))
            Assert.All(solids, Sub(b) Assert.Equal(1.0, b.GetEdges().Max(Function(e) Math.Max(e.Geom.StartPoint.Z, e.Geom.EndPoint.Z)), 6))
            ' 删除实体文字: the solid text's group picked; its bodies go, the text curves stay.
            Dim group As Group = p.ObjectsOf(Of Group)().Single(Function(g) g.Name = "Telvizo1990SolidTextGroup")
            StandInDialogs.QueueSelection(Selection.Response.ObjectSelected, group)
            Assert.Empty(CallPrivate(f, "LabelDeleteSolidText_Click", Nothing, EventArgs.Empty))
            Assert.Empty(p.ObjectsOf(Of Body)().Where(Function(b) Not b.IsSheetBody))
            Assert.Empty(p.ObjectsOf(Of Group)().Where(Function(g) g.Name = "Telvizo1990SolidTextGroup"))
            Assert.All(text, Sub(c) Assert.Equal(UFConstants.UF_OBJ_ALIVE, gate.ufSess.Obj.AskStatus(c.Tag)))
        Finally
            CloseProgram()
        End Try
    End Sub

    <Fact>
    Public Sub VentHoleSolidsStandAlongTheFaceNormalAndComeBackFromTheirReferenceLine()
        Dim p As Part = OpenPartAsTheHostDoes("vent_solid.prt")
        RunAnswering(Sub() gate.Main())
        Try
            ' The tyre face: a cone about Z falling at 45° (radius 50 at Z 0); two holes on ring 100, one on ring 80.
            CurveToolTests.PickConeAsTheTyreFace(p)
            Dim holes As New List(Of TaggedObject)
            For Each c As Double() In {New Double() {100, 0}, New Double() {0, 100}, New Double() {80, 0}}
                Dim t As Tag
                gate.ufSess.Curve.CreateArc(New UFCurve.Arc With {.arc_center = {c(0), c(1), 0}, .radius = 1, .start_angle = 0, .end_angle = 2 * Math.PI, .matrix_tag = Tag.Null}, t)
                holes.Add(Utilities.NXObjectManager.Get(t))
            Next
            ' 法向刀轴/排气孔: the holes picked; the update they start is refused on this copy, its work runs behind the check.
            Dim f As FormCreateTireFaceNormalLine = ShowForm(New FormCreateTireFaceNormalLine)
            f.TextBoxTopLen.Text = "10" : f.TextBoxBottomLen.Text = "20" : f.TextBoxVentDia.Text = "2" : f.TextBoxBackAngle.Text = "0"
            ' The hole circles are picked in the dialog's own list.
            Assert.Equal({"试用期已到，请注册软件或者使用USB锁！"}, RunAnswering(Sub() GetType(FormCreateTireFaceNormalLine).GetMethod("LabelSelectArcPoint_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, EventArgs.Empty}),
                                                                                   PickFromSelectionList(holes.ToArray())))
            Assert.Empty(CallPrivate(f, "CreateVentSolids"))
            ' A cylinder per hole, 30 long (20 below the face, 10 above) along the cone's normal (radial, up) / √2.
            Dim Solids = Function() p.ObjectsOf(Of Body)().Where(Function(b) Not b.IsSheetBody).ToArray()
            Assert.Equal(3, Solids().Length)
            For Each b As Body In Solids()
                Dim seam As Geom.LineGeom = b.GetEdges().Select(Function(e) TryCast(e.Geom, Geom.LineGeom)).Single(Function(l) l IsNot Nothing)
                Dim r As Double = Math.Sqrt(seam.P0.X ^ 2 + seam.P0.Y ^ 2)
                Dim n As New Geom.V3(seam.P0.X / r / Math.Sqrt(2), seam.P0.Y / r / Math.Sqrt(2), 1 / Math.Sqrt(2))
                Assert.Equal(30.0, seam.P0.Dist(seam.P1), 6)
                Assert.Equal(1.0, (seam.P1 - seam.P0).Unit().Dot(n), 3) ' n taken at the seam, 1 off the axis
            Next
            ' One reference line a ring; picking one brings back the settings and all three holes, and the update
            ' replaces their solids.
            Dim lines = p.ObjectsOf(Of Line)().Where(Function(l) (l.Name & "").StartsWith("ZXLINE")).ToArray()
            Assert.Equal(2, lines.Length)
            f.Close()
            Dim g As FormCreateTireFaceNormalLine = ShowForm(New FormCreateTireFaceNormalLine)
            StandInDialogs.QueueSelection(Selection.Response.ObjectSelected, lines(1))
            Assert.Empty(CallPrivate(g, "LabelPickLastHole_All_Click", Nothing, EventArgs.Empty))
            Assert.Equal({"10", "20", "2"}, {g.TextBoxTopLen.Text, g.TextBoxBottomLen.Text, g.TextBoxVentDia.Text})
            Assert.Equal(2, g.LocalArcPointIndex)
            Assert.Empty(CallPrivate(g, "CreateVentSolids"))
            Assert.Equal(3, Solids().Length)
        Finally
            CloseProgram()
        End Try
    End Sub
End Class
