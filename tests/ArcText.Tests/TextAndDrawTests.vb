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

    ' The text's curves (not the centre line and arc), each as points along it.
    Private Function TextCurvePoints() As List(Of Double()())
        Dim Result As New List(Of Double()())
        For Each c As Curve In ThePart.ObjectsOf(Of Curve)()
            If c.Name.Contains("CENTER") Then Continue For
            Dim Pts As Double() = Nothing, n As Integer
            Uf.Modl.AskCurvePoints(c.Tag, 0.001, 0, 0, n, Pts)
            Result.Add(Enumerable.Range(0, n).Select(Function(i) New Double() {Pts(3 * i), Pts(3 * i + 1), Pts(3 * i + 2)}).ToArray())
        Next
        Return Result
    End Function

    ' The characters: curves whose spans along Key overlap belong to one; in reading order (Key falling).
    Private Function Characters(ByVal Key As Func(Of Double(), Double)) As List(Of List(Of Double()))
        Dim Groups As New List(Of Tuple(Of Double, Double, List(Of Double())))
        For Each c As Double()() In TextCurvePoints()
            Dim Lo As Double = c.Min(Key), Hi As Double = c.Max(Key), Pts As New List(Of Double())(c)
            For Each g In Groups.Where(Function(x) x.Item1 <= Hi + 0.000001 AndAlso x.Item2 >= Lo - 0.000001).ToList()
                Lo = Math.Min(Lo, g.Item1) : Hi = Math.Max(Hi, g.Item2) : Pts.AddRange(g.Item3)
                Groups.Remove(g)
            Next
            Groups.Add(Tuple.Create(Lo, Hi, Pts))
        Next
        Return Groups.OrderByDescending(Function(g) g.Item2).Select(Function(g) g.Item3).ToList()
    End Function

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

End Class
