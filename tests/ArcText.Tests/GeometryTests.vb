Imports System.Reflection
Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.UF

' The program's own geometry routines (curve length dialog, three-point centre, arcs and character
' measures in the WCS, rotated copies) run on the curves the NX stand-in holds.
Public Class GeometryTests

    Private Shared Function NewWorkPart() As Part
        gate.TheSess = Session.GetSession()
        gate.ufSess = UFSession.GetUFSession()
        gate.TheWorkPart = gate.TheSess.Parts.NewPart(Path.Combine(Path.GetTempPath(), "geometry_test.prt"))
        StandInDialogs.Clear()
        UG_Curve.ObjColor = 1 : UG_Curve.ObjFont = 1 : UG_Curve.ObjLayer = 1
        Return gate.TheWorkPart
    End Function

    ''' <summary>Sets the WCS at origin with the given X and Y axes, as the program does.</summary>
    Private Shared Sub SetWcs(ByVal origin As Double(), ByVal x As Double(), ByVal y As Double())
        gate.SetTempWcsByTwoVect(x, y, origin)
    End Sub

    Private Shared Sub Invoke(ByVal f As Form, ByVal handler As String)
        f.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub CurveLengthDialogMeasuresTheArcBetweenTwoPickedPoints()
        NewWorkPart()
        ' A quarter circle of radius 20 about (5, 5, 0), drawn through the program's arc builder.
        Dim arcTag As Tag
        UG_Curve.CreateArc_ug_Curve(5.0, 5.0, 0.0, 20.0, 0.0, 90.0, arcTag)
        Using owner As New Form, dialog As New FormCurveLength
            Dim wholeLength As Double
            Dim messages = RunAnswering(
                Sub()
                    owner.Show()
                    dialog.Show(owner)
                    StandInDialogs.QueueSelection(Selection.Response.ObjectSelected, Utilities.NXObjectManager.Get(arcTag))
                    Invoke(dialog, "LabelSelectCurve_Click")
                    wholeLength = Val(dialog.TextBoxCurveLength.Text)
                    ' Picks at 30 and 75 degrees: the length between them is 20 * 45 degrees.
                    StandInDialogs.QueuePoint(5 + 20 * Math.Cos(Math.PI / 6), 5 + 20 * Math.Sin(Math.PI / 6), 0)
                    Invoke(dialog, "Label_PickSpt_Click")
                    StandInDialogs.QueuePoint(5 + 20 * Math.Cos(5 * Math.PI / 12), 5 + 20 * Math.Sin(5 * Math.PI / 12), 0)
                    Invoke(dialog, "Label_PickEpt_Click")
                End Sub)
            Assert.Empty(messages)
            Assert.Equal(10 * Math.PI, wholeLength, 6)
            Assert.Equal(1 / 3.0, Val(dialog.TextBoxCurveStartParam.Text), 6)
            Assert.Equal(5 / 6.0, Val(dialog.TextBoxCurveEndParam.Text), 6)
            Assert.Equal(20 * Math.PI / 4, Val(dialog.TextBoxCurveLength.Text), 6)
        End Using
    End Sub

    <Fact>
    Public Sub ThreePointCentreIsFoundInATiltedPlane()
        ' Three points of a circle of radius 5 about (1, 2, 3) in a plane tilted about X.
        Dim c = {1.0, 2.0, 3.0}
        Dim u = {1.0, 0.0, 0.0}, v = {0.0, Math.Cos(0.6), Math.Sin(0.6)}
        Dim onCircle = Function(a As Double) New Double() {
            c(0) + 5 * (Math.Cos(a) * u(0) + Math.Sin(a) * v(0)),
            c(1) + 5 * (Math.Cos(a) * u(1) + Math.Sin(a) * v(1)),
            c(2) + 5 * (Math.Cos(a) * u(2) + Math.Sin(a) * v(2))}
        Dim centre(2) As Double
        Comput.ComputCircLeCenPointByThreePoint(onCircle(0.2), onCircle(1.9), onCircle(4.0), centre)
        For i = 0 To 2
            Assert.Equal(c(i), centre(i), 9)
        Next
    End Sub

    <Fact>
    Public Sub ArcGivenInTheWcsLiesAtItsCentreAndRadiusInAbsolute()
        Dim p As Part = NewWorkPart()
        ' WCS at (100, 50, 10), turned 90 degrees about Z.
        SetWcs({100.0, 50.0, 10.0}, {0.0, 1.0, 0.0}, {-1.0, 0.0, 0.0})
        Dim arcTag As Tag, circleTag As Tag
        UG_Curve.CreateArc_ug_Curve(10.0, 0.0, 0.0, 30.0, 0.0, 180.0, arcTag)
        UG_Curve.CreateArc_ug_Curve(0.0, 0.0, 5.0, 8.0, 0.0, 360.0, circleTag)
        Dim arc = DirectCast(Utilities.NXObjectManager.Get(arcTag), Arc)
        Assert.Equal(100.0, arc.CenterPoint.X, 9)
        Assert.Equal(60.0, arc.CenterPoint.Y, 9)
        Assert.Equal(10.0, arc.CenterPoint.Z, 9)
        Assert.Equal(30.0, arc.Radius, 9)
        ' Its middle is at WCS angle 90 degrees: WCS (10, 30) is absolute (70, 60).
        Dim mid(2) As Double
        Comput.AskCurvePt(arcTag, 0.5, mid)
        Assert.Equal(70.0, mid(0), 9)
        Assert.Equal(60.0, mid(1), 9)
        ' A 360 degree span gives a whole circle.
        Dim length As Double
        gate.ufSess.Curve.AskArcLength(circleTag, 0, 1, ModlUnits.ModlUnitsPart, length)
        Assert.Equal(2 * Math.PI * 8, length, 9)
        Assert.Equal(15.0, DirectCast(Utilities.NXObjectManager.Get(circleTag), Arc).CenterPoint.Z, 9)
    End Sub

    <Fact>
    Public Sub CharacterLengthAlongTheArcIsMeasuredAndTheWcsComesBack()
        NewWorkPart()
        SetWcs({0.0, 0.0, 0.0}, {1.0, 0.0, 0.0}, {0.0, 1.0, 0.0})
        ' A character at 45 degrees from the centre: a stroke radially from 100 to 112, one 3 along the arc.
        Dim line1 As New UFCurve.Line With {.start_point = {100 / Math.Sqrt(2), 100 / Math.Sqrt(2), 0}, .end_point = {112 / Math.Sqrt(2), 112 / Math.Sqrt(2), 0}}
        Dim line2 As New UFCurve.Line With {.start_point = {line1.end_point(0) + 3 / Math.Sqrt(2), line1.end_point(1) - 3 / Math.Sqrt(2), 0}, .end_point = {line1.end_point(0), line1.end_point(1), 0}}
        Dim curves(1) As Tag
        gate.ufSess.Curve.CreateLine(line1, curves(0))
        gate.ufSess.Curve.CreateLine(line2, curves(1))
        Dim before As Tag
        gate.ufSess.Csys.AskWcs(before)
        Dim charLen As Double, yAcs(2) As Double
        UG_Curve.GetCharCurveLenByCenPt(curves, 1, 4, {0.0, 0.0, 0.0}, {1.0, 1.0, 0.0}, charLen, yAcs)
        Assert.Equal(3.0, charLen, 9)
        Assert.Equal(-1 / Math.Sqrt(2), yAcs(0), 9)
        Assert.Equal(1 / Math.Sqrt(2), yAcs(1), 9)
        ' The caller's WCS is set back: a WCS point maps to the same absolute point as before.
        Dim after As Tag
        gate.ufSess.Csys.AskWcs(after)
        Assert.Equal(before, after)
        Dim pt = {1.0, 2.0, 3.0}
        Comput.MapWCS_to_ACS(pt)
        Assert.Equal({1.0, 2.0, 3.0}, pt)
    End Sub

    <Fact>
    Public Sub RotatedCopiesGoRoundTheCentreAndTheOriginalsStay()
        Dim p As Part = NewWorkPart()
        Dim line As New UFCurve.Line With {.start_point = {10.0, 0, 0}, .end_point = {12.0, 0, 0}}
        Dim lineTag As Tag
        gate.ufSess.Curve.CreateLine(line, lineTag)
        Dim copies As Tag() = Nothing
        Comput.RotObjByVect({0.0, 0, 0}, {0.0, 0, 1}, 90.0, {lineTag}, 2, copies)
        Dim data As New UFCurve.Line
        gate.ufSess.Curve.AskLineData(copies(0), data)
        Assert.Equal(0.0, data.start_point(0), 9)
        Assert.Equal(10.0, data.start_point(1), 9)
        Assert.Equal(12.0, data.end_point(1), 9)
        gate.ufSess.Curve.AskLineData(lineTag, data)
        Assert.Equal(10.0, data.start_point(0), 9)
        Assert.Equal(2, p.ObjectsOf(Of Line)().Length)
    End Sub
End Class
