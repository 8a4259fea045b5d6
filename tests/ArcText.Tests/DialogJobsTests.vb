Imports System.Reflection
Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.UF

' The character-distance table and the pattern-fill dialog, through their own handlers.
Public Class DialogJobsTests

    Private Shared Function NewWorkPart() As Part
        gate.TheSess = Session.GetSession()
        gate.ufSess = UFSession.GetUFSession()
        gate.TheWorkPart = gate.TheSess.Parts.NewPart(Path.Combine(Path.GetTempPath(), "dialog_test.prt"))
        StandInDialogs.Clear()
        Return gate.TheWorkPart
    End Function

    Private Shared Function Find(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Sub Invoke(ByVal f As Form, ByVal handler As String)
        f.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub PairDistanceTypedInTheTableIsAppliedToTheZoneAndTheLayout()
        Comput.TheLocalTempBox = 2
        Array.Clear(Comput.TheTransCombStrValue, 0, Comput.TheTransCombStrValue.Length)
        Comput.TheCombStrValue2(AscW("H"c), AscW("I"c)) = 0
        gate.AdvancedCharDistanceFormEdit = New FormCharComb
        Find(Of TextBox)(gate.AdvancedCharDistanceFormEdit, "Text1").Text = "H"
        Find(Of TextBox)(gate.AdvancedCharDistanceFormEdit, "Text2").Text = "I"
        Using table As New FormCharDistanceTable
            Find(Of RichTextBox)(table, "RichTextBoxForDist").Text = "ABCDEFGHIJ"
            table.Show()
            ' Cell 7 holds the distance of the pair in character cells 7 and 8.
            Find(Of TextBox)(table, "TextBox_7").Text = "0.4"
            Find(Of Button)(table, "BtnApply").PerformClick()
            table.Close()
        End Using
        gate.AdvancedCharDistanceFormEdit.Close()
        Assert.Equal(0.4, Comput.TheCombStrValue2(AscW("H"c), AscW("I"c)), 12)
        Assert.Equal(0.4, Comput.CombStrValue(AscW("H"c), AscW("I"c)), 12)
        Assert.Equal(0.0, Comput.TheCombStrValue2(AscW("G"c), AscW("H"c)), 12)
    End Sub

    <Fact>
    Public Sub PairTableExportedAndImportedComesBackTheSame()
        Dim file As String = Path.Combine(Path.GetTempPath(), "CharDistRoundTrip.dst")
        Dim table(126, 126) As Double
        table(AscW("A"c), AscW("V"c)) = -0.35
        table(AscW("/"c), AscW(" "c)) = 1.25
        table(AscW("T"c), AscW("o"c)) = 0.000001
        Using f As New FormCharDistanceTable
            f.WritePairTableFile(file, table, "Delat")
            Dim back(126, 126) As Double
            back(AscW("W"c), AscW("A"c)) = 9
            Assert.Equal(3, f.ReadPairTableFile(file, back, "Delat"))
            Assert.Equal(table.Cast(Of Double)(), back.Cast(Of Double)())
            ' A space-pair file holds other keys, so it gives nothing to the pair table.
            Assert.Equal(0, f.ReadPairTableFile(file, back, "SpChr"))
        End Using
    End Sub

    <Fact>
    Public Sub FillWithNothingPickedGetsTheProgramsMessage()
        NewWorkPart()
        UG_Curve.TheTextFillCenterLineIndex = -1
        UG_Curve.TheFillBoundaryIndex = -1
        Using fill As New FormCharFillCurve
            ' The boundary pick is answered with no curve.
            StandInDialogs.QueueSelection(Selection.Response.Ok)
            Invoke(fill, "BtnSelectCurve_Click")
            Dim shown As List(Of String) = RunAnswering(Sub() fill.BtnOk_Click(Nothing, EventArgs.Empty))
            Assert.Equal({"还没有选择轮廓曲线！"}, shown)
            Assert.Equal(-1, fill.ThisOutProjCurveNum)
        End Using
    End Sub

    <Fact(Skip:="the fill's sheet needs the NX stand-in's extrusion (ExtrudeBuilder), which is still a compile surface")>
    Public Sub ParallelLineFillKeepsItsAngleAndSpacingForEditing()
        NewWorkPart()
        ' A closed square, 10 × 10, as the boundary.
        Dim corners As Double()() = {New Double() {0, 0, 0}, New Double() {10, 0, 0}, New Double() {10, 10, 0}, New Double() {0, 10, 0}}
        Dim square As New List(Of TaggedObject)
        For i As Integer = 0 To 3
            Dim l As New UFCurve.Line With {.start_point = corners(i), .end_point = corners((i + 1) Mod 4)}
            Dim t As Tag
            gate.ufSess.Curve.CreateLine(l, t)
            square.Add(Utilities.NXObjectManager.Get(t))
        Next
        UG_Curve.TheTextFillCenterLineIndex = -1
        UG_Curve.TheFillBoundaryIndex = -1
        UG_Curve.TheFillCurveBaseName = ""
        Dim fillCurve As NXObject
        Using fill As New FormCharFillCurve
            StandInDialogs.QueueSelection(Selection.Response.Ok, square.ToArray())
            Invoke(fill, "BtnSelectCurve_Click")
            Find(Of RadioButton)(fill, "RdBLine").Checked = True
            Find(Of RadioButton)(fill, "RdbLineText").Checked = True
            Find(Of TextBox)(fill, "TextBox_Angle").Text = "30"
            Find(Of TextBox)(fill, "TextBox_UnitDist").Text = "1.5"
            Dim shown As List(Of String) = RunAnswering(Sub() fill.BtnOk_Click(Nothing, EventArgs.Empty))
            Assert.True(shown.Count = 0, String.Join(vbLf, shown))
            Assert.True(fill.ThisOutProjCurveNum >= 0)
            fillCurve = fill.ThisOutProjCurve(0)
        End Using
        Using edit As New FormCharFillCurve
            StandInDialogs.QueueSelection(Selection.Response.Ok, fillCurve)
            Invoke(edit, "BtnUpdate_Click")
            Assert.True(Find(Of RadioButton)(edit, "RdBLine").Checked)
            Assert.True(Find(Of RadioButton)(edit, "RdbLineText").Checked)
            Assert.Equal("30", Find(Of TextBox)(edit, "TextBox_Angle").Text)
            Assert.Equal("1.5", Find(Of TextBox)(edit, "TextBox_UnitDist").Text)
            Assert.Equal(30.0, Comput.TheFillLineAngle)
            Assert.Equal(3, UG_Curve.TheFillBoundaryIndex)
        End Using
    End Sub

End Class
