Imports System.Reflection
Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.UF

' The curve tools, vent features and solid text, through their dialogs' own handlers.
Public Class CurveToolTests

    ''' <summary>Starts the program on a new part as the host does; the forms are closed afterwards.</summary>
    Private Shared Sub WithProgramStarted(ByVal work As Action(Of Part))
        ' Runs one test body inside a full program start and tear-down. The part is opened before
        ' the program starts, the ini folder's top-level files are saved byte for byte, queued
        ' dialog answers are cleared, and Main runs with its boxes answered. Only then does the
        ' body get the part. Whatever the body does or throws, the program is closed, files added
        ' to the folder are deleted and the saved ones rewritten, so one test's saved settings
        ' cannot change how the next test starts.
        Dim p As Part = OpenPartAsTheHostDoes("curve_tool.prt")
        ' The dialogs write their settings where the program reads them: they are put back afterwards.
        Dim iniDir As String = Path.Combine(Environment.GetEnvironmentVariable("UGII_BASE_DIR"), "GALROTEC_Soft", "ArcText", "iniFile")
        ' Keys are full paths, so the Except below compares paths exactly; only files directly in
        ' the folder are saved, not those in subfolders.
        Dim kept As Dictionary(Of String, Byte()) = Directory.GetFiles(iniDir).ToDictionary(Function(f) f, Function(f) File.ReadAllBytes(f))
        ' Answers left queued by an earlier test would otherwise be taken by this start.
        StandInDialogs.Clear()
        ' Main runs through RunAnswering so a message box shown while starting does not block the
        ' test.
        RunAnswering(Sub() gate.Main())
        Try
            work(p)
        Finally
            ' Closing comes before the restore, so anything the program writes to the folder as it
            ' closes is removed or overwritten as well.
            CloseProgram()
            ' Files that were not there when the folder was saved are new and are deleted.
            For Each f As String In Directory.GetFiles(iniDir).Except(kept.Keys)
                File.Delete(f)
            Next
            ' Every saved file is rewritten, changed or not, so its content is exactly as before;
            ' a saved file the test deleted is made again.
            For Each kv In kept
                File.WriteAllBytes(kv.Key, kv.Value)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Makes a line in the XY plane at Z 0 through the UF layer and returns it as an NXOpen Line by
    ''' looking its tag up; the planar input curves of these tests are built with it.
    ''' </summary>
    Private Shared Function NewLine(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double) As Line
        Dim l As New UFCurve.Line With {.start_point = {x0, y0, 0}, .end_point = {x1, y1, 0}}
        Dim t As Tag
        gate.ufSess.Curve.CreateLine(l, t)
        Return CType(Utilities.NXObjectManager.Get(t), Line)
    End Function

    ''' <summary>
    ''' Makes an arc in the XY plane about (cx, cy); a0 and a1 are angles in radians, as the callers
    ''' pass fractions of Math.PI, so NewArc(0, 0, 10, 0, Math.PI) is the upper half circle of
    ''' length 10π.
    ''' </summary>
    Private Shared Function NewArc(ByVal cx As Double, ByVal cy As Double, ByVal r As Double, ByVal a0 As Double, ByVal a1 As Double) As Arc
        Dim a As New UFCurve.Arc With {.arc_center = {cx, cy, 0}, .radius = r, .start_angle = a0, .end_angle = a1, .matrix_tag = Tag.Null}
        Dim t As Tag
        gate.ufSess.Curve.CreateArc(a, t)
        Return CType(Utilities.NXObjectManager.Get(t), Arc)
    End Function

    ''' <summary>
    ''' Calls a form's event handler by name through reflection, public or not, with no sender and
    ''' empty event args, so tests can drive labels and menu items that have no PerformClick. A name
    ''' GetMethod does not find gives Nothing, and the call then throws.
    ''' </summary>
    Private Shared Sub Invoke(ByVal f As Object, ByVal handler As String)
        f.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ThreePointCentreIsTheCentreOfTheCircleThroughThePoints()
        WithProgramStarted(
            Sub(p)
                ' The points (8, 4, 2), (3, 9, 2) and (-2, 4, 2) are each 5 from (3, 4, 2), two
                ' along X and one along Y, so the circle through them is centred there.
                Dim f As FormPt3_To_Cen = ShowForm(New FormPt3_To_Cen)
                ' Three points of the circle of radius 5 about (3, 4, 2).
                StandInDialogs.QueuePoint(8, 4, 2)
                StandInDialogs.QueuePoint(3, 9, 2)
                StandInDialogs.QueuePoint(-2, 4, 2)
                ' The pick button takes the three queued points; an empty list from RunAnswering
                ' means no message was shown.
                Assert.Empty(RunAnswering(Sub() f.BtbPickupPoint.PerformClick()))
                ' Val reads the text with a period as the decimal point whatever the machine's
                ' culture, and each coordinate is checked to 9 decimals.
                Assert.Equal(3.0, Val(f.TextBox_CenX.Text), 9)
                Assert.Equal(4.0, Val(f.TextBox_CenY.Text), 9)
                Assert.Equal(2.0, Val(f.TextBox_CenZ.Text), 9)
                ' Creating the point adds it to the part; the newest Point the part lists is taken
                ' as the one just made.
                f.BtnCreatePoint.PerformClick()
                Dim centre As Point = p.ObjectsOf(Of Point)().Last()
                Assert.Equal(3.0, centre.Coordinates.X, 9)
                Assert.Equal(4.0, centre.Coordinates.Y, 9)
                ' Three points on one line make no circle.
                StandInDialogs.QueuePoint(0, 0, 0)
                StandInDialogs.QueuePoint(1, 0, 0)
                StandInDialogs.QueuePoint(2, 0, 0)
                ' Three points on one line give exactly one message instead of a centre.
                Assert.Single(RunAnswering(Sub() f.BtbPickupPoint.PerformClick()))
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub CurveLengthIsTheLengthBetweenThePickedPoints()
        WithProgramStarted(
            Sub(p)
                ' Half circle of radius 10 from 0 to π, full length 10π ≈ 31.416.
                Dim arc As Arc = NewArc(0, 0, 10, 0, Math.PI)
                ' Shown directly with the main window as its owner; the end of the test checks
                ' that the main window is visible once the dialog closes.
                Dim f As New FormCurveLength
                f.Show(gate.TheMainForm)
                ' The arc is picked in the dialog's own list, as its mask {circle, 2} offers it.
                RunAnswering(Sub() Invoke(f, "LabelSelectCurve_Click"), PickFromSelectionList(arc))
                ' With the whole arc picked, the box shows its full length, 10π to 6 decimals.
                Assert.Equal(10 * Math.PI, Val(f.TextBoxCurveLength.Text), 6)
                ' From the quarter point to the end: a quarter of the circle's length.
                StandInDialogs.QueuePoint(0, 10, 0)
                ' The queued point (0, 10, 0) is the arc's top, at angle π/2; from there to the
                ' end at π is half the arc, 10 × π/2 = 5π ≈ 15.708.
                Invoke(f, "Label_PickSpt_Click")
                Assert.Equal(5 * Math.PI, Val(f.TextBoxCurveLength.Text), 6)
                ' The handler also puts the length on the clipboard; both go through Val so the
                ' same number is compared.
                Assert.Equal(Val(f.TextBoxCurveLength.Text), Val(Clipboard.GetText()), 9)
                f.Close()
                Assert.True(gate.TheMainForm.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub TireDiameterOfASizeAndItsWrongInput()
        ' No program start is needed: the diameter comes from the three boxes alone.
        Dim f As TireDiaComputForm = ShowForm(New TireDiaComputForm)
        f.TextBoxParam1.Text = "225" : f.TextBoxParam2.Text = "50" : f.TextBoxParam3.Text = "17"
        ' The 225 / 50 / 17 values match the usual tyre size reading: a rim of 17 × 25.4 = 431.8
        ' plus two sidewalls of 225 × 50 / 100 = 112.5, giving 431.8 + 225 = 656.8.
        f.BtnComput.PerformClick()
        Assert.Equal(656.8, Val(f.TextBoxDia.Text), 9)
        ' An empty ratio box stops the computation with exactly one message, the one naming the
        ' second value, and no diameter.
        f.TextBoxParam2.Text = ""
        Assert.Equal({"第二个数据(轮胎断面高度与宽度的比率)不正确！"}, RunAnswering(Sub() f.BtnComput.PerformClick()))
        f.Close()
    End Sub

    ' Fits the two strokes to the cone's face through the dialog (base and start radius 100, scale 1, no
    ' turn, in 3D) and checks that both were fitted.
    Private Shared Function FitToFace(ByVal cone As Body, ByVal outward As Line, ByVal inward As Line) As FormTransScaleCurve
        ' Both strokes are queued for the curve pick, then every face of the cone for the face
        ' pick; the queue answers the pick dialogs in the order the buttons open them.
        Dim f As FormTransScaleCurve = ShowForm(New FormTransScaleCurve)
        f.RdbFace.Checked = True
        StandInDialogs.QueueSelection(Selection.Response.Ok, outward, inward)
        f.BtnSelectCurve.PerformClick()
        StandInDialogs.QueueSelection(Selection.Response.Ok, cone.GetFaces())
        f.BtnSelectFace.PerformClick()
        ' With scale 1 and no turn, the fitted ends can be checked against plain distances
        ' measured along the cone.
        f.TextBoxBaseRadius.Text = "100" : f.TextBoxIniRadius.Text = "100" : f.TextBoxScaleFac.Text = "1" : f.TextBoxRotAngle.Text = "0"
        f.CheckBox2D.Checked = False
        Assert.Equal({"贴合完毕：2/2"}, RunAnswering(Sub() f.BtnOk.PerformClick()))
        ' The dialog is returned still open; the caller closes it after reading the results.
        Return f
    End Function

    ''' <summary>
    ''' Distance from the Z axis in the XY plane, Z ignored: the radius of a point about the origin,
    ''' for (30, 40) it is 50.
    ''' </summary>
    Private Shared Function Ring(ByVal x As Double, ByVal y As Double) As Double
        Return Math.Sqrt(x * x + y * y)
    End Function

    ''' <summary>A text group as drawing arc text leaves it: its radius, angle, width and height about the centre (0, 0, 0).</summary>
    Private Shared Sub NewTextGroup(ByVal radius As Double, ByVal angle As Double, ByVal width As Double, ByVal height As Double)
        ' The group holds a single point at (radius, 0, 0) so that it has a member; what the
        ' program uses are the attributes set below.
        Dim pt As Tag, g As Tag
        gate.ufSess.Curve.CreatePoint({radius, 0, 0}, pt)
        gate.ufSess.Group.CreateGroup({pt}, 1, g)
        Dim grp As NXObject = Utilities.NXObjectManager.Get(g)
        ' Besides the radius, angle, width and height from the summary, the titles carry the
        ' identity frame: origin and turning centre at 0, X vector (1, 0, 0) and Y vector (0, 1,
        ' 0).
        Dim values As New Dictionary(Of String, Double) From {{"TheTextTotalRadius", radius}, {"TheTextTotalAngle", angle}, {"TheTotalTextCenLen", width}, {"TotalPartHeight", height},
            {"OriAcsX", 0}, {"OriAcsY", 0}, {"OriAcsZ", 0}, {"xVect_X", 1}, {"xVect_Y", 0}, {"xVect_Z", 0}, {"yVect_X", 0}, {"yVect_Y", 1}, {"yVect_Z", 0},
            {"RotCenPt_X", 0}, {"RotCenPt_Y", 0}, {"RotCenPt_Z", 0}}
        For Each kv In values
            ' Each value is stored as a string attribute, formatted by ToString in the current
            ' culture, and applied at once with Update.Option.Now.
            grp.SetUserAttribute(New NXObject.AttributeInformation With {.Title = kv.Key, .Type = NXObject.AttributeType.String, .StringValue = kv.Value.ToString()}, Update.Option.Now)
        Next
    End Sub

    <Fact>
    Public Sub VentHolesLieOnTheirRingsInOneGroup()
        WithProgramStarted(
            Sub(p)
                ' Text 20 wide on ring 400 at 10°: the hole there is left out.
                NewTextGroup(400, 10, 20, 10)
                ' With height 10 about ring 400, the text covers the band 395..405 and 20 along
                ' the ring at 10°.
                Dim f As FormVentLine = ShowForm(New FormVentLine)
                f.TextBox_X.Text = "0" : f.TextBox_Y.Text = "0" : f.TextBox_Z.Text = "0"
                ' Two rings are switched on, 400 and 420; ring 420 lies 15 beyond the band
                ' 395..405, so none of its holes meet the text.
                f.TextBox_00.Text = "400" : f.CheckBox_Hole_00.Checked = True
                f.TextBox_01.Text = "420" : f.CheckBox_Hole_01.Checked = True
                ' Six holes per ring, 60° apart, diameter 3 so radius 1.5; zero angle 10 puts ring
                ' 400's holes at 10°, 70°, …, 310°.
                f.TextBoxHoleNum.Text = "6" : f.TextBoxHoleDia.Text = "3"
                f.TextBoxZeroAngleDefine.Text = "10"
                f.RdbSweptLine.Checked = True
                f.TextBox_OffsetDist.Text = "2" : f.CheckBoxDrawAll.Checked = False
                ' An empty message list means the holes were made without a complaint.
                Assert.Empty(RunAnswering(Sub() f.BtnNewHole.PerformClick()))
                Dim holes As Arc() = p.ObjectsOf(Of Arc)().Where(Function(a) a.Name = "AirVentHole").ToArray()
                ' Six on each ring make 12; the hole at 10° on ring 400 lies under the text and is
                ' left out, leaving 11.
                Assert.Equal(11, holes.Length)
                ' 400 × sin 10° ≈ 69.46 is the Y the left-out hole would have; no hole may sit
                ' there.
                Assert.DoesNotContain(holes, Function(h) Math.Abs(h.CenterPoint.Y - 400 * Math.Sin(Math.PI / 18)) < 0.001)
                For Each hole As Arc In holes
                    Assert.Equal(1.5, hole.Radius, 9)
                    ' The ring and the angle of each hole centre are measured about the origin,
                    ' the centre set in the boxes.
                    Dim r As Double = Ring(hole.CenterPoint.X, hole.CenterPoint.Y)
                    Dim a As Double = Math.Atan2(hole.CenterPoint.Y, hole.CenterPoint.X) * 180 / Math.PI
                    ' The second ring is turned by half a pitch.
                    Dim offset As Double = If(Math.Abs(r - 400) < 0.000001, 10, 40)
                    ' Or evaluates both sides; the failure message shows the radius that did not
                    ' match either ring.
                    Assert.True(Math.Abs(r - 400) < 0.000001 Or Math.Abs(r - 420) < 0.000001, r.ToString)
                    ' Ring 400 starts at 10° and ring 420 at 40°, half the 60° pitch later.
                    ' IEEERemainder gives the signed distance to the nearest multiple of 60, so
                    ' angles Atan2 returns as negatives still pass: 310° comes back as -50°, and
                    ' -50 - 10 = -60 leaves 0.
                    Assert.Equal(0.0, Math.IEEERemainder(a - offset, 60), 6)
                Next
                ' Exactly one group ends in _Group, so all holes went into a single group, and it
                ' carries the hole-group attribute.
                Dim g As Group = p.ObjectsOf(Of Group)().Single(Function(x) x.Name.EndsWith("_Group"))
                Assert.True(g.HasUserAttribute("TheAirVentHoleCurveGroup_ID", NXObject.AttributeType.String, -1))
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub VentLinesAreRadialLongAndShortLinesInOneGroup()
        WithProgramStarted(
            Sub(p)
                ' Text 20 wide and 10 high on ring 300 at 0°: the long line there is cut around it.
                NewTextGroup(300, 0, 20, 10)
                ' The text at ring 300 with height 10 covers the band 295..305 at 0°.
                Dim f As FormVentLine = ShowForm(New FormVentLine)
                f.TextBox_X.Text = "0" : f.TextBox_Y.Text = "0" : f.TextBox_Z.Text = "0"
                f.TextBox_OffsetDist.Text = "2" : f.CheckBoxNormalAngle.Checked = False
                f.TextBoxLineNum.Text = "6" : f.TextBoxShortLineNum.Text = "1"
                f.TextBoxZeroAngleLine.Text = "0"
                ' Long lines run from radius 240 to 360, short ones from 260 to 300.
                f.TextBox_In_Long.Text = "240" : f.TextBox_Out_Long.Text = "360"
                f.TextBox_In_Short.Text = "260" : f.TextBox_Out_Short.Text = "300"
                f.Rdb_NoHole.Checked = True
                ' No message means the lines were made without complaint.
                Assert.Empty(RunAnswering(Sub() f.BtnNewVentLine.PerformClick()))
                Dim lines As Line() = p.ObjectsOf(Of Line)().ToArray()
                ' Six short lines plus six long ones, of which the one at 0° is cut in two around
                ' the text: 13 lines.
                Assert.Equal(13, lines.Length)
                For Each l As Line In lines
                    Dim r0 As Double = Ring(l.StartPoint.X, l.StartPoint.Y), r1 As Double = Ring(l.EndPoint.X, l.EndPoint.Y)
                    Dim a As Double = Math.Atan2(l.StartPoint.Y, l.StartPoint.X) * 180 / Math.PI
                    ' Both ends at the same angle: every line is radial.
                    Assert.Equal(a, Math.Atan2(l.EndPoint.Y, l.EndPoint.X) * 180 / Math.PI, 6)
                    ' Long lines every 60°, a short one half way between; the one at 0° stops 2 short of the text band 295 to 305.
                    If Math.Abs(a) < 0.000001 Then
                        ' Either piece of the cut line passes, inner 240..293 or outer 307..360;
                        ' the two end errors are summed so both ends must match together.
                        Assert.True(Math.Abs(r0 - 240) + Math.Abs(r1 - 293) < 0.000001 Or Math.Abs(r0 - 307) + Math.Abs(r1 - 360) < 0.000001, r0 & " " & r1)
                    ElseIf Math.Abs(r0 - 240) < 0.000001 Then
                        ' Any other line starting at 240 is a whole long line: it must reach 360
                        ' and stand on a multiple of 60°.
                        Assert.Equal(360.0, r1, 6)
                        Assert.Equal(0.0, Math.IEEERemainder(a, 60), 6)
                    Else
                        ' The rest are short lines from 260 to 300, at 30° plus a multiple of 60.
                        Assert.Equal(260.0, r0, 6)
                        Assert.Equal(300.0, r1, 6)
                        Assert.Equal(0.0, Math.IEEERemainder(a - 30, 60), 6)
                    End If
                Next
                Dim g As Group = p.ObjectsOf(Of Group)().Single(Function(x) x.Name.EndsWith("_Group"))
                ' The group records 12 under its line all-index attribute and keeps the inner long
                ' radius under the box's own name, as text.
                Assert.Equal("12", g.GetUserAttribute("TheManuVentLineTitle_AllIndex", NXObject.AttributeType.String, -1).StringValue)
                Assert.Equal("240", g.GetUserAttribute("TextBox_In_Long", NXObject.AttributeType.String, -1).StringValue)
                f.Close()
            End Sub)
    End Sub

    ''' <summary>Three square "characters" 3 wide, 5 apart, along X, centred on the X axis.</summary>
    Private Shared Function SquareCharacters() As Line()
        ' Each character is a closed square of side 3, drawn counter-clockwise from its lower-left
        ' corner; the k-th spans X 5k..5k+3 and Y -1.5..1.5. The centres are at X 1.5, 6.5 and
        ' 11.5, and the whole text spans 0..13 with its middle at 6.5.
        Dim res As New List(Of Line)
        For k As Integer = 0 To 2
            Dim x0 As Double = 5 * k
            res.Add(NewLine(x0, -1.5, x0 + 3, -1.5)) : res.Add(NewLine(x0 + 3, -1.5, x0 + 3, 1.5))
            res.Add(NewLine(x0 + 3, 1.5, x0, 1.5)) : res.Add(NewLine(x0, 1.5, x0, -1.5))
        Next
        Return res.ToArray()
    End Function

    ''' <summary>Centres of the characters (each 4 lines, in order) of the lines.</summary>
    Private Shared Function CharacterCentres(ByVal lines As IEnumerable(Of Line)) As List(Of Double())
        ' Averages the four start points of each run of four lines; since a square's lines start
        ' at its four corners in turn, the mean is its centre. For the square 0..3 × -1.5..1.5 it
        ' gives (1.5, 0, 0). Lines past the last full run of four are dropped by the integer
        ' division.
        Dim res As New List(Of Double())
        Dim all As Line() = lines.ToArray()
        For k As Integer = 0 To all.Length \ 4 - 1
            Dim c As Double() = {0, 0, 0}
            For j As Integer = 0 To 3
                c(0) += all(4 * k + j).StartPoint.X / 4 : c(1) += all(4 * k + j).StartPoint.Y / 4 : c(2) += all(4 * k + j).StartPoint.Z / 4
            Next
            res.Add(c)
        Next
        Return res
    End Function

    <Fact>
    Public Sub LineTextIsReLaidCharacterByCharacterOnItsArc()
        WithProgramStarted(
            Sub(p)
                ' The originals are kept in chars so the end of the test can check they did not
                ' move.
                Dim chars As Line() = SquareCharacters()
                ' The main window's centre boxes put the centre the text is laid about at the
                ' origin, with phase 0.
                gate.TheMainForm.TextBox_X.Text = "0" : gate.TheMainForm.TextBox_Y.Text = "0" : gate.TheMainForm.TextBox_Z.Text = "0"
                gate.TheMainForm.TextBoxPhase.Text = "0"
                Dim f As FormSeparateCurveText = ShowForm(New FormSeparateCurveText)
                StandInDialogs.QueueSelection(Selection.Response.Ok, chars)
                ' The twelve lines of the three squares are picked as the line text.
                Invoke(f, "LabelSelectLineText_Click")
                ' The reference point, the middle of the line, goes to the angle.
                StandInDialogs.QueuePoint(6.5, 0, 0)
                Invoke(f, "LabelSelectPoint_Click")
                ' Radius 100 and angle 90 put the reference point at (0, 100). The other
                ' characters keep their 5 of spacing as arc length, 5 / 100 = 0.05 rad either
                ' side.
                f.TextBoxRadius.Text = "100" : f.TextBoxAngle.Text = "90" : f.TextBoxStepLen.Text = "0.5"
                f.TextBoxLineWidth.Text = "0" : f.CheckBoxUseNormalAngle.Checked = False
                Assert.Empty(RunAnswering(Sub() f.BtnResetLineText.PerformClick()))
                ' The laid copy goes into one group whose name ends in _Separate_L; its line
                ' members are read by tag.
                Dim g As Group = p.ObjectsOf(Of Group)().Single(Function(x) x.Name.EndsWith("_Separate_L"))
                Dim laid As Line() = g.Members().Select(Function(t) Utilities.NXObjectManager.Get(t)).OfType(Of Line)().ToArray()
                ' Three characters of four lines each.
                Assert.Equal(12, laid.Length)
                ' The middle character stands at 90°, its neighbours 5/100 rad either side; each keeps its size.
                Dim angles As New List(Of Double)
                ' Centres come in member order, so they are sorted by angle before the gaps are
                ' checked.
                For Each c As Double() In CharacterCentres(laid)
                    Assert.Equal(100.0, Ring(c(0), c(1)), 6)
                    angles.Add(Math.Atan2(c(1), c(0)))
                Next
                angles.Sort()
                Assert.Equal(Math.PI / 2, angles(1), 6)
                Assert.Equal(0.05, angles(1) - angles(0), 6)
                Assert.Equal(0.05, angles(2) - angles(1), 6)
                ' Every side is still 3 long: the characters are moved and turned, not scaled.
                Assert.All(laid, Sub(l) Assert.Equal(3.0, Dist(l.StartPoint, l.EndPoint), 6))
                ' The originals stay where they were.
                Assert.Equal(-1.5, chars(0).StartPoint.Y, 9)
                f.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Straight-line distance between two points in 3D.
    ''' </summary>
    Private Shared Function Dist(ByVal a As Point3d, ByVal b As Point3d) As Double
        Return Math.Sqrt((a.X - b.X) ^ 2 + (a.Y - b.Y) ^ 2 + (a.Z - b.Z) ^ 2)
    End Function

    <Fact>
    Public Sub ArcTextIsReLaidOnANewRadiusKeepingItsArcLengths()
        WithProgramStarted(
            Sub(p)
                ' Three square characters 3 wide at radius 100, at 80°, 90° and 100°.
                Dim chars As Line() = ArcSquareCharacters(80, 90, 100)
                ' The centre boxes put the centre the arc text is laid about at the origin.
                gate.TheMainForm.TextBox_X.Text = "0" : gate.TheMainForm.TextBox_Y.Text = "0" : gate.TheMainForm.TextBox_Z.Text = "0"
                Dim f As FormSeparateArcCurveText = ShowForm(New FormSeparateArcCurveText)
                StandInDialogs.QueueSelection(Selection.Response.Ok, chars)
                ' The twelve lines of the three characters are picked as the arc text.
                Invoke(f, "LabelSelectArcText_Click")
                ' The text's present radius is given as 100 and the new radius as 120, with the
                ' middle lay-out chosen.
                f.Rdb_SpecifyRad.Checked = True : f.TextBoxRadius.Text = "100"
                f.RdbSpecifyNewRad.Checked = True : f.TextBoxNewRad.Text = "120"
                f.Rdb_LocateMid.Checked = True
                f.TextBoxStepLen.Text = "0.5" : f.TextBoxLineWidth.Text = "0" : f.TextBoxZC_Delat.Text = "0"
                f.CheckBoxUseNormalAngle.Checked = False
                Assert.Empty(RunAnswering(Sub() f.BtnResetArcText.PerformClick()))
                Dim g As Group = p.ObjectsOf(Of Group)().Single(Function(x) x.Name.EndsWith("_Separate_A"))
                Dim laid As Line() = g.Members().Select(Function(t) Utilities.NXObjectManager.Get(t)).OfType(Of Line)().ToArray()
                Assert.Equal(12, laid.Length)
                Dim angles As New List(Of Double)
                For Each c As Double() In CharacterCentres(laid)
                    Assert.Equal(120.0, Ring(c(0), c(1)), 6)
                    angles.Add(Math.Atan2(c(1), c(0)) * 180 / Math.PI)
                Next
                angles.Sort()
                ' The middle stays; the others keep their 10° of arc at radius 100 as arc length at 120.
                Assert.Equal(90.0, angles(1), 6)
                ' 10° at radius 100 is an arc of 100 × π/18 ≈ 17.45; at radius 120 that length
                ' spans 10 × 100 / 120 ≈ 8.333°.
                Assert.Equal(10.0 * 100 / 120, angles(1) - angles(0), 6)
                Assert.Equal(10.0 * 100 / 120, angles(2) - angles(1), 6)
                Assert.All(laid, Sub(l) Assert.Equal(3.0, Dist(l.StartPoint, l.EndPoint), 6))
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ArcTextAboutACentreOffTheOriginIsSplitAtItsCharactersAngles()
        WithProgramStarted(
            Sub(p)
                ' The three characters going round the centre (40, 30) instead of (0, 0).
                Dim chars As Tag() = ArcSquareCharacters(80, 90, 100).Select(Function(l) NewLine(l.StartPoint.X + 40, l.StartPoint.Y + 30, l.EndPoint.X + 40, l.EndPoint.Y + 30).Tag).ToArray()
                ' SeparateArcCurveText is called directly, without the dialog; it hands back
                ' groups and last through its arguments.
                Dim groups As Comput.SeparateCurveTextStruct() = Nothing, last As Integer
                ' Passed are the tags, the last index, radius 100 and the centre (40, 30, 0), so
                ' the characters' angles are taken about that centre, not the origin.
                Comput.SeparateArcCurveText(chars, chars.Length - 1, 100, {40.0, 30, 0}, 0.2375, 0.5, 0.0254, 0, 0, groups, last, False)
                ' One group a character (a slot without curves is left over); their angles about the centre, from the
                ' middle of the text: -10, 0 and 10 degrees.
                Dim mids As Double() = groups.Take(last + 1).Where(Function(g) g.CurveIndex >= 0).Select(Function(g) (g.xaMin + g.xaMax) / 2).OrderBy(Function(a) a).ToArray()
                Assert.Equal(3, mids.Length)
                Assert.Equal(-10.0, mids(0), 6)
                Assert.Equal(0.0, mids(1), 6)
                Assert.Equal(10.0, mids(2), 6)
            End Sub)
    End Sub

    <Fact>
    Public Sub CurvesFittedToTheFaceKeepTheirRadialDistancesAlongIt()
        WithProgramStarted(
            Sub(p)
                ' A cone about the Z axis falling at 45°: radius 50 at Z 0, 150 at Z -100.
                Dim cone As Body = Body.Sheet(p, NXOpen.Geom.RevolvedSurf.Cone(New NXOpen.Geom.Frame(), 50, 150, -100))
                ' Two radial strokes at 90°, one outside the base radius 100 and one inside it.
                Dim outward As Line = NewLine(0, 100, 0, 110), inward As Line = NewLine(0, 95, 0, 90)
                ' Both strokes lie on the Y axis at 90°: the outward one from 100 to 110 and the
                ' inward one from 95 to 90. Their flat distances from the base circle at their
                ' ends are 0, 10, -5 and -10.
                Dim f As FormTransScaleCurve = FitToFace(cone, outward, inward)
                ' The fitted curves are the splines named ScaleCurve.
                Dim fitted As Spline() = p.ObjectsOf(Of Spline)().Where(Function(s) s.Name = "ScaleCurve").ToArray()
                Assert.Equal(2, fitted.Length)
                ' Ends on the cone (Z = 50 - radius), as far from the base circle along the face as they were flat.
                Dim ends As New List(Of Double)
                For Each s As Spline In fitted
                    For Each t As Double In {0.0, 1.0}
                        Dim pt(2) As Double
                        ' Parameters 0 and 1 give the two ends of each fitted spline.
                        Comput.AskCurvePt(s.Tag, t, pt)
                        Dim r As Double = Ring(pt(0), pt(1))
                        Assert.Equal(50 - r, pt(2), 3)
                        ' X stays 0: the fitted ends remain in the plane of the strokes, at 90°.
                        Assert.Equal(0.0, pt(0), 6)
                        ' On a 45° cone a radial step dr is a slant length of dr × √2, so (r -
                        ' 100) × √2 is the distance along the face from the base circle. For the
                        ' outer end of the outward stroke, r = 100 + 10/√2 ≈ 107.07 gives back 10.
                        ends.Add(Math.Round((r - 100) * Math.Sqrt(2), 3))
                    Next
                Next
                Assert.Equal({-10.0, -5.0, 0.0, 10.0}, ends.OrderBy(Function(d) d))
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub CurvesFittedToTheFaceAboutACentreOffTheOriginKeepTheirRadialDistances()
        WithProgramStarted(
            Sub(p)
                ' The same cone and strokes, moved to the centre (20, 0, 0).
                Dim cone As Body = Body.Sheet(p, NXOpen.Geom.RevolvedSurf.Cone(New NXOpen.Geom.Frame() With {.Origin = New NXOpen.Geom.V3(20, 0, 0)}, 50, 150, -100))
                ' Shifted by 20 in X, the strokes again run along Y, now at X 20.
                Dim outward As Line = NewLine(20, 100, 20, 110), inward As Line = NewLine(20, 95, 20, 90)
                ' The centre used for fitting is a value held by Comput and seen by every test. It
                ' is moved to the cone's axis here, and the Finally puts it back to 0 so later
                ' tests start from the origin.
                Comput.RotCenterPoint(0) = 20.0
                Try
                    Dim f As FormTransScaleCurve = FitToFace(cone, outward, inward)
                    Dim ends As New List(Of Double)
                    For Each s As Spline In p.ObjectsOf(Of Spline)().Where(Function(x) x.Name = "ScaleCurve")
                        For Each t As Double In {0.0, 1.0}
                            Dim pt(2) As Double
                            Comput.AskCurvePt(s.Tag, t, pt)
                            ' X stays 20; with the centre at (20, 0) an end's radius is just its
                            ' Y, so (Y - 100) × √2 is its distance along the face.
                            Assert.Equal(20.0, pt(0), 6)
                            ends.Add(Math.Round((pt(1) - 100) * Math.Sqrt(2), 3))
                        Next
                    Next
                    Assert.Equal({-10.0, -5.0, 0.0, 10.0}, ends.OrderBy(Function(d) d))
                    f.Close()
                Finally
                    Comput.RotCenterPoint(0) = 0.0
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub CurveGapCheckFindsTheOpenEndsOfAChain()
        WithProgramStarted(
            Sub(p)
                ' The check behind the licence check of FormCheckCurveLoop: a 10 × 10 square open by 0.5 at one
                ' corner, and a closed triangle.
                Dim curves As New List(Of Line) From {NewLine(0, 0, 10, 0), NewLine(10, 0, 10, 10), NewLine(10, 10, 0, 10), NewLine(0, 10, 0, 0.5),
                                                    NewLine(20, 0, 30, 0), NewLine(30, 0, 25, 5), NewLine(25, 5, 20, 0)}
                ' The seven tags are passed in the order the lines were made.
                Dim tags As Tag() = curves.Select(Function(c) c.Tag).ToArray()
                Dim ends(,) As Double = Nothing, last As Integer
                ' The last index is passed, not the count, with tolerance 0.009; ends gets one row
                ' of X and Y for each free end, and last gets the last row's index.
                UG_Curve.CheckCurveLoop(tags, tags.Length - 1, 0.9 * 0.01, ends, last)
                ' last 1 means two free ends: the square's gap of 0.5 between (0, 0) and (0, 0.5)
                ' is far over the tolerance, while the triangle closes exactly.
                Assert.Equal(1, last)
                Dim found As New List(Of String)
                For i As Integer = 0 To last
                    ' Rounding to 6 places before joining keeps tiny float noise out of the text;
                    ' the order of the ends is not fixed, hence the sort.
                    found.Add(Math.Round(ends(i, 0), 6).ToString() & "," & Math.Round(ends(i, 1), 6).ToString())
                Next
                found.Sort()
                Assert.Equal({"0,0", "0,0.5"}, found)
                ' Closed, the chains leave no free end.
                gate.ufSess.Curve.EditLineData(curves(3).Tag, New UFCurve.Line With {.start_point = {0, 10, 0}, .end_point = {0, 0, 0}})
                UG_Curve.CheckCurveLoop(curves.Select(Function(c) c.Tag).ToArray(), tags.Length - 1, 0.009, ends, last)
                ' -1 means no rows at all: no free end is left.
                Assert.Equal(-1, last)
            End Sub)
    End Sub

    <Fact>
    Public Sub AutoTrimClosesTheCornersOfAChain()
        WithProgramStarted(
            Sub(p)
                ' The trim behind the licence check of FormCheckCurveLoop, on a 10 × 10 square: at (0, 0) one side
                ' stops 0.5 short, at (10, 0) one runs 0.3 past, at (10, 10) both stop short.
                Dim sides As Line() = {NewLine(0, 0, 10, 0), NewLine(10, -0.3, 10, 9.7), NewLine(9.6, 10, 0, 10), NewLine(0, 10, 0, 0.5)}
                ' 3 is the last index of the four sides and 0.009 the tolerance. The corners start
                ' as: (0, 0) a gap of 0.5, (10, 0) an overshoot of 0.3, (10, 10) gaps of 0.3 on
                ' one side and 0.4 on the other, and (0, 10) already closed.
                UG_Curve.AutoTrimConnectCurve(sides.Select(Function(l) l.Tag).ToArray(), 3, 0.009, 0.5, 1.0, False)
                ' Each side's end coordinates are rounded to 6 places and joined, in the order the
                ' sides were made.
                Dim ends As String() = sides.Select(Function(l) String.Join(",", {l.StartPoint.X, l.StartPoint.Y, l.EndPoint.X, l.EndPoint.Y}.Select(Function(v) Math.Round(v, 6)))).ToArray()
                ' Every side now ends exactly on a corner of the 10 × 10 square, with each side's
                ' direction kept.
                Assert.Equal({"0,0,10,0", "10,0,10,10", "10,10,0,10", "0,10,0,0"}, ends)
            End Sub)
    End Sub

    ''' <summary>
    ''' The tyre face picked from the panel (获取轮胎面): a cone about the Z axis falling at 45°, radius 50 at Z 0 and 150 at
    ''' Z -100; the panel's centre boxes are set to the origin.
    ''' </summary>
    Friend Shared Function PickConeAsTheTyreFace(ByVal p As Part) As Body
        ' The same cone the other tests build: points on its face have Z = 50 - r.
        Dim cone As Body = Body.Sheet(p, NXOpen.Geom.RevolvedSurf.Cone(New NXOpen.Geom.Frame(), 50, 150, -100))
        ' Every face of the sheet is queued for the main window's face pick, which is opened
        ' through its handler.
        StandInDialogs.QueueSelection(Selection.Response.Ok, cone.GetFaces())
        Invoke(gate.TheMainForm, "LabelPickupTopFace_Click")
        ' The centre boxes are set after the pick, so the origin is what stands in them when the
        ' caller goes on.
        gate.TheMainForm.TextBox_X.Text = "0" : gate.TheMainForm.TextBox_Y.Text = "0" : gate.TheMainForm.TextBox_Z.Text = "0"
        Return cone
    End Function

    ''' <summary>Square characters 3 wide at radius 100, at the angles given (degrees).</summary>
    Private Shared Function ArcSquareCharacters(ByVal ParamArray degrees As Double()) As Line()
        Dim chars As New List(Of Line)
        For Each deg As Double In degrees
            ' Degrees become radians; c is the character's centre at radius 100, t the unit
            ' tangent and r the unit radial direction there.
            Dim a As Double = deg * Math.PI / 180
            Dim c As Double() = {100 * Math.Cos(a), 100 * Math.Sin(a)}
            Dim t As Double() = {-Math.Sin(a), Math.Cos(a)}, r As Double() = {Math.Cos(a), Math.Sin(a)}
            ' corner(i, j) steps 1.5 along the tangent and 1.5 along the radius, so i and j of ±1
            ' give the corners of a square of side 3 centred on c, its sides along the ring and
            ' across it.
            Dim corner = Function(i As Double, j As Double) New Double() {c(0) + 1.5 * i * t(0) + 1.5 * j * r(0), c(1) + 1.5 * i * t(1) + 1.5 * j * r(1)}
            ' Corners in order round the square; the Mod 4 joins the last to the first, making
            ' four closed sides. At 90° the square spans X -1.5..1.5 and Y 98.5..101.5.
            Dim q = {corner(-1, -1), corner(1, -1), corner(1, 1), corner(-1, 1)}
            For k As Integer = 0 To 3
                chars.Add(NewLine(q(k)(0), q(k)(1), q((k + 1) Mod 4)(0), q((k + 1) Mod 4)(1)))
            Next
        Next
        Return chars.ToArray()
    End Function

    <Fact>
    Public Sub ArcTextIsTurnedIntoLineText()
        WithProgramStarted(
            Sub(p)
                Dim chars As Line() = ArcSquareCharacters(80, 90, 100)
                gate.TheMainForm.TextBox_X.Text = "0" : gate.TheMainForm.TextBox_Y.Text = "0" : gate.TheMainForm.TextBox_Z.Text = "0"
                Dim f As FormSeparateArcCurveText = ShowForm(New FormSeparateArcCurveText)
                StandInDialogs.QueueSelection(Selection.Response.Ok, chars)
                Invoke(f, "LabelSelectArcText_Click")
                f.Rdb_SpecifyRad.Checked = True : f.TextBoxRadius.Text = "100"
                f.TextBoxStepLen.Text = "0.5" : f.TextBoxLineWidth.Text = "0" : f.TextBoxZC_Delat.Text = "0"
                f.CheckBoxUseNormalAngle.Checked = False
                ' The button lays the picked arc text out straight.
                Assert.Empty(RunAnswering(Sub() f.BtnArcTextToLine.PerformClick()))
                Dim g As Group = p.ObjectsOf(Of Group)().Single(Function(x) x.Name.EndsWith("_Separate_A"))
                ' Only unnamed lines exactly 3 long are taken as the laid character sides.
                Dim laid As Line() = g.Members().Select(Function(t) Utilities.NXObjectManager.Get(t)).OfType(Of Line)().Where(Function(l) l.Name = "" AndAlso Math.Abs(Dist(l.StartPoint, l.EndPoint) - 3) < 0.000001).ToArray()
                Assert.Equal(12, laid.Length)
                ' On the line of the first character, as far apart as they were along the arc.
                Dim xs As Double() = CharacterCentres(laid).Select(Function(c) c(0)).OrderBy(Function(x) x).ToArray()
                ' Every centre has Y = 100 × sin 80° ≈ 98.48, the Y of the first character's
                ' centre, so the text stands on one line parallel to X.
                Assert.All(CharacterCentres(laid), Sub(c) Assert.Equal(100 * Math.Sin(80 * Math.PI / 180), c(1), 6))
                ' Neighbours keep their arc length apart: 100 × 10° in radians ≈ 17.453.
                Assert.Equal(100 * 10 * Math.PI / 180, xs(1) - xs(0), 6)
                Assert.Equal(100 * 10 * Math.PI / 180, xs(2) - xs(1), 6)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub VentLinesPickedAgainAreUpdatedInTheirGroup()
        WithProgramStarted(
            Sub(p)
                Dim f As FormVentLine = ShowForm(New FormVentLine)
                f.TextBox_X.Text = "0" : f.TextBox_Y.Text = "0" : f.TextBox_Z.Text = "0"
                ' Six long lines, no short ones and no holes; the other boxes keep the dialog's
                ' defaults.
                f.TextBoxLineNum.Text = "6" : f.TextBoxShortLineNum.Text = "0" : f.Rdb_NoHole.Checked = True
                Assert.Empty(RunAnswering(Sub() f.BtnNewVentLine.PerformClick()))
                ' The one group made is kept to compare its name after the update.
                Dim first As Group = p.ObjectsOf(Of Group)().Single(Function(x) x.Name.EndsWith("_Group"))
                f.Close()
                ' Opened again, the set is picked, given 4 lines and updated.
                f = ShowForm(New FormVentLine)
                ' ObjectSelected is the response answered for the pick of an existing set.
                StandInDialogs.QueueSelection(Selection.Response.ObjectSelected, first)
                Invoke(f, "BtnSelectLine_Click")
                ' The line count is read back from the picked group.
                Assert.Equal("6", f.TextBoxLineNum.Text)
                f.TextBoxLineNum.Text = "4"
                ' Updating with 4 rebuilds the set without a message.
                Assert.Empty(RunAnswering(Sub() f.BtnUpdVentLine.PerformClick()))
                f.Close()
                ' Only four lines named AirVentLine remain, the group keeps its name, and it holds
                ' exactly those four members.
                Assert.Equal(4, p.ObjectsOf(Of Line)().Count(Function(l) l.Name = "AirVentLine"))
                Dim g As Group = p.ObjectsOf(Of Group)().Single(Function(x) x.Name.EndsWith("_Group"))
                Assert.Equal(first.Name, g.Name)
                Assert.Equal(4, g.Members().Length)
            End Sub)
    End Sub

    <Fact>
    Public Sub LineTextPickedAgainIsReLaidWithItsSettings()
        WithProgramStarted(
            Sub(p)
                Dim chars As Line() = SquareCharacters()
                gate.TheMainForm.TextBox_X.Text = "0" : gate.TheMainForm.TextBox_Y.Text = "0" : gate.TheMainForm.TextBox_Z.Text = "0"
                gate.TheMainForm.TextBoxPhase.Text = "0"
                Dim f As FormSeparateCurveText = ShowForm(New FormSeparateCurveText)
                StandInDialogs.QueueSelection(Selection.Response.Ok, chars)
                Invoke(f, "LabelSelectLineText_Click")
                ' 6.5 is the middle of the text, which spans X 0..13.
                StandInDialogs.QueuePoint(6.5, 0, 0)
                Invoke(f, "LabelSelectPoint_Click")
                f.TextBoxRadius.Text = "100" : f.TextBoxAngle.Text = "90" : f.TextBoxStepLen.Text = "0.5" : f.TextBoxLineWidth.Text = "0"
                f.CheckBoxUseNormalAngle.Checked = False
                Assert.Empty(RunAnswering(Sub() f.BtnResetLineText.PerformClick()))
                Dim g As Group = p.ObjectsOf(Of Group)().Single(Function(x) x.Name.EndsWith("_Separate_L"))
                f.Close()
                ' Opened again, the laid text is picked, its settings come back, and it is laid on radius 150.
                f = ShowForm(New FormSeparateCurveText)
                ' The laid group itself is picked, with the ObjectSelected response.
                StandInDialogs.QueueSelection(Selection.Response.ObjectSelected, g)
                ' Picking it fills the dialog from the group without a message, so radius and
                ' angle read back as laid.
                Assert.Empty(RunAnswering(Sub() Invoke(f, "LabelSelectExistSeparationText_Click")))
                Assert.Equal("100", f.TextBoxRadius.Text)
                Assert.Equal("90", f.TextBoxAngle.Text)
                f.TextBoxRadius.Text = "150"
                Assert.Empty(RunAnswering(Sub() f.BtnResetLineText.PerformClick()))
                ' The group is found again by the first group's name and its line members read.
                Dim laid As Line() = p.ObjectsOf(Of Group)().Single(Function(x) x.Name = g.Name).Members().Select(Function(t) Utilities.NXObjectManager.Get(t)).OfType(Of Line)().ToArray()
                Assert.Equal(12, laid.Length)
                Assert.All(CharacterCentres(laid), Sub(c) Assert.Equal(150.0, Ring(c(0), c(1)), 6))
                ' The characters of the first lay-out are gone; the originals stay.
                Assert.Equal(24, p.ObjectsOf(Of Line)().Count())
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub LineTextIsReLaidOntoTheFace()
        WithProgramStarted(
            Sub(p)
                ' A cone about the Z axis falling at 45°: radius 50 at Z 0, 150 at Z -100.
                Dim cone As Body = Body.Sheet(p, NXOpen.Geom.RevolvedSurf.Cone(New NXOpen.Geom.Frame(), 50, 150, -100))
                Dim chars As Line() = SquareCharacters()
                gate.TheMainForm.TextBox_X.Text = "0" : gate.TheMainForm.TextBox_Y.Text = "0" : gate.TheMainForm.TextBox_Z.Text = "0"
                gate.TheMainForm.TextBoxPhase.Text = "0"
                Dim f As FormSeparateCurveText = ShowForm(New FormSeparateCurveText)
                StandInDialogs.QueueSelection(Selection.Response.Ok, chars)
                Invoke(f, "LabelSelectLineText_Click")
                StandInDialogs.QueuePoint(6.5, 0, 0)
                Invoke(f, "LabelSelectPoint_Click")
                f.TextBoxRadius.Text = "100" : f.TextBoxAngle.Text = "90" : f.TextBoxStepLen.Text = "0.5"
                f.TextBoxLineWidth.Text = "0"
                ' This button lays the text onto the face instead of into the plane.
                Assert.Empty(RunAnswering(Sub() f.BtnRepositionLineText.PerformClick()))
                Dim g As Group = p.ObjectsOf(Of Group)().Single(Function(x) x.Name.EndsWith("_Separate_L"))
                ' Only unnamed lines are taken as character sides.
                Dim laid As Line() = g.Members().Select(Function(t) Utilities.NXObjectManager.Get(t)).OfType(Of Line)().Where(Function(l) l.Name = "").ToArray()
                Assert.Equal(12, laid.Length)
                For Each c As Double() In CharacterCentres(laid)
                    ' Each character's centre is on the cone: Z = 50 - radius.
                    Assert.Equal(50 - Ring(c(0), c(1)), c(2), 6)
                    ' The centre's radius is checked to 3 decimals only, looser than the Z check.
                    Assert.Equal(100.0, Ring(c(0), c(1)), 3)
                Next
                ' Each character lies in the cone's tangent plane at its centre: its edges are square to the normal there.
                Dim centres As List(Of Double()) = CharacterCentres(laid)
                For i As Integer = 0 To laid.Length - 1
                    Dim c As Double() = centres(i \ 4)
                    Dim r As Double = Ring(c(0), c(1))
                    ' (x/r, y/r, 1) is the gradient of z + r - 50, the cone's normal, of length
                    ' √2; it need not be unit since only zero is tested.
                    Dim n As Double() = {c(0) / r, c(1) / r, 1}
                    Dim l As Line = laid(i)
                    Dim d As Double() = {l.EndPoint.X - l.StartPoint.X, l.EndPoint.Y - l.StartPoint.Y, l.EndPoint.Z - l.StartPoint.Z}
                    ' Dividing by 3, the side length, leaves √2 times the cosine of the angle
                    ' between side and normal; 0 means the side is square to the normal.
                    Assert.Equal(0.0, (n(0) * d(0) + n(1) * d(1) + n(2) * d(2)) / 3, 6)
                Next
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub NormalToolAxesRunAlongTheFaceNormals()
        WithProgramStarted(
            Sub(p)
                ' A cone about the Z axis falling at 45°: radius 50 at Z 0, 150 at Z -100.
                PickConeAsTheTyreFace(p)
                Dim f As FormCreateTireFaceNormalLine = ShowForm(New FormCreateTireFaceNormalLine)
                ' Each axis is to be 20 long.
                f.TextBoxToolAxisLen.Text = "20"
                ' Two points over the face, then the pick is ended.
                StandInDialogs.QueuePoint(100, 0, 0)
                StandInDialogs.QueuePoint(0, -80, 0)
                ' The cancel ends the run of point picks after two points.
                StandInDialogs.QueueCancel()
                Assert.Empty(RunAnswering(Sub() f.BtnCreateToolAxis.PerformClick()))
                Dim axes As Line() = p.ObjectsOf(Of Line)().ToArray()
                ' One axis for each picked point: 2 lines.
                Assert.Equal(2, axes.Length)
                For Each l As Line In axes
                    Dim r As Double = Ring(l.StartPoint.X, l.StartPoint.Y)
                    ' On the cone, 20 long, along its normal (1/√2 out, 1/√2 up).
                    Assert.Equal(50 - r, l.StartPoint.Z, 6)
                    Assert.Equal(20.0, Dist(l.StartPoint, l.EndPoint), 6)
                    ' 20 times 1/√2 ≈ 14.142 upward, and the same outward, checked through Z and
                    ' through the end's radius.
                    Assert.Equal(20 / Math.Sqrt(2), l.EndPoint.Z - l.StartPoint.Z, 6)
                    Assert.Equal(r + 20 / Math.Sqrt(2), Ring(l.EndPoint.X, l.EndPoint.Y), 6)
                Next
                ' The axes start at radius 100 and 80, from (100, 0) and (0, -80): the picked
                ' points keep their radius when put on the face.
                Assert.Equal({80.0, 100.0}, axes.Select(Function(l) Math.Round(Ring(l.StartPoint.X, l.StartPoint.Y), 6)).OrderBy(Function(r) r))
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub NormalToolAxesDialogGivesBackTheMainWindowWhenAnotherPartIsDisplayed()
        WithProgramStarted(
            Sub(p)
                ' Showing the dialog hides the main window.
                Dim f As FormCreateTireFaceNormalLine = ShowForm(New FormCreateTireFaceNormalLine)
                Assert.False(gate.TheMainForm.Visible)
                ActivateWithAnotherPartDisplayed(p, f)
                ' The dialog is disposed once it becomes active while another part is displayed.
                Assert.True(f.IsDisposed)
                ' Closed, not only disposed: its FormClosed shows and enables the main window again.
                Assert.True(gate.TheMainForm.Visible)
                Assert.True(gate.TheMainForm.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub VentHolesKeepOutOfTheirBoundaries()
        WithProgramStarted(
            Sub(p)
                ' A closed square 20 × 20 about the place of the hole on ring 400 at 10°.
                Dim c As Double() = {400 * Math.Cos(Math.PI / 18), 400 * Math.Sin(Math.PI / 18)}
                Dim square As Line() = {NewLine(c(0) - 10, c(1) - 10, c(0) + 10, c(1) - 10), NewLine(c(0) + 10, c(1) - 10, c(0) + 10, c(1) + 10),
                                        NewLine(c(0) + 10, c(1) + 10, c(0) - 10, c(1) + 10), NewLine(c(0) - 10, c(1) + 10, c(0) - 10, c(1) - 10)}
                Dim f As FormVentLine = ShowForm(New FormVentLine)
                f.TextBox_X.Text = "0" : f.TextBox_Y.Text = "0" : f.TextBox_Z.Text = "0"
                f.TextBox_00.Text = "400" : f.CheckBox_Hole_00.Checked = True
                ' Only ring 400 makes holes; the other three hole boxes are cleared.
                For Each box As CheckBox In {f.CheckBox_Hole_01, f.CheckBox_Hole_02, f.CheckBox_Hole_03} : box.Checked = False : Next
                f.TextBoxHoleNum.Text = "6" : f.TextBoxHoleDia.Text = "3" : f.TextBoxZeroAngleDefine.Text = "10"
                ' Drawing all is switched on here, unlike the hole test without boundaries.
                f.TextBox_OffsetDist.Text = "2" : f.CheckBoxDrawAll.Checked = True
                StandInDialogs.QueueSelection(Selection.Response.Ok, square)
                ' The square is added as a boundary before any hole is made.
                Invoke(f, "BtnAddCurveBoundary_Click")
                Assert.Empty(RunAnswering(Sub() f.BtnNewHole.PerformClick()))
                Dim holes As Arc() = p.ObjectsOf(Of Arc)().Where(Function(a) a.Name = "AirVentHole").ToArray()
                ' Six holes at 10°, 70°, …, 310° on ring 400, less the one inside the square: 5.
                Assert.Equal(5, holes.Length)
                Assert.All(holes, Sub(h) Assert.Equal(400.0, Ring(h.CenterPoint.X, h.CenterPoint.Y), 6))
                Assert.DoesNotContain(holes, Function(h) Math.Abs(h.CenterPoint.Y - c(1)) < 0.001)
                Dim g As Group = p.ObjectsOf(Of Group)().Single(Function(x) x.Name.EndsWith("_Group"))
                ' With the four boundary curves added, the group records 3 under its boundary
                ' all-index attribute.
                Assert.Equal("3", g.GetUserAttribute("TheManuVentBoundaryTitle_AllIndex", NXObject.AttributeType.String, -1).StringValue)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub VentLinesStopAtTheirBoundaries()
        WithProgramStarted(
            Sub(p)
                ' A closed square 40 × 40 across the long line at 0°, from radius 280 to 320.
                Dim square As Line() = {NewLine(280, -20, 320, -20), NewLine(320, -20, 320, 20), NewLine(320, 20, 280, 20), NewLine(280, 20, 280, -20)}
                Dim f As FormVentLine = ShowForm(New FormVentLine)
                f.TextBox_X.Text = "0" : f.TextBox_Y.Text = "0" : f.TextBox_Z.Text = "0"
                f.TextBox_OffsetDist.Text = "2" : f.CheckBoxNormalAngle.Checked = False
                f.TextBoxLineNum.Text = "6" : f.TextBoxShortLineNum.Text = "0" : f.TextBoxZeroAngleLine.Text = "0"
                f.TextBox_In_Long.Text = "240" : f.TextBox_Out_Long.Text = "360"
                ' No holes are made, though the hole diameter box is still filled.
                f.Rdb_NoHole.Checked = True : f.TextBoxHoleDia.Text = "2"
                StandInDialogs.QueueSelection(Selection.Response.Ok, square)
                Invoke(f, "BtnAddCurveBoundary_Click")
                Assert.Empty(RunAnswering(Sub() f.BtnNewVentLine.PerformClick()))
                ' The line at 0° is cut where it meets the square; the others run whole.
                Dim lines As Line() = p.ObjectsOf(Of Line)().Where(Function(l) l.Name = "AirVentLine").ToArray()
                ' Six long lines, one of them cut in two: 7 lines named AirVentLine.
                Assert.Equal(7, lines.Length)
                ' Pieces on the positive X axis are kept as their X ranges, low end first, and
                ' sorted by start.
                Dim cut As Double()() = lines.Where(Function(l) Math.Abs(l.StartPoint.Y) < 0.000001 AndAlso l.StartPoint.X > 0).Select(Function(l) {Math.Min(l.StartPoint.X, l.EndPoint.X), Math.Max(l.StartPoint.X, l.EndPoint.X)}).OrderBy(Function(r) r(0)).ToArray()
                Assert.Equal(2, cut.Length)
                Assert.Equal({240.0, 280.0}, cut(0).Select(Function(x) Math.Round(x, 6)))
                Assert.Equal({320.0, 360.0}, cut(1).Select(Function(x) Math.Round(x, 6)))
                f.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Makes an open cubic spline through the XY pairs in the plane Z 0, with slope and curvature
    ''' types 0 at every point. A trailing odd value is dropped by the integer division.
    ''' </summary>
    Private Shared Function NewSpline(ByVal ParamArray xy As Double()) As Spline
        Dim n As Integer = xy.Length \ 2
        Dim pts(n - 1) As UFCurve.PtSlopeCrvatr
        For i As Integer = 0 To n - 1
            pts(i).point = {xy(2 * i), xy(2 * i + 1), 0}
            pts(i).slope_type = 0 : pts(i).crvatr_type = 0
        Next
        Dim t As Tag
        gate.ufSess.Curve.CreateSplineThruPts(3, 0, n, pts, Nothing, 0, t)
        Return CType(Utilities.NXObjectManager.Get(t), Spline)
    End Function

    <Fact>
    Public Sub ExplodedSplineBecomesLinesAndArcs()
        WithProgramStarted(
            Sub(p)
                Dim pts As New List(Of Double)
                ' Nine points 50 from the origin, at k × 11.25° for k 0..8: the quarter circle
                ' from 0° to 90°.
                For k As Integer = 0 To 8
                    pts.Add(50 * Math.Cos(k * Math.PI / 16)) : pts.Add(50 * Math.Sin(k * Math.PI / 16))
                Next
                Dim s As Spline = NewSpline(pts.ToArray())
                StandInDialogs.QueueSelection(Selection.Response.Ok, s)
                ' The menu item picks the spline and turns it into lines and arcs without a
                ' message.
                Assert.Empty(RunAnswering(Sub() Invoke(gate.TheMainForm, "SmplyToolStripMenuItem_Click")))
                Dim arcs As Arc() = p.ObjectsOf(Of Arc)().ToArray()
                Assert.NotEmpty(arcs)
                ' Every arc made has radius 50 to 2 decimals, the circle the points were taken
                ' from.
                Assert.All(arcs, Sub(a) Assert.Equal(50.0, a.Radius, 2))
            End Sub)
    End Sub

    <Fact>
    Public Sub EnvelopeOutlineSurroundsThePickedCurves()
        WithProgramStarted(
            Sub(p)
                Dim chars As Line() = SquareCharacters()
                StandInDialogs.QueueSelection(Selection.Response.Ok, chars)
                Assert.Empty(RunAnswering(Sub() Invoke(gate.TheMainForm, "OutOffsetLineToolStripMenuItem_Click")))
                ' A closed outline the envelope offset outside the characters' hull (0..13 × -1.5..1.5).
                Dim outline As Spline = p.ObjectsOf(Of Spline)().Single()
                Dim pts As New List(Of Double())
                ' 201 samples from parameter 0 to 1.
                For k As Integer = 0 To 200
                    Dim pt(2) As Double
                    Comput.AskCurvePt(outline.Tag, k / 200, pt)
                    pts.Add(pt)
                Next
                ' The offset is read from the program's own value, so the test does not fix it.
                Dim d As Double = gate.TheEnvelopeOffsetValue
                ' First and last samples coincide: the outline is closed.
                Assert.Equal(0.0, Math.Abs(pts(0)(0) - pts(200)(0)) + Math.Abs(pts(0)(1) - pts(200)(1)), 6)
                ' Each extreme lies the offset outside the characters' hull 0..13 × -1.5..1.5, to
                ' 2 decimals.
                Assert.Equal(-d, pts.Min(Function(q) q(0)), 2)
                Assert.Equal(13 + d, pts.Max(Function(q) q(0)), 2)
                Assert.Equal(-1.5 - d, pts.Min(Function(q) q(1)), 2)
                Assert.Equal(1.5 + d, pts.Max(Function(q) q(1)), 2)
            End Sub)
    End Sub

    <Fact>
    Public Sub PointInfoGivesRadiusAndAngle()
        WithProgramStarted(
            Sub(p)
                ' The point (30, 40, 5) has radius 50 in XY, Z aside, and angle atan2(40, 30) ≈
                ' 53.130102°.
                StandInDialogs.QueuePoint(30, 40, 5)
                Dim shown = RunAnswering(Sub() Invoke(gate.TheMainForm, "PointInfoToolStripMenuItem_Click"))
                Assert.Single(shown)
                ' The single message must hold the radius as 50 and the angle in degrees, rounded
                ' to 6 places as the test builds that text.
                Assert.Contains("半径 = 50", shown(0))
                Assert.Contains("角度 = " & Math.Round(Math.Atan2(40, 30) * 180 / Math.PI, 6).ToString(), shown(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub ShortCurvesAreDeleted()
        WithProgramStarted(
            Sub(p)
                Dim a As Line = NewLine(0, 0, 10, 0), b As Line = NewLine(0, 0, 0.001, 0)
                StandInDialogs.QueueSelection(Selection.Response.Ok, a, b)
                Dim shown = RunAnswering(Sub() Invoke(gate.TheMainForm, "DeleteShortCurveToolStripMenuItem_Click"))
                Assert.Single(shown)
                Assert.Single(p.ObjectsOf(Of Line)())
            End Sub)
    End Sub

    <Fact>
    Public Sub ResetArcKeepsTheArc()
        WithProgramStarted(
            Sub(p)
                ' An arc of radius 20 about (5, 5), from 0 to 1 radian.
                Dim a As Arc = NewArc(5, 5, 20, 0, 1)
                StandInDialogs.QueueSelection(Selection.Response.Ok, a)
                Assert.Empty(RunAnswering(Sub() Invoke(gate.TheMainForm, "ReCreateCircleToolStripMenuItem_Click")))
                ' After the reset the same Arc object still has radius 20 and centre X 5.
                Assert.Equal(20.0, a.Radius, 9)
                Assert.Equal(5.0, a.CenterPoint.X, 9)
            End Sub)
    End Sub

    ''' <summary>Picks the cone as the tyre face, makes a character on it between radius 95 and 105 and between the
    ''' two angles (two circles and two lines down the cone), and unwraps it onto the plane ZC -60, which is asked for first.</summary>
    Private Function UnwrapCharacterOnTheCone(p As Part, fromDeg As Double, toDeg As Double) As List(Of Curve)
        ' The cone is picked first, so the unwrap has its tyre face.
        PickConeAsTheTyreFace(p)
        Dim chars As New List(Of Curve)
        ' Arcs at radius 95 and 105, each raised onto the cone at Z = 50 - r, that is -45 and -55;
        ' their angles are turned to radians.
        For Each r As Double In {95.0, 105.0}
            Dim t As Tag
            gate.ufSess.Curve.CreateArc(New UFCurve.Arc With {.arc_center = {0, 0, 50 - r}, .radius = r, .start_angle = fromDeg * Math.PI / 180, .end_angle = toDeg * Math.PI / 180, .matrix_tag = Tag.Null}, t)
            chars.Add(CType(Utilities.NXObjectManager.Get(t), Curve))
        Next
        ' At each angle a line runs down the cone from (95, Z -45) to (105, Z -55), along the 45°
        ' slant, so each is 10√2 long.
        For Each deg As Double In {fromDeg, toDeg}
            Dim c As Double = Math.Cos(deg * Math.PI / 180), s As Double = Math.Sin(deg * Math.PI / 180), t As Tag
            gate.ufSess.Curve.CreateLine(New UFCurve.Line With {.start_point = {95 * c, 95 * s, -45}, .end_point = {105 * c, 105 * s, -55}}, t)
            chars.Add(CType(Utilities.NXObjectManager.Get(t), Curve))
        Next
        StandInDialogs.QueueSelection(Selection.Response.Ok, chars.ToArray())
        ' The box the handler opens is answered by setting TextBox_ZC to -60 and clicking its
        ' BtnOk; Controls.Find with True also searches nested controls. No message may follow.
        Assert.Empty(RunAnswering(Sub() Invoke(gate.TheMainForm, "UnWrapCurveToolStripMenuItem_Click"),
                                  Function(box)
                                      box.Controls.Find("TextBox_ZC", True).Single().Text = "-60"
                                      box.Controls.Find("BtnOk", True).Cast(Of Button)().Single().PerformClick()
                                      Return True
                                  End Function))
        Return chars
    End Function

    <Fact>
    Public Sub SurfaceTextIsUnwrappedFlatKeepingItsLengths()
        WithProgramStarted(
            Sub(p)
                ' A character on the cone between radius 95 and 105 and between 88° and 92°: two circles and two lines
                ' down the cone.
                Dim chars As List(Of Curve) = UnwrapCharacterOnTheCone(p, 88.0, 92.0)
                ' Every curve that was not picked is an unwrapped one: four, one for each picked
                ' curve.
                Dim flat As Curve() = p.ObjectsOf(Of Curve)().Where(Function(c) Not chars.Contains(c)).ToArray()
                Assert.Equal(4, flat.Length)
                Dim lengths = flat.Select(Function(c)
                                              Dim len As Double
                                              ' Arc length from parameter 0 to 1, in part units,
                                              ' rounded to 3 places.
                                              gate.ufSess.Curve.AskArcLength(c.Tag, 0, 1, ModlUnits.ModlUnitsPart, len)
                                              Return Math.Round(len, 3)
                                          End Function).OrderBy(Function(l) l)
                ' The arcs keep their lengths over 4°: 95 × 4π/180 = 95π/45 ≈ 6.632 and 105π/45 ≈
                ' 7.330; the slant lines stay 10√2 ≈ 14.142.
                Assert.Equal({Math.Round(95 * Math.PI / 45, 3), Math.Round(105 * Math.PI / 45, 3), Math.Round(10 * Math.Sqrt(2), 3), Math.Round(10 * Math.Sqrt(2), 3)}, lengths)
                ' Flat on the plane, the circles' middles either side of the character's centre (0, 100).
                Dim mids As New List(Of Double())
                For Each c As Curve In flat
                    For Each u As Double In {0.0, 0.5, 1.0}
                        Dim q(2) As Double
                        Comput.AskCurvePt(c.Tag, u, q)
                        Assert.Equal(-60.0, q(2), 6)
                        ' The middles are the arcs' points at parameter 0.5; lines are skipped.
                        If u = 0.5 AndAlso TypeOf c IsNot Line Then mids.Add(q)
                    Next
                Next
                Assert.Equal({0.0, 100.0}, {(mids(0)(0) + mids(1)(0)) / 2, (mids(0)(1) + mids(1)(1)) / 2}.Select(Function(v) Math.Round(v, 6)))
            End Sub)
    End Sub

    <Fact>
    Public Sub SurfaceTextAcrossTheMinusXAxisIsUnwrappedWhereItStands()
        WithProgramStarted(
            Sub(p)
                ' The same character as above, but between 178° and 182°, where Atan2 jumps from π to −π.
                Dim chars As List(Of Curve) = UnwrapCharacterOnTheCone(p, 178.0, 182.0)
                ' Flat on the plane, the circles' middles either side of the character's centre (-100, 0).
                Dim mids As New List(Of Double())
                ' The unwrapped curves that are not lines: the two arcs.
                For Each c As Curve In p.ObjectsOf(Of Curve)().Where(Function(k) Not chars.Contains(k) AndAlso TypeOf k IsNot Line)
                    Dim q(2) As Double
                    Comput.AskCurvePt(c.Tag, 0.5, q)
                    mids.Add(q)
                Next
                Assert.Equal(2, mids.Count)
                ' Their mean is (-100, 0), so the character stays together on the -X side.
                Assert.Equal({-100.0, 0.0}, {(mids(0)(0) + mids(1)(0)) / 2, (mids(0)(1) + mids(1)(1)) / 2}.Select(Function(v) Math.Round(v, 6)))
            End Sub)
    End Sub

    <Fact>
    Public Sub SolidTextStandsOnTheFaceAlongItsNormal()
        WithProgramStarted(
            Sub(p)
                ' The cone falling at 45° is the tyre face; two square characters at radius 100, 85° and 95°.
                Dim cone As Body = PickConeAsTheTyreFace(p)
                ' Characters at 85° and 95°, 10° apart on radius 100.
                Dim chars As Line() = ArcSquareCharacters(85, 95)
                Dim f As FormManuFill3DCreate = ShowForm(New FormManuFill3DCreate)
                StandInDialogs.QueueSelection(Selection.Response.Ok, chars)
                ' The characters are picked through the dialog's own handler.
                Invoke(f, "LabelSelectArcText_Click")
                ' Text with closed profiles and mixed normals, height 1.0 and no taper.
                f.RdbTextAndClosedProfile.Checked = True : f.Rdb_MixedNormal.Checked = True
                f.TextBoxCloseSolidHeigth.Text = "1.0" : f.TextBoxCloseSolidTaper.Text = "0"
                ' The unregistered copy nags three times and goes on.
                Assert.Equal(3, RunAnswering(Sub() f.BtnUpdateSolidText.PerformClick()).Where(Function(s) s.StartsWith("软件还没有注册")).Count())
                ' Solids other than the cone sheet, one for each character.
                Dim bodies As Body() = p.ObjectsOf(Of Body)().Where(Function(b) b IsNot cone AndAlso Not b.IsSheetBody).ToArray()
                Assert.Equal(2, bodies.Length)
                For Each b As Body In bodies
                    ' Four side edges run along the cone's normal under the character, (radial, up) / √2.
                    Dim lines = b.GetEdges().Select(Function(e) TryCast(e.Geom, NXOpen.Geom.LineGeom)).Where(Function(l) l IsNot Nothing).ToArray()
                    ' The mean start point of the straight edges is taken as the character's
                    ' place; its XY radius gives the unit cone normal there, (x/r, y/r, 1)/√2.
                    Dim cx As Double = lines.Average(Function(l) l.P0.X), cy As Double = lines.Average(Function(l) l.P0.Y)
                    Dim r As Double = Ring(cx, cy)
                    Dim n As New NXOpen.Geom.V3(cx / r / Math.Sqrt(2), cy / r / Math.Sqrt(2), 1 / Math.Sqrt(2))
                    ' Side edges are those within about 2.6° of the normal, cosine above 0.999, in
                    ' either direction.
                    Dim sides = lines.Where(Function(l) Math.Abs((l.P1 - l.P0).Unit().Dot(n)) > 0.999).ToArray()
                    Assert.Equal(4, sides.Length)
                    ' Trimmed and offset as the dialog asks: from 0.2 behind the face to the text height before it,
                    ' along the face's own normal.
                    Dim face As NXOpen.Geom.SurfaceGeom = cone.GetFaces()(0).Surf
                    ' Finds the nearest point on the face and returns the signed distance along
                    ' the face's normal there, rounded to 6 places.
                    Dim height = Function(q As NXOpen.Geom.V3)
                                     Dim u, v As Double
                                     Dim c As NXOpen.Geom.V3 = face.Closest(q, u, v)
                                     Return Math.Round((q - c).Dot(face.Normal(u, v)), 6)
                                 End Function
                    ' Each side runs from -0.2 to 1.0, the height set in the dialog, in whichever
                    ' direction it was made.
                    Assert.All(sides, Sub(l) Assert.Equal({-0.2, 1.0}, {height(l.P0), height(l.P1)}.OrderBy(Function(v) v)))
                Next
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub DecorationLineBecomesASolidSweptAlongItOnTheFace()
        WithProgramStarted(
            Sub(p)
                PickConeAsTheTyreFace(p)
                Dim f As FormManuFill3DCreate = ShowForm(New FormManuFill3DCreate)
                ' A stroke 10 long along X at Y 100, across the 90° line.
                StandInDialogs.QueueSelection(Selection.Response.Ok, NewLine(-5, 100, 5, 100))
                Invoke(f, "LabelSelectArcText_Click")
                ' Only the single line is made solid.
                f.RdbOnlySingleLine.Checked = True
                Assert.Empty(RunAnswering(Sub() f.BtnUpdateSolidText.PerformClick()))
                ' The stroke, laid on the face offset by the fill height and lengthened by 0.1 at each end, carries
                ' the trapezoid section along it.
                Dim solid As Body = p.ObjectsOf(Of Body)().Single(Function(b) Not b.IsSheetBody)
                ' Four swept faces: the four sides of the trapezoid carried along the stroke.
                Assert.Equal(4, solid.GetFaces().Count(Function(x) TypeOf x.Surf Is NXOpen.Geom.SweptSurf))
                ' Two planar end caps.
                Dim caps = solid.GetFaces().Where(Function(x) TypeOf x.Surf Is NXOpen.Geom.PlaneSurf).Select(Function(x) x.Surf).ToArray()
                Assert.Equal(2, caps.Length)
                ' Shoelace formula on the cap's first loop, in the surface's own X, Y coordinates.
                Dim area = Function(s As NXOpen.Geom.SurfaceGeom)
                               Dim l = s.Loops(0), a As Double = 0
                               For i As Integer = 0 To l.Count - 1
                                   a += l(i).X * l((i + 1) Mod l.Count).Y - l((i + 1) Mod l.Count).X * l(i).Y
                               Next
                               Return Math.Abs(a / 2)
                           End Function
                ' Both caps have the same area: the section stays the same along the stroke.
                Assert.Equal(area(caps(0)), area(caps(1)), 6)
                ' Each cap's loop points are mapped to 3D and their X averaged; the caps sit at X
                ' -5.1 and 5.1, the stroke's ends at ±5 lengthened by 0.1.
                Assert.Equal({-5.1, 5.1}, caps.Select(Function(s) Math.Round(s.Loops(0).Average(Function(q) s.Point(q.X, q.Y).X), 1)).OrderBy(Function(x) x))
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub SmoothedSplineTakesThePlaceOfThePickedOne()
        WithProgramStarted(
            Sub(p)
                ' Five points zig-zagging along X from 0 to 40, with Y going 1, -1, 1 between the
                ' ends.
                Dim s As Spline = NewSpline(0, 0, 10, 1, 20, -1, 30, 1, 40, 0)
                StandInDialogs.QueueSelection(Selection.Response.Ok, s)
                Assert.Empty(RunAnswering(Sub() Invoke(gate.TheMainForm, "SmoothSplineToolStripMenuItem_Click")))
                ' Single shows the picked spline is gone with one left, and NotSame shows that one
                ' is a new object.
                Dim smooth As Spline = p.ObjectsOf(Of Spline)().Single()
                Assert.NotSame(s, smooth)
                Dim a(2), b(2), m(2) As Double
                Comput.AskCurvePt(smooth.Tag, 0, a) : Comput.AskCurvePt(smooth.Tag, 1, b) : Comput.AskCurvePt(smooth.Tag, 0.5, m)
                ' The ends stay at (0, 0) and (40, 0) and parameter 0.5 falls on (20, -1), all to
                ' 3 decimals.
                Assert.Equal({0.0, 0.0, 40.0, 0.0, 20.0, -1.0}, {a(0), a(1), b(0), b(1), m(0), m(1)}.Select(Function(v) Math.Round(v, 3)))
            End Sub)
    End Sub

    <Fact>
    Public Sub JoinedCurvesBecomeOneSplineFromEndToEnd()
        WithProgramStarted(
            Sub(p)
                ' A line from (0, 0) to (10, 0) and a quarter arc about (10, 5) of radius 5 from
                ' -π/2 to 0, running from (10, 0) to (15, 5); they meet end to end and tangent.
                Dim a As Line = NewLine(0, 0, 10, 0), b As Arc = NewArc(10, 5, 5, -Math.PI / 2, 0)
                StandInDialogs.QueueSelection(Selection.Response.Ok, a, b)
                Assert.Empty(RunAnswering(Sub() Invoke(gate.TheMainForm, "JoinToolStripMenuItem_Click")))
                ' Exactly one spline results from the join.
                Dim joined As Spline = p.ObjectsOf(Of Spline)().Single()
                Dim s(2), e(2), m(2) As Double
                Comput.AskCurvePt(joined.Tag, 0, s) : Comput.AskCurvePt(joined.Tag, 1, e)
                Dim ends As Double() = {s(0), s(1), e(0), e(1)}.Select(Function(v) Math.Round(v, 6)).ToArray()
                ' The join may run either way, so both directions are accepted.
                Assert.True(ends.SequenceEqual({0.0, 0.0, 15.0, 5.0}) Or ends.SequenceEqual({15.0, 5.0, 0.0, 0.0}), String.Join(",", ends))
                Dim len As Double
                gate.ufSess.Curve.AskArcLength(joined.Tag, 0, 1, ModlUnits.ModlUnitsPart, len)
                ' 10 for the line plus a quarter of 2π × 5, 2.5π ≈ 7.854: about 17.854, to 2
                ' decimals.
                Assert.Equal(10 + 2.5 * Math.PI, len, 2)
            End Sub)
    End Sub

    <Fact>
    Public Sub TangentCurvesAreJoinedIntoOneAndTheOriginalsKept()
        WithProgramStarted(
            Sub(p)
                Dim a As Line = NewLine(0, 0, 10, 0), b As Arc = NewArc(10, 5, 5, -Math.PI / 2, 0)
                StandInDialogs.QueueSelection(Selection.Response.Ok, a, b)
                Assert.Empty(RunAnswering(Sub() Invoke(gate.TheMainForm, "JoinTanToolStripMenuItem_Click")))
                Dim joined As Spline = p.ObjectsOf(Of Spline)().Single()
                Dim len As Double
                gate.ufSess.Curve.AskArcLength(joined.Tag, 0, 1, ModlUnits.ModlUnitsPart, len)
                Assert.Equal(10 + 2.5 * Math.PI, len, 2)
                ' Both picked curves are still in the part beside the joined spline.
                Assert.Equal(2, p.ObjectsOf(Of Curve)().Count(Function(c) c Is a Or c Is b))
            End Sub)
    End Sub

    <Fact>
    Public Sub OffsetOutlineLiesTheOffsetAwayFromTheCurve()
        WithProgramStarted(
            Sub(p)
                ' A spline through (0, 0), (10, 5) and (20, 0).
                Dim s As Spline = NewSpline(0, 0, 10, 5, 20, 0)
                StandInDialogs.QueueSelection(Selection.Response.Ok, s)
                ' The amount is asked for in an input box.
                RunAnswering(Sub() Invoke(gate.TheMainForm, "OffsetCurveToolStripMenuItem_Click"),
                             Function(box)
                                 ' The input box the handler opens is answered with 2 in its only
                                 ' TextBox, then its AcceptButton is clicked.
                                 box.Controls.OfType(Of TextBox)().Single().Text = "2"
                                 box.AcceptButton.PerformClick()
                                 Return True
                             End Function)
                Dim offset As Spline = p.ObjectsOf(Of Spline)().Single(Function(x) x IsNot s)
                ' Samples at five parameters along the offset curve, ends included.
                For Each t As Double In {0.0, 0.3, 0.5, 0.8, 1.0}
                    Dim q(2) As Double, onCurve(2) As Double, parm As Double
                    Comput.AskCurvePt(offset.Tag, t, q)
                    ' AskCurveParm finds the point on the original curve nearest the sample.
                    gate.ufSess.Modl.AskCurveParm(s.Tag, q, parm, onCurve)
                    ' Within the distance tolerance of the part.
                    Assert.InRange(Math.Sqrt((q(0) - onCurve(0)) ^ 2 + (q(1) - onCurve(1)) ^ 2), 2 - 0.0254, 2 + 0.0254)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub CurvesAreCopiedOntoTheFaceAtThePointGiven()
        WithProgramStarted(
            Sub(p)
                PickConeAsTheTyreFace(p)
                ' A square character at (0, 100) in the XY plane, placed by its centre.
                Dim chars As Line() = ArcSquareCharacters(90)
                StandInDialogs.QueueSelection(Selection.Response.Ok, chars)
                ' The queued point is where the copy is placed, by the character's centre.
                StandInDialogs.QueuePoint(0, 100, 0)
                Assert.Empty(RunAnswering(Sub() Invoke(gate.TheMainForm, "ReLocationCurveToolStripMenuItem_Click")))
                Dim copies As Line() = p.ObjectsOf(Of Line)().Where(Function(l) Not chars.Contains(l)).ToArray()
                ' Four new lines beside the originals.
                Assert.Equal(4, copies.Length)
                ' The copy stands on the cone under the point, in its tangent plane, its size kept; the original stays.
                Dim c As Double() = CharacterCentres(copies)(0)
                ' Centre (0, 100, -50): on the cone under the point, Z = 50 - 100.
                Assert.Equal({0.0, 100.0, -50.0}, c.Select(Function(v) Math.Round(v, 6)))
                Assert.All(copies, Sub(l) Assert.Equal(3.0, Dist(l.StartPoint, l.EndPoint), 6))
                ' At (0, 100) the cone's normal is along (0, 1, 1), so a side in the tangent plane
                ' has dY + dZ = 0; dividing by 3 scales by the side length.
                Assert.All(copies, Sub(l) Assert.Equal(0.0, ((l.EndPoint.Y - l.StartPoint.Y) + (l.EndPoint.Z - l.StartPoint.Z)) / 3, 6))
                ' The original's first line is still at Z 0.
                Assert.Equal(0.0, chars(0).StartPoint.Z, 9)
            End Sub)
    End Sub

    <Theory>
    <InlineData("RdbCircle", "RdbArcText")>
    <InlineData("RdbRadLine", "RdbWholeCircleFill")>
    <InlineData("RdbUserDefine", "RdbArcText")>
    <InlineData("RdbSelectExitCurve", "RdbLineText")>
    Public Sub EachFillTypePreviewsFillsTheBoundaryAndIsDeletedAgain(ByVal FillType As String, ByVal Layout As String)
        WithProgramStarted(
            Sub(p)
                ' A closed 10 × 10 square at radius 100 about the arrangement centre (0, 0).
                Dim square As Line() = {NewLine(95, -5, 105, -5), NewLine(105, -5, 105, 5), NewLine(105, 5, 95, 5), NewLine(95, 5, 95, -5)}
                ' UG_Curve's shared fill indices and base name are reset, so fill state left by
                ' another case is not picked up by this one.
                UG_Curve.TheTextFillCenterLineIndex = -1 : UG_Curve.TheFillBoundaryIndex = -1 : UG_Curve.TheFillCurveBaseName = ""
                Dim fill As FormCharFillCurve = ShowForm(New FormCharFillCurve)
                StandInDialogs.QueueSelection(Selection.Response.Ok, square)
                ' The square is picked as the fill boundary.
                Invoke(fill, "BtnSelectCurve_Click")
                ' The preview adds one body, the only one in the part.
                Assert.Empty(RunAnswering(Sub() fill.BtnPreview.PerformClick()))
                Assert.Single(p.ObjectsOf(Of Body)())
                ' The picked pattern curve of 任意曲线, the ready-made curves of 已排好的曲线.
                If FillType = "RdbUserDefine" Then
                    ' For the user-defined type, a short line inside the square is picked as the
                    ' pattern.
                    StandInDialogs.QueueSelection(Selection.Response.Ok, NewLine(99, -1, 100, 1))
                    Invoke(fill, "LabelSelectUseCurve_Click")
                ElseIf FillType = "RdbSelectExitCurve" Then
                    ' For the existing-curves type, two lines from X 90 to 110 are picked, running
                    ' across the square.
                    StandInDialogs.QueueSelection(Selection.Response.Ok, NewLine(90, 0, 110, 2), NewLine(90, 2, 110, 4))
                    Invoke(fill, "BtnSelectExistCurve_Click")
                End If
                ' The type and lay-out buttons are found by name anywhere in the dialog, and
                ' checking each selects it.
                CType(fill.Controls.Find(FillType, True)(0), RadioButton).Checked = True
                CType(fill.Controls.Find(Layout, True)(0), RadioButton).Checked = True
                ' Spacing 1 and arrangement centre (0, 0).
                fill.TextBox_UnitDist.Text = "1" : fill.TextBox_X.Text = "0" : fill.TextBox_Y.Text = "0"
                ' A yes/no question shown during OK is answered Yes.
                RunAnswering(Sub() fill.BtnOk.PerformClick(), Choice:="Yes")
                Dim made As Curve() = p.ObjectsOf(Of Curve)().Where(Function(c) c.Name = "FillCurve").ToArray()
                ' At least two curves named FillCurve; the count differs between the cases.
                Assert.True(made.Length >= 2, made.Length.ToString)
                For Each c As Curve In made
                    Dim s(2) As Double
                    ' The start point s is the reference for the type checks below.
                    Comput.AskCurvePt(c.Tag, 0, s)
                    For Each t As Double In {0.0, 0.5, 1.0}
                        Dim pt(2) As Double
                        Comput.AskCurvePt(c.Tag, t, pt)
                        ' The start, middle and end of every fill curve lie inside the square,
                        ' within 0.001.
                        Assert.InRange(pt(0), 95 - 0.001, 105 + 0.001)
                        Assert.InRange(pt(1), -5 - 0.001, 5 + 0.001)
                        ' Concentric circles keep their distance from the centre; radial lines point at it.
                        If FillType = "RdbCircle" Then Assert.Equal(Ring(s(0), s(1)), Ring(pt(0), pt(1)), 3)
                        ' s × pt = 0 in XY: the point lies on the line from the origin through the
                        ' start.
                        If FillType = "RdbRadLine" Then Assert.Equal(0.0, s(0) * pt(1) - s(1) * pt(0), 3)
                    Next
                Next
                ' Picking one fill curve for delete removes every FillCurve and the group.
                StandInDialogs.QueueSelection(Selection.Response.Ok, made(0))
                Assert.Empty(RunAnswering(Sub() fill.BtnDelete.PerformClick()))
                Assert.DoesNotContain(p.ObjectsOf(Of Curve)(), Function(c) c.Name = "FillCurve")
                Assert.Empty(p.ObjectsOf(Of Group)())
                fill.Close()
            End Sub)
    End Sub

End Class
