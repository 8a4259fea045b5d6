Imports System.Reflection
Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.UF

' The text jobs of the main window after the start: the input zones' editing tools, and the drawing of the
' text into the part (behind the licence check: the tries begin at the routine the check hands over to).
<Collection("ArcText globals")>
Public Class TextAndDrawTests
    Implements IDisposable

    Private ReadOnly ThePart As Part
    Private ReadOnly Main As FormMain
    Private ReadOnly Uf As UFSession = UFSession.GetUFSession()

    Public Sub New()
        ThePart = OpenPartAsTheHostDoes("text_draw.prt")
        RunAnswering(Sub() gate.Main())
        Main = gate.TheMainForm
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
    End Sub

    ' What 绘制 runs once the licence check has passed.
    Private Function Draw() As List(Of String)
        Return RunAnswering(Sub() GetType(FormMain).GetMethod("TakeOutOfBtnNX_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, Nothing))
    End Function

    ' The text's curves of the part, each as points along it.
    Private Function TextCurvePoints() As List(Of Double()())
        Return UiHelpers.TextCurvePoints(ThePart.ObjectsOf(Of Curve)())
    End Function

    ' The characters: curves whose spans along Key overlap belong to one; in reading order (Key falling).
    Private Function Characters(ByVal Key As Func(Of Double(), Double), Optional ByVal Keep As Func(Of Double(), Boolean) = Nothing) As List(Of List(Of Double()))
        Dim Groups As New List(Of Tuple(Of Double, Double, List(Of Double())))
        For Each c As Double()() In TextCurvePoints().Where(Function(x) Keep Is Nothing OrElse x.All(Keep))
            Dim Lo As Double = c.Min(Key), Hi As Double = c.Max(Key), Pts As New List(Of Double())(c)
            For Each g In Groups.Where(Function(x) x.Item1 <= Hi + 0.000001 AndAlso x.Item2 >= Lo - 0.000001).ToList()
                Lo = Math.Min(Lo, g.Item1) : Hi = Math.Max(Hi, g.Item2) : Pts.AddRange(g.Item3)
                Groups.Remove(g)
            Next
            Groups.Add(Tuple.Create(Lo, Hi, Pts))
        Next
        Return Groups.OrderByDescending(Function(g) g.Item2).Select(Function(g) g.Item3).ToList()
    End Function

    ' A modal dialog of type T, filled in by Fill (which presses its buttons).
    Private Shared Function Answer(Of T As Form)(ByVal Fill As Action(Of T)) As Func(Of Form, Boolean)
        Return Function(f)
                   If Not TypeOf f Is T Then Return False
                   Fill(CType(f, T))
                   Return True
               End Function
    End Function

    Private Shared Function Ctl(Of T As Control)(ByVal f As Control, ByVal Name As String) As T
        Return CType(f.Controls.Find(Name, True)(0), T)
    End Function

    Private Shared Sub Press(ByVal f As Control, ByVal Name As String)
        Ctl(Of Button)(f, Name).PerformClick()
    End Sub

    ' Yes in the program's question box.
    Private Shared Sub ClickYes()
        For Each b In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name.Contains("MessageBox")).SelectMany(Function(f) f.Controls.OfType(Of Button)()).ToArray()
            If b.Text = "Yes" Then b.PerformClick()
        Next
    End Sub

    ' A character turned as a whole onto the arc is symmetric about the radius through its centre: the
    ' centre angle, its width across and its span along that radius.
    Private Shared Function OnRadius(ByVal Pts As List(Of Double())) As Double()
        Dim Lo As Double = Pts.Min(Function(p) Math.Atan2(p(1), p(0))), Hi As Double = Pts.Max(Function(p) Math.Atan2(p(1), p(0)))
        Dim Th As Double
        Dim Across As Func(Of Double(), Double) = Function(p) p(0) * Math.Sin(Th) - p(1) * Math.Cos(Th)
        For k As Integer = 1 To 60
            Th = (Lo + Hi) / 2
            If Pts.Max(Across) + Pts.Min(Across) > 0 Then Hi = Th Else Lo = Th
        Next
        Dim Along As Func(Of Double(), Double) = Function(p) p(0) * Math.Cos(Th) + p(1) * Math.Sin(Th)
        Return {Th, Pts.Max(Across) - Pts.Min(Across), Pts.Min(Along), Pts.Max(Along)}
    End Function

    <Fact>
    Public Sub WordDrawnAsArcTextLiesOnItsRadiusOneCharacterAfterAnotherAtTheSpacing()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Main.RdB_Arc.Checked = True
        Main.TextBoxRadius.Text = "150"
        Main.TextBoxH1.Text = "8"
        Main.TextBoxD1.Text = "2"
        Draw()
        Dim Chars = Characters(Function(p) Math.Atan2(p(1), p(0))).Select(AddressOf OnRadius).ToList()
        Assert.Equal(4, Chars.Count)
        For Each c In Chars
            ' Each character stands on the radius, its middle on it: 146 to 154.
            Assert.Equal(146.0, c(2), 2)
            Assert.Equal(154.0, c(3), 2)
        Next
        For i As Integer = 0 To 2
            ' The spacing is the chord between neighbours' centres less their half widths.
            Dim Chord As Double = 2 * 150 * Math.Sin((Chars(i)(0) - Chars(i + 1)(0)) / 2)
            Assert.Equal(2.0, Chord - Chars(i)(1) / 2 - Chars(i + 1)(1) / 2, 2)
        Next
        ' The word is centred on the zero angle, 90 degrees.
        Dim First As Double = Chars(0)(0) + Chars(0)(1) / 2 / 150, Last As Double = Chars(3)(0) - Chars(3)(1) / 2 / 150
        Assert.Equal(90.0, (First + Last) / 2 * 180 / Math.PI, 2)
    End Sub

    <Fact>
    Public Sub WordDrawnAsLineTextLiesOnItsLineOneCharacterAfterAnother()
        ' Linked text (关联文字): the characters are moved from the layout onto their line one by one.
        Main.LinkTextToolStripMenuItem.PerformClick()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "KEY"
        Main.RdB_Line.Checked = True
        Main.TextBoxRadius.Text = "150"
        Main.TextBoxH1.Text = "8"
        Main.TextBoxD1.Text = "2"
        Draw()
        Dim Chars = Characters(Function(p) -p(0))
        Assert.Equal(3, Chars.Count)
        ' The line is the tangent at the radius on the zero angle: y = 150, the characters 146 to 154 high.
        For Each c In Chars
            Assert.Equal(146.0, c.Min(Function(p) p(1)), 2)
            Assert.Equal(154.0, c.Max(Function(p) p(1)), 2)
        Next
        For i As Integer = 0 To 1
            Assert.Equal(2.0, Chars(i + 1).Min(Function(p) p(0)) - Chars(i).Max(Function(p) p(0)), 3)
        Next
        Assert.Equal(0.0, Chars(0).Min(Function(p) p(0)) + Chars(2).Max(Function(p) p(0)), 3)
    End Sub

    <Fact>
    Public Sub FilledZoneSpreadsEachLineOverTheWidthCentredOnEveryDraw()
        ' 充满排布区 (关联文字): ABCD on R150, 10 high, spread over 100 with the gap factor 1.
        Main.LinkTextToolStripMenuItem.PerformClick()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "ABCD"
        Main.RdB_Arc.Checked = True
        Main.TextBoxRadius.Text = "150"
        Main.TextBoxH1.Text = "10"
        Main.RdbFill.Checked = True
        Main.TextBoxFill.Text = "100"
        Main.TextBoxFillFac.Text = "1"
        ' The points kept, as angles: their span along R150 is the width, its middle 90 degrees.
        Dim Spread = Sub(Keep As Func(Of Double, Boolean))
                         Dim A = TextCurvePoints().SelectMany(Function(c) c).Where(Function(p) Keep(Math.Sqrt(p(0) ^ 2 + p(1) ^ 2))).Select(Function(p) Math.Atan2(p(1), p(0)) * 180 / Math.PI).ToList()
                         Assert.InRange((A.Max() - A.Min()) * Math.PI / 180 * 150, 99.5, 100.5)
                         Assert.InRange((A.Max() + A.Min()) / 2, 89.95, 90.05)
                     End Sub
        For Each Again As Integer In {1, 2}
            Assert.DoesNotContain(Draw(), Function(m) m.Contains("Exception"))
            Spread(Function(r) True)
            Assert.Equal(100.0, Val(ThePart.ObjectsOf(Of Group)().Last().GetUserAttribute("TheTotalTextCenLen", NXObject.AttributeType.String, -1).StringValue), 6)
        Next
        ' Two lines, with 行间距-1 and 行间距-2: each line spread over the width and centred.
        Main.RtBox1.Text = "AB" & vbLf & "CDEF"
        For Each Spacing As ToolStripMenuItem In {Main.ToolStripMenuItem1, Main.ToolStripMenuItem2}
            Spacing.PerformClick()
            Assert.DoesNotContain(Draw(), Function(m) m.Contains("Exception"))
            Spread(Function(r) r > 150)
            Spread(Function(r) r < 150)
        Next
    End Sub

    <Fact>
    Public Sub ReplaceAllChangesEveryMatchOfTheCurrentZone()
        Main.RtBox2_GotFocus(Nothing, Nothing)
        Main.RtBox2.Text = "AB CAB ab"
        Main.FindToolStripMenuItem.PerformClick()
        Dim Finder As FindForm = Application.OpenForms.OfType(Of FindForm)().Single()
        Ctl(Of TextBox)(Finder, "Text1").Text = "ab"
        Ctl(Of TextBox)(Finder, "Text2").Text = "X"
        Dim Texts = RunAnswering(Sub() Press(Finder, "Btn5"))
        Assert.Equal("X CX X", Main.RtBox2.Text)
        Assert.Contains("查找工作进行完毕。要重新查找，请按<查找>或<重新查找>。", Texts)
    End Sub

    <Fact>
    Public Sub ReplaceAllKeepsCaseWhenAskedAndFindsAWholeWordBeforeALineFeed()
        Main.RtBox2_GotFocus(Nothing, Nothing)
        Main.RtBox2.Text = "AB CAB ab" & vbLf & "cd ab"
        Main.FindToolStripMenuItem.PerformClick()
        Dim Finder As FindForm = Application.OpenForms.OfType(Of FindForm)().Single()
        Ctl(Of TextBox)(Finder, "Text1").Text = "ab"
        Ctl(Of TextBox)(Finder, "Text2").Text = "X"
        ' 区分大小写 replaces only the lower-case "ab"; 全字匹配 then finds the word "cd" that ends a line.
        Ctl(Of CheckBox)(Finder, "Chk1").Checked = True
        RunAnswering(Sub() Press(Finder, "Btn5"))
        Assert.Equal("AB CAB X" & vbLf & "cd X", Main.RtBox2.Text)
        Main.RtBox2.Text = "ab cd" & vbLf & "abcd"
        Ctl(Of TextBox)(Finder, "Text1").Text = "cd"
        Ctl(Of CheckBox)(Finder, "Chk2").Checked = True
        RunAnswering(Sub() Press(Finder, "Btn5"))
        Assert.Equal("ab X" & vbLf & "abcd", Main.RtBox2.Text)
    End Sub

    <Fact>
    Public Sub CaseChangeTurnsTheSelectionToCapitals()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "tyre abc"
        Main.RtBox1.Select(0, 4)
        RunAnswering(Sub() Main.CapitalToolStripMenuItem.PerformClick(),
                     Answer(Of CharForm)(Sub(f)
                                             Ctl(Of RadioButton)(f, "Opt_0").Checked = True
                                             Press(f, "BtnOk")
                                         End Sub))
        Assert.Equal("TYRE abc", Main.RtBox1.Text)
    End Sub

    <Fact>
    Public Sub HiddenCharacterLeavesItsWidthInTheDrawnTextAndIsDeletedAgain()
        Main.LinkTextToolStripMenuItem.PerformClick()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Main.RdB_Line.Checked = True
        Main.TextBoxD1.Text = "2"
        Main.RtBox1.Select(2, 0)
        RunAnswering(Sub() Main.InsertHideCharToolStripMenuItem.PerformClick(),
                     Answer(Of FormInsertHideChar)(Sub(f)
                                                       Ctl(Of TextBox)(f, "TextBoxShow").Text = "#"
                                                       Ctl(Of TextBox)(f, "TextBoxHideWidth").Text = "6"
                                                       Press(f, "BtnInsert")
                                                       Press(f, "BtnCancel")
                                                   End Sub))
        Assert.Equal("TY#RE", Main.RtBox1.Text)
        Draw()
        ' The hidden character draws nothing; its width stands between Y and R with the spacing.
        Dim Chars = Characters(Function(p) -p(0))
        Assert.Equal(4, Chars.Count)
        Assert.Equal(2.0, Chars(1).Min(Function(p) p(0)) - Chars(0).Max(Function(p) p(0)), 3)
        Assert.Equal(8.0, Chars(2).Min(Function(p) p(0)) - Chars(1).Max(Function(p) p(0)), 3)
        ' 修改隐形字符参数 with the caret before the #: its width, 6, set to 9 widens the gap by 3.
        Main.RtBox1.Select(2, 0)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main.RtBox1, {EventArgs.Empty})
        Main.EditHideCharToolStripMenuItem.PerformClick()
        Dim Editor As FormCharComb = gate.AdvancedCharDistanceFormEdit
        Assert.Equal("#", Editor.Text1.Text)
        Assert.Equal(6.0, Val(Editor.Text3.Text))
        Editor.Text3.Text = "9"
        Editor.BtnOk.PerformClick()
        Draw()
        Chars = Characters(Function(p) -p(0))
        Assert.Equal(11.0, Chars(2).Min(Function(p) p(0)) - Chars(1).Max(Function(p) p(0)), 2)
        ' Opened again from the zone's label, it shows the new width.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main.LabelSetupHideChar, {EventArgs.Empty})
        Assert.Equal(9.0, Val(gate.AdvancedCharDistanceFormEdit.Text3.Text))
        gate.AdvancedCharDistanceFormEdit.BtnCancel.PerformClick()
        Main.DelHideCharToolStripMenuItem.PerformClick()
        Assert.Equal("TYRE", Main.RtBox1.Text)
    End Sub

    <Fact>
    Public Sub SecondClassCharactersAreDrawnAtTheirOwnHeight()
        Main.LinkTextToolStripMenuItem.PerformClick()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRES"
        Main.RdB_Line.Checked = True
        Main.TextBoxRadius.Text = "150"
        Main.TextBoxH1.Text = "8"
        ' 二类字 for Y and R, 5 high, standing on the bottom of the first class.
        Main.RtBox1.Select(1, 2)
        Main.RdBFont2.PerformClick()
        Main.TextBoxH2.Text = "5"
        Draw()
        Dim Heights = Characters(Function(p) -p(0)).Select(Function(c) {c.Min(Function(p) p(1)), c.Max(Function(p) p(1))}).ToList()
        Assert.Equal(5, Heights.Count)
        For i As Integer = 0 To 4
            Assert.Equal(146.0, Heights(i)(0), 2)
            Assert.Equal(If(i = 1 Or i = 2, 151.0, 154.0), Heights(i)(1), 2)
        Next
    End Sub

    <Fact>
    Public Sub FontOfClassOneSetFromTheEditMenuIsTheDrawnFont()
        Main.LinkTextToolStripMenuItem.PerformClick()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "iM"
        Main.RdB_Line.Checked = True
        ' The width of i to that of M: small in the proportional start font, near 1 in a fixed-pitch one.
        Dim Ratio As Func(Of Double) = Function()
                                           Dim W = Characters(Function(p) -p(0)).Select(Function(c) c.Max(Function(p) p(0)) - c.Min(Function(p) p(0))).ToList()
                                           Return W(0) / W(1)
                                       End Function
        Draw()
        Assert.InRange(Ratio(), 0.0, 0.3)
        ' 编辑›设置一类字体: the font dialog, DejaVu Sans Mono chosen and OK pressed.
        Dim Field As Func(Of String, Object) = Function(n) GetType(FontDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main.FontDialog1)
        RunAnswering(Sub() Main.AFontToolStripMenuItem.PerformClick(),
                     Function(f)
                         Dim Fonts = CType(Field("fontListBox"), ListBox)
                         Fonts.SelectedIndex = Fonts.Items.IndexOf("DejaVu Sans Mono")
                         CType(Field("okButton"), Button).PerformClick()
                         Return True
                     End Function)
        Draw()
        Assert.InRange(Ratio(), 0.5, 1.0)
    End Sub

    <Fact>
    Public Sub ZoneRemarkIsDrawnAsALabelPointingAtItsText()
        Main.LinkTextToolStripMenuItem.PerformClick()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Main.RdB_Arc.Checked = True
        Main.TextBoxRadius.Text = "150"
        RunAnswering(Sub() Main.LabelPartRem.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main.LabelPartRem, {EventArgs.Empty}),
                     Answer(Of FormOtherModify)(Sub(f)
                                                    Ctl(Of TextBox)(f, "TextBoxRemStr").Text = "NOTE1"
                                                    Press(f, "BtnOk")
                                                End Sub))
        Main.ChKAddRemStr.Checked = True
        Try
            Draw()
        Finally
            Main.ChKAddRemStr.Checked = False
        End Try
        Dim Labels = ThePart.ObjectsOf(Of NXOpen.Annotations.Label)()
        ' The zone's remark, its groove fields written out, and the label of the whole text (its radius and angle).
        Assert.Equal({"NOTE1", "R=150 A=90<$s>"}, Labels.Select(Function(l) l.Lines(0).Split(ChrW(10))(0)).OrderBy(Function(t) t))
        Dim Remark = Labels.Single(Function(l) l.Lines(0).StartsWith("NOTE1"))
        Assert.Contains("轮廓类型：开放单线", Remark.Lines(0))
        ' Its leader ends on the text's radius at the zero angle (90 degrees).
        Assert.Equal(0.0, Remark.Leader.X, 6)
        Assert.Equal(150.0, Remark.Leader.Y, 6)
    End Sub

    <Fact>
    Public Sub TextWrappedOrRelocatedByItsUpdateLiesOnTheTyreFace()
        ' The tyre side face picked in the panel: a cone about Z, radius 50 at z 0 to 300 at z -100 (r = 50 - 2.5 z).
        Dim Cone As Face = Body.Sheet(ThePart, NXOpen.Geom.RevolvedSurf.Cone(New NXOpen.Geom.Frame(), 50, 300, -100)).GetFaces()(0)
        StandInDialogs.QueueSelection(Selection.Response.Ok, Cone)
        Main.LabelPickupTopFace.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main.LabelPickupTopFace, {EventArgs.Empty})
        Dim OffFace As Func(Of Double(), Double) = Function(p) Math.Abs(Math.Sqrt(p(0) * p(0) + p(1) * p(1)) - (50 - 2.5 * p(2)))
        Dim Angle As Func(Of Double(), Double) = Function(p) Math.Atan2(p(1), p(0))
        Main.LinkTextToolStripMenuItem.PerformClick()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Main.RdB_Arc.Checked = True
        Main.TextBoxRadius.Text = "150"
        Draw()
        Dim Flat = TextCurvePoints().SelectMany(Function(c) c).ToList()
        ' 更新-带贴合文字 and 更新-定位于曲面 draw with these flags (UpdateWithType).
        gate.StartWidthWrap = True
        Try
            Draw()
        Finally
            gate.StartWidthWrap = False
        End Try
        ' The wrapped copy lies on the face over the angles of the flat text.
        Dim Wrapped = TextCurvePoints().Where(Function(c) c.All(Function(p) OffFace(p) < 0.001)).SelectMany(Function(c) c).ToList()
        Assert.NotEmpty(Wrapped)
        Assert.Equal(Flat.Min(Angle), Wrapped.Min(Angle), 2)
        Assert.Equal(Flat.Max(Angle), Wrapped.Max(Angle), 2)
        gate.StartWidthTransform = True
        Try
            Draw()
        Finally
            gate.StartWidthTransform = False
        End Try
        ' Relocated, each character stands on the face where the radius 150 meets it (z -40).
        For Each p In TextCurvePoints().SelectMany(Function(c) c)
            Assert.InRange(p(2), -45.0, -35.0)
            Assert.InRange(OffFace(p), 0.0, 1.0)
        Next
    End Sub

    <Fact>
    Public Sub TextColourSetInThePrecisionAndColourDialogIsTheDrawnCurvesColour()
        RunAnswering(Sub() Main.DataSetupToolStripMenuItem.PerformClick(),
                     Answer(Of FormSetUp)(Sub(f)
                                              f.RdbUseFontLibColor.Checked = True
                                              Ctl(Of CheckBox)(f, "CheckBoxCustomColor").Checked = True
                                              f.TextBoxColor_R.Text = "0"
                                              f.TextBoxColor_G.Text = "255"
                                              f.TextBoxColor_B.Text = "0"
                                              Press(f, "BtnOk")
                                          End Sub))
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Main.RdB_Arc.Checked = True
        Draw()
        Dim Green As Integer
        Uf.Disp.AskClosestColor(0, {0.0, 1.0, 0.0}, 1, Green)
        Dim Text = ThePart.ObjectsOf(Of Curve)().Where(Function(c) Not c.Name.Contains("CENTER")).ToList()
        Assert.NotEmpty(Text)
        Assert.All(Text, Sub(c) Assert.Equal(Green, c.Color))
    End Sub

    <Fact>
    Public Sub ReversedZoneReadsBackwardsAfterTheWarningIsAccepted()
        Main.RtBox3_GotFocus(Nothing, Nothing)
        Main.RtBox3.Text = "AB12"
        ' The warning's Yes button.
        Using Yes As New Timer With {.Interval = 100}
            AddHandler Yes.Tick, Sub() ClickYes()
            Yes.Start()
            Main.RevToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal("21BA", Main.RtBox3.Text)
    End Sub

    <Fact>
    Public Sub SecondZoneStandsAtItsArcOffsetToTheFirst()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Main.RdB_Arc.Checked = True
        Main.RtBox2_GotFocus(Nothing, Nothing)
        Main.RtBox2.Text = "KEY"
        Main.TextBoxRadius.Text = "200"
        ' 10 along the arc of zone 1 (radius 235), clockwise.
        Main.Arc2ToOneTextBox.Text = "10"
        Draw()
        Dim Zone2 = Characters(Function(p) Math.Atan2(p(1), p(0)), Function(p) p(0) ^ 2 + p(1) ^ 2 < 215 ^ 2).Select(AddressOf OnRadius).ToList()
        Assert.Equal(3, Zone2.Count)
        Dim First As Double = Zone2(0)(0) + Zone2(0)(1) / 2 / 195, Last As Double = Zone2(2)(0) - Zone2(2)(1) / 2 / 195
        Assert.Equal(90.0 - 10 / 235 * 180 / Math.PI, (First + Last) / 2 * 180 / Math.PI, 2)
    End Sub

    <Fact>
    Public Sub NormalAngleCompressesTheCharactersAlongTheRadius()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Main.RdB_Arc.Checked = True
        Main.TextBoxNormalAngle.Text = "60"
        Draw()
        ' 10 high on a face at 60 degrees to the plane: 5 in the plane, still centred on 235.
        For Each c In Characters(Function(p) Math.Atan2(p(1), p(0))).Select(AddressOf OnRadius)
            Assert.Equal(232.5, c(2), 2)
            Assert.Equal(237.5, c(3), 2)
        Next
    End Sub

    <Fact>
    Public Sub RedrawReplacesTheBlocksCurvesAndDeleteRemovesThem()
        Main.LinkTextToolStripMenuItem.PerformClick()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Main.RdB_Arc.Checked = True
        Draw()
        Dim Before As Integer = TextCurvePoints().Count
        Main.TextBoxRadius.Text = "150"
        Draw()
        Assert.Equal(Before, TextCurvePoints().Count)
        For Each c In Characters(Function(p) Math.Atan2(p(1), p(0))).Select(AddressOf OnRadius)
            Assert.Equal(145.0, c(2), 2)
            Assert.Equal(155.0, c(3), 2)
        Next
        ' 删除文字: the block is picked and the deletion confirmed.
        Dim Block As Group = ThePart.ObjectsOf(Of Group)().Last()
        StandInDialogs.QueueSelection(Selection.Response.Ok, Block)
        Using Yes As New Timer With {.Interval = 100}
            AddHandler Yes.Tick, Sub() ClickYes()
            Yes.Start()
            Main.DeleteToolStripMenuItem.PerformClick()
        End Using
        Assert.Empty(ThePart.ObjectsOf(Of Curve)())
    End Sub

    <Fact>
    Public Sub TextBlockPickedFromTheSelectionListIsLoadedBackIntoItsZone()
        ' 选择曲线文字 (关联文字): the user picks the drawn block's group in the selection list.
        Main.LinkTextToolStripMenuItem.PerformClick()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Draw()
        Dim Drawn = Characters(Function(p) Math.Atan2(p(1), p(0))).Select(AddressOf OnRadius).ToList()
        Dim Block As Group = ThePart.ObjectsOf(Of Group)().Last()
        Main.RtBox1.Text = ""
        RunAnswering(Sub() Main.PickTextToolStripMenuItem.PerformClick(), PickFromSelectionList(Block))
        Assert.Equal("TYRE", Main.RtBox1.Text)
        ' Drawn again (绘制), the block replaces its curves where they were.
        Draw()
        Dim Again = Characters(Function(p) Math.Atan2(p(1), p(0))).Select(AddressOf OnRadius).ToList()
        Assert.Equal(4, Again.Count)
        AssertPlacedAsBefore(Drawn, Again)
    End Sub

    <Fact>
    Public Sub TextBlockWhoseSinkBooleanWasDeletedIsStillLoadedBackIntoItsZoneAndDrawnAgain()
        Main.LinkTextToolStripMenuItem.PerformClick()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Draw()
        Dim Drawn = Characters(Function(p) Math.Atan2(p(1), p(0))).Select(AddressOf OnRadius).ToList()
        ' The group still names the sink boolean of an earlier update, which has since been deleted from the part.
        Dim Block As Group = ThePart.ObjectsOf(Of Group)().Last()
        Block.SetUserAttribute(New NXObject.AttributeInformation With {.Title = "SinkSolidTextBooleanJournal", .Type = NXObject.AttributeType.String, .StringValue = "BOOLEAN(1)"}, Update.Option.Now)
        Main.RtBox1.Text = ""
        RunAnswering(Sub() Main.PickTextToolStripMenuItem.PerformClick(), PickFromSelectionList(Block))
        Assert.Equal("TYRE", Main.RtBox1.Text)
        Draw()
        AssertPlacedAsBefore(Drawn, Characters(Function(p) Math.Atan2(p(1), p(0))).Select(AddressOf OnRadius).ToList())
    End Sub

    ' Each character drawn again at its angle and its span along the radius as before. (Mono's RTF writer keeps the
    ' font's 8.25 points as 8, and its hinted outlines make the characters a little narrower: the angles move by less
    ' than 0.002.)
    Private Shared Sub AssertPlacedAsBefore(ByVal Drawn As List(Of Double()), ByVal Again As List(Of Double()))
        Assert.Equal(Drawn.Count, Again.Count)
        For i As Integer = 0 To Drawn.Count - 1
            Assert.InRange(Again(i)(0), Drawn(i)(0) - 0.002, Drawn(i)(0) + 0.002)
            Assert.Equal(Drawn(i)(2), Again(i)(2), 2)
            Assert.Equal(Drawn(i)(3), Again(i)(3), 2)
        Next
    End Sub

    <Fact>
    Public Sub RefreshedTextBlockIsDrawnAgainWhereItWas()
        ' A block of two zones (关联文字): TYRE on radius 150, 8 high, Y and R of the second class 5 high, and AB
        ' on radius 120, 6 high.
        Main.LinkTextToolStripMenuItem.PerformClick()
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Main.RdB_Arc.Checked = True
        Main.TextBoxRadius.Text = "150"
        Main.TextBoxH1.Text = "8"
        Main.TextBoxD1.Text = "2"
        Main.RtBox1.Select(1, 2)
        Main.RdBFont2.PerformClick()
        Main.TextBoxH2.Text = "5"
        Main.RtBox2_GotFocus(Nothing, Nothing)
        Main.RtBox2.Text = "AB"
        Main.TextBoxRadius.Text = "120"
        Main.TextBoxH1.Text = "6"
        Draw()
        ' Each character's angle and span along its radius, zone 1's (outside radius 135) first.
        Dim Placed As Func(Of List(Of Double())) = Function() Characters(Function(p) Math.Atan2(p(1), p(0)), Function(p) p(0) ^ 2 + p(1) ^ 2 > 135 ^ 2).Concat(
                                                    Characters(Function(p) Math.Atan2(p(1), p(0)), Function(p) p(0) ^ 2 + p(1) ^ 2 < 135 ^ 2)).Select(AddressOf OnRadius).ToList()
        Dim Drawn = Placed()
        Assert.Equal(6, Drawn.Count)
        Dim Block As Group = ThePart.ObjectsOf(Of Group)().Single()
        ' 文件›刷新所有文字块, 全部更新 and then 选择更新 (the block picked, then OK): each reloads the block's source,
        ' and the draw it starts goes on behind the licence check.
        For Each Update As String In {"BtnUpdateAll", "BtnUpdateSelected"}
            StandInDialogs.QueueSelection(Selection.Response.ObjectSelected, Block)
            StandInDialogs.QueueSelection(Selection.Response.Ok)
            RunAnswering(Sub() Main.RefreshAllTextToolStripMenuItem.PerformClick(), Answer(Of FormUpdateSelection)(Sub(f) Press(f, Update)))
            StandInDialogs.Clear()
            Assert.Equal({"TYRE", "AB"}, {Main.RtBox1.Text, Main.RtBox2.Text})
            Draw()
            AssertPlacedAsBefore(Drawn, Placed())
        Next
    End Sub

    <Fact>
    Public Sub PanelPicksTakeTheLayerLengthHandleAndWrapRadiusOfTheArcPickedFromTheirLists()
        ' An arc r180 over 90° on layer 7, picked in each pick's own selection list.
        Dim ArcTag As Tag
        Uf.Curve.CreateArc(New UFCurve.Arc With {.arc_center = {0, 0, 0}, .radius = 180, .start_angle = 0, .end_angle = Math.PI / 2, .matrix_tag = Tag.Null}, ArcTag)
        Uf.Obj.SetLayer(ArcTag, 7)
        Dim TheArc As NXObject = Utilities.NXObjectManager.Get(ArcTag)
        Dim Pick = Sub(Name As String, Sender As Control) RunAnswering(Sub() GetType(FormMain).GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, {Sender, EventArgs.Empty}),
                                                                       PickFromSelectionList(TheArc))
        ' The layer of the arc: the next text is drawn on it.
        Pick("LabelSelectLayer_Click", Main.LabelSelectLayer)
        Assert.Equal("7", Main.TextBoxCustomLayer.Text)
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Draw()
        Dim Text = ThePart.ObjectsOf(Of Curve)().Where(Function(c) c IsNot TheArc AndAlso Not c.Name.Contains("CENTER")).ToList()
        Assert.NotEmpty(Text)
        Assert.All(Text, Sub(c) Assert.Equal(7, c.Layer))
        ' 选择非关联曲线: its length; 选择关联曲线: its handle; the wrap radius: its radius.
        Pick("LabelGetArcJournal_Click", Main.LabelGetPartLength)
        Assert.Equal(90 * Math.PI, Val(Main.TextBoxFill.Text), 6)
        Pick("LabelGetArcJournal_Click", Main.LabelGetArcJournal)
        Dim Handle As String = ""
        Uf.Tag.AskHandleFromTag(ArcTag, Handle)
        Assert.Equal(Handle, Main.TextBoxParamFill.Text)
        Pick("LabelSelectWrapArc_Click", Main.LabelSelectWrapArc)
        Assert.Equal(180.0, Val(Main.TextBoxWrapBaseRadius.Text), 9)
    End Sub

    ' Draws "TYRE" on an arc at angle 0 and opens 沿径向移动 with a first distance of 20 and a step of 3.
    Private Function OpenRadialMover() As FormMoveAlongRadial
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Main.RdB_Arc.Checked = True
        Draw()
        Main.TextBox_TotalAngle.Text = "0"
        Main.Label28.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main.Label28, {EventArgs.Empty})
        Dim Mover As FormMoveAlongRadial = Application.OpenForms.OfType(Of FormMoveAlongRadial)().Single()
        Ctl(Of TextBox)(Mover, "TextBoxFirstDist").Text = "20"
        Ctl(Of TextBox)(Mover, "TextBoxDelat").Text = "3"
        Return Mover
    End Function

    <Fact>
    Public Sub MovingAlongTheRadiusShiftsTheCentreByTheStepAndTheBlockHeight()
        Dim Mover As FormMoveAlongRadial = OpenRadialMover()
        ' The move redraws at once: behind the licence check on this copy.
        RunAnswering(Sub() Press(Mover, "BtnApply"))
        ' Along the zero angle, 90 degrees: 20 + 3 + the block's height, 10.
        Assert.Equal(0.0, Val(Main.TextBox_X.Text), 9)
        Assert.Equal(33.0, Val(Main.TextBox_Y.Text), 9)
    End Sub

    <Fact>
    Public Sub BackAfterTwoMovesAlongTheRadiusPutsTheCentreBackOneMove()
        Dim Mover As FormMoveAlongRadial = OpenRadialMover()
        RunAnswering(Sub() Press(Mover, "BtnApply"))
        RunAnswering(Sub() Press(Mover, "BtnApply"))
        Assert.Equal(66.0, Val(Main.TextBox_Y.Text), 9)
        ' Back undoes the last move only, so the centre goes back to where that move began.
        RunAnswering(Sub() Press(Mover, "Btn_Back"))
        Assert.Equal(33.0, Val(Main.TextBox_Y.Text), 9)
    End Sub

    <Fact>
    Public Sub HelpShowsTheHelpText()
        Dim Shown As Integer = -1
        Dim Texts = RunAnswering(Sub() Main.SubHelpToolStripMenuItem.PerformClick(),
                                 Answer(Of HelpForm)(Sub(f)
                                                         Shown = f.RichTextBox.TextLength
                                                         f.Close()
                                                     End Sub))
        Assert.Empty(Texts)
        Assert.True(Shown > 0)
    End Sub

    <Fact>
    Public Sub ExpressionDialogListsTheProgramsOwnExpressionsOnlyAmongTheBuiltInOnes()
        Main.ToolStripMenuItemExp.PerformClick()
        Dim Exps As FormEditUserExpression = Application.OpenForms.OfType(Of FormEditUserExpression)().Single()
        Ctl(Of RadioButton)(Exps, "RdbUserDefineExp").PerformClick()
        Dim Names = Ctl(Of ListView)(Exps, "ListViewMain").Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
        Assert.NotNull(ThePart.Expressions.FindObject("PL1"))
        Assert.Empty(Names.Intersect({"L0", "H0", "PL1", "PL10"}))
    End Sub

    <Fact>
    Public Sub UserExpressionMadeInItsDialogSetsTheDrawnHeight()
        Main.ToolStripMenuItemExp.PerformClick()
        Dim Exps As FormEditUserExpression = Application.OpenForms.OfType(Of FormEditUserExpression)().Single()
        Ctl(Of RadioButton)(Exps, "RdbUserDefineExp").PerformClick()
        Ctl(Of TextBox)(Exps, "TextBoxName").Text = "TyreH"
        Ctl(Of TextBox)(Exps, "TextBoxExp").Text = "6"
        Assert.Empty(RunAnswering(Sub() Press(Exps, "BtnCreateExp")))
        Ctl(Of TextBox)(Exps, "TextBoxExp").Text = "2*4"
        Press(Exps, "BtnEditExp")
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "TYRE"
        Main.RdB_Arc.Checked = True
        Main.TextBoxH1.Text = "TyreH"
        Draw()
        For Each c In Characters(Function(p) Math.Atan2(p(1), p(0))).Select(AddressOf OnRadius)
            Assert.Equal(231.0, c(2), 2)
            Assert.Equal(239.0, c(3), 2)
        Next
    End Sub

    <Fact>
    Public Sub ThreePointArcOfCylinderLineTextIsBuiltOnTheCylinder()
        ' Line text on a cylinder of radius 50, no offset or fill: a character whose description holds an arc through
        ' three points, drawn as the draw hands it over.
        Dim Kept As Object() = {Comput.DrawTextToLine, Comput.DrawTextToCylinder, Comput.Radius_1}
        Comput.DrawTextToLine = True : Comput.DrawTextToCylinder = True : Comput.Radius_1 = 50
        Comput.DefStringBuilder.Clear().Append("CharCenter=0/0/0" & vbLf & "* 3Arc" & vbLf & "-10,0,0,0,10,0,10,0,0" & vbLf & "End_Of_ugCurve_Data_File")
        Try
            Assert.Empty(RunAnswering(Sub() UG_Curve.ReadAndDraw_ug_Curve()))
        Finally
            Comput.DrawTextToLine = Kept(0) : Comput.DrawTextToCylinder = Kept(1) : Comput.Radius_1 = Kept(2)
        End Try
        ' As the lines and arcs of such text: every point 50 from the cylinder's axis, along Y, 50 above the centre.
        Dim Pts As Double()() = TextCurvePoints().Single()
        Dim AxisZ As Double = 50 + Comput.RotCenterPoint(2)
        For Each p In Pts
            Assert.Equal(50.0, Math.Sqrt(p(0) * p(0) + (p(2) - AxisZ) * (p(2) - AxisZ)), 3)
        Next
        Assert.Equal(10.0, Pts.Max(Function(p) p(1)), 3)
    End Sub

End Class
