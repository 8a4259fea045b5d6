Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.UF

' The start job (A1): NX calls gate.Main with a part open; the main window opens on that part.
Public Class StartTests

    <Fact>
    Public Sub MainOpensTheMainWindowOnThePartWithItsExpressions()
        Dim p As Part = OpenPartAsTheHostDoes("start_test.prt")
        Dim messages As List(Of String) = RunAnswering(Sub() gate.Main())
        Try
            Assert.True(messages.Count = 0, String.Join(vbLf, messages))
            Dim main As FormMain = Application.OpenForms.OfType(Of FormMain)().Single()
            Assert.True(main.Visible)
            Assert.Contains(gate.TheVersionNum, main.Text)
            Assert.Contains("start_test", main.Text)
            Dim value As String = Nothing
            For Each name As String In {"SLA11", "SLA102", "L0", "L10"}
                UFSession.GetUFSession().Modl.AskExp(name, value)
                Assert.StartsWith(name & "=", value)
            Next
        Finally
            CloseProgram()
        End Try
    End Sub

    <Fact>
    Public Sub SecondStartIsRefusedWhileTheProgramRuns()
        OpenPartAsTheHostDoes("single_test.prt")
        RunAnswering(Sub() gate.Main())
        Try
            Dim messages As List(Of String) = RunAnswering(Sub() gate.Main())
            Assert.Equal({"本工具箱中已经有组件启动，不能同时启动两个程序！请关闭已经启动的组件程序"}, messages)
            Assert.Single(Application.OpenForms.OfType(Of FormMain)())
        Finally
            CloseProgram()
        End Try
    End Sub

    <Fact>
    Public Sub StartedAgainInTheSameSessionEachButtonGroupShowsTheZonesOwnChoice()
        ' NX keeps the plug-in loaded: closed and started again, the program finds the modules as the first use left them.
        Dim ThePart As Part = OpenPartAsTheHostDoes("second_start.prt")
        Dim Source As String = Path.Combine(HostSession.TempFolder, "second_start.rtf")
        Dim Library As String = Path.Combine(HostSession.TempFolder, "second_start.flb")
        File.WriteAllLines(Library, {"\A", "5", "0,0,1,1", "$A", "\B", "5", "0,0,2,2", "$B"})
        Dim Main As FormMain = Nothing
        Dim Start = Sub()
                        RunAnswering(Sub() gate.Main())
                        Main = gate.TheMainForm
                    End Sub
        ' The two font rows (系统, 外部, 内部 of class 1, then of class 2), the arcing and the vertical-alignment buttons as
        ' checked, and zone 1's two font sources.
        Dim Rows = Function() String.Join(" ", New Control() {Main.FlowLayoutPanel1, Main.FlowLayoutPanel2, Main.GroupBoxArc, Main.Panel4}.Select(Function(Row) String.Concat(Row.Controls.OfType(Of RadioButton)().Select(Function(b) If(b.Checked, "x", "-"))))) &
                              " " & Comput.TheTextFormatParam(0).UseSystemFont1 & Comput.TheTextFormatParam(0).UseSystemFont2
        Try
            Start()
            Assert.Equal("x-- x-- ---x -x- 00", Rows())
            Main.RtBox1_GotFocus(Nothing, Nothing)
            Main.RdbOutFont1.Checked = True
            Main.RdbOutFont2.Checked = True
            Main.RtBox2_GotFocus(Nothing, Nothing)
            Main.RdBAllARC.Checked = True
            Main.RdBTop.Checked = True
            CloseProgram()
            ' Not saved: the start template's 系统, no arcing, bottom alignment.
            Start()
            Assert.Equal("x-- x-- ---x -x- 00", Rows())

            ' Saved on an external library (one straight stroke a letter), the workspace is opened again on it.
            Main.RtBox1_GotFocus(Nothing, Nothing)
            Main.RtBox1.Text = "AB"
            Main.RdbOutFont1.Checked = True
            Main.RdbOutFont2.Checked = True
            RunAnswering(Sub() WorkspaceAndFontTests.Invoke(Main, "Label_FA_Click", Nothing, EventArgs.Empty), WorkspaceAndFontTests.Answer(Main.OpenFileDialog1, Library))
            RunAnswering(Sub() Main.SaveToolStripMenuItem.PerformClick(), WorkspaceAndFontTests.Answer(Main.SaveFileDialog1, Source))
            CloseProgram()
            Start()
            Assert.Equal("-x- -x- ---x -x- 11", Rows())
            Main.RdbWinFont1.Checked = True
            Main.RdbWinFont2.Checked = True
            Assert.Equal("x-- x-- ---x -x- 00", Rows())
            ' Drawn in the system font: its B has curves, where the library has none.
            RunAnswering(Sub() WorkspaceAndFontTests.Invoke(Main, "TakeOutOfBtnNX_Click"))
            Assert.NotEmpty(ThePart.ObjectsOf(Of Spline)())
        Finally
            CloseProgram()
        End Try
    End Sub

    <Fact>
    Public Sub ClosedWhereTheDecimalSeparatorIsACommaTheNextStartGetsTheClearanceAndToolBack()
        OpenPartAsTheHostDoes("comma_start.prt")
        WhereTheDecimalSeparatorIsAComma(
            Sub()
                Try
                    RunAnswering(Sub() gate.Main())
                    ' Closing the main window saves them to LetArray.ini; the next start reads them from there.
                    Module_CreatCurve.CurveClearnceDist = 0.0254
                    Module_CreatCurve.HzkMainToolDia = 12.5
                    CloseProgram()
                    Module_CreatCurve.CurveClearnceDist = 0
                    Module_CreatCurve.HzkMainToolDia = 0
                    RunAnswering(Sub() gate.Main())
                    Assert.Equal(0.0254, Module_CreatCurve.CurveClearnceDist)
                    Assert.Equal(12.5, Module_CreatCurve.HzkMainToolDia)
                Finally
                    CloseProgram()
                End Try
            End Sub)
    End Sub

End Class
