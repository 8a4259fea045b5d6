Imports NXOpen
Imports NXOpen.UF

' The program's own geometry routines (arcs and character measures in the WCS, rotated copies) run on
' the curves the NX stand-in holds.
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
