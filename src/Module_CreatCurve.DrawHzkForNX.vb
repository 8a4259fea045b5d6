Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Module Module_CreatCurve

    ' While a block is drawn for real, CreateVirtualArc and CreateVirtualLine create its outline as
    ' NX curves (collected here) instead of a temporary display.
    Private HzkOutlineToCreate As Boolean = False
    Private HzkOutlineCurves As New List(Of Tag)

    ''' <summary>
    ''' Draws one movable-type block (活字块) into NX: the outline that DrawVirtualHZK_ForNX previews
    ''' (slot and offset boundaries, square or round ends, arc or line), on the block's layer, the
    ''' centre line when asked, and the bottom holes when Draw_Bot_Hole. The first outline arc carries
    ''' the block's data. The curves join ugCurve, so they are grouped and replaced with the text.
    ''' HzkType tells where the frame lies (0 text frame, 1 bottom, 2 top; 20 and up the wrapped
    ''' pass); ThisCurveCount gets the number of curves drawn.
    ''' </summary>
    Public Sub DrawHZK_ForNX(ByRef HZK_Now As Comput.HZK_Struct, ByVal cPt() As Double, ByVal Angle As Double, ByVal Radius As Double,
                             ByVal Draw_Bot_Hole As Boolean, ByVal AlwaysDrawCenterLine As Boolean, ByVal HzkType As Integer, ByRef ThisCurveCount As Integer)
        ThisCurveCount = 0
        HzkOutlineCurves.Clear()
        HzkOutlineToCreate = True
        Try
            DrawVirtualHZK_ForNX(HZK_Now, cPt, Angle, Radius, Draw_Bot_Hole, AlwaysDrawCenterLine)
        Finally
            HzkOutlineToCreate = False
        End Try

        Dim ThisRadius As Double = Radius + Comput.GetValueFromExpression(HZK_Now.RadiusDelat, 235.0)
        ' The centre line runs radially through the block's centre angle, past both edges by
        ' CenterLineExten.
        If (AlwaysDrawCenterLine Or HZK_Now.DrawCenterLine) AndAlso HZK_Now.Type <> 2 AndAlso HzkOutlineCurves.Count > 0 Then
            Dim Ext As Double = 0.5 * HZK_Now.Width + HZK_Now.CenterLineExten
            Dim sPt() As Double = {cPt(0) + (ThisRadius - Ext) * Math.Cos(HZK_Now.CenterAngle), cPt(1) + (ThisRadius - Ext) * Math.Sin(HZK_Now.CenterAngle), cPt(2)}
            Dim ePt() As Double = {cPt(0) + (ThisRadius + Ext) * Math.Cos(HZK_Now.CenterAngle), cPt(1) + (ThisRadius + Ext) * Math.Sin(HZK_Now.CenterAngle), cPt(2)}
            HzkOutlineToCreate = True
            CreateVirtualLine(sPt, ePt)
            HzkOutlineToCreate = False
        End If

        Dim Layer As Integer = If(HZK_Now.HzkDefaultLayerID, UG_Curve.NX_OBJ_Work_Layer, HZK_Now.HzkLayer)
        For Each c As Tag In HzkOutlineCurves
            gate.ufSess.Obj.SetLayer(c, Layer)
            gate.ufSess.Obj.SetColor(c, Comput.TheBoundaryColor)
            UG_Curve.ugCurveNum += 1
            UG_Curve.ugCurve(UG_Curve.ugCurveNum) = c
        Next
        ThisCurveCount = HzkOutlineCurves.Count
        If ThisCurveCount = 0 Then Exit Sub

        The_Top_Hzk_Arc = CType(NXObjectManager.Get(HzkOutlineCurves(0)), NXObject)
        ' The side offset the block is drawn with, which the cavity section and the block milling read back.
        HZK_Now.OffsetSideDistUsed = HZK_Now.OffsetSideDistance
        SaveHzkAttributeToHzkTopArc(The_Top_Hzk_Arc, HZK_Now)
        ' The block's centre line, which the HZK drawing dialog reads back from the top arc.
        SetObjectStringAttribute_Sub(The_Top_Hzk_Arc, AttribHzkCenterRadius, ThisRadius.ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetObjectStringAttribute_Sub(The_Top_Hzk_Arc, AttribHzkCenterAngle, HZK_Now.CenterAngle.ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetObjectStringAttribute_Sub(The_Top_Hzk_Arc, AttribHzkWidthValue, HZK_Now.Width.ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetObjectStringAttribute_Sub(The_Top_Hzk_Arc, "TheHzk_Perimeter", OutlineLoopLength(HzkOutlineCurves).ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetHzkCenterValue(HzkOutlineCurves(0))

        If Draw_Bot_Hole AndAlso HZK_Now.HzkToLine = False AndAlso Comput.DrawTextReallyNow Then
            Dim HalfAngle As Double = Math.Abs(0.5 * HZK_Now.Final_ArcLengthOfCenLine / ThisRadius)
            DrawHzkBottomHole(cPt, HZK_Now.CenterAngle - HalfAngle, HZK_Now.CenterAngle + HalfAngle, ThisRadius, HZK_Now)
        End If
    End Sub

    ''' <summary>
    ''' The block's perimeter: the length of the closed loop of outline curves that holds the first
    ''' one (the offset boundaries are loops of their own).
    ''' </summary>
    Private Function OutlineLoopLength(ByVal Curves As List(Of Tag)) As Double
        Dim Ends As New Dictionary(Of Tag, Double())
        For Each c As Tag In Curves
            Dim Ps(2), Pe(2), t(2), n(2), b(2), r As Double
            gate.ufSess.Modl.AskCurveProps(c, 0, Ps, t, n, b, r, r)
            gate.ufSess.Modl.AskCurveProps(c, 1, Pe, t, n, b, r, r)
            Ends(c) = {Ps(0), Ps(1), Ps(2), Pe(0), Pe(1), Pe(2)}
        Next
        Dim Touch = Function(a() As Double, b() As Double) (From i In {0, 3} From j In {0, 3} Where Math.Abs(a(i) - b(j)) + Math.Abs(a(i + 1) - b(j + 1)) + Math.Abs(a(i + 2) - b(j + 2)) < 0.001).Any()
        Dim Loop1 As New List(Of Tag) From {Curves(0)}
        Dim k As Integer = 0
        While k < Loop1.Count
            Loop1.AddRange(Curves.Where(Function(c) Not Loop1.Contains(c) AndAlso Touch(Ends(c), Ends(Loop1(k)))).ToList())
            k += 1
        End While
        Dim Total As Double = 0, Len As Double
        For Each c As Tag In Loop1
            gate.ufSess.Curve.AskArcLength(c, 0, 1, ModlUnits.ModlUnitsPart, Len)
            Total += Len
        Next
        Return Total
    End Function

    ' The real counterparts of the two preview calls, used while HzkOutlineToCreate is set.
    Private Sub CreateHzkOutlineArc(ByVal sPt_Wcs() As Double, ByVal mPt_Wcs() As Double, ByVal ePt_Wcs() As Double)
        Dim p1() As Double = CType(sPt_Wcs.Clone, Double()), p2() As Double = CType(mPt_Wcs.Clone, Double()), p3() As Double = CType(ePt_Wcs.Clone, Double())
        Comput.MapWCS_to_ACS(p1) : Comput.MapWCS_to_ACS(p2) : Comput.MapWCS_to_ACS(p3)
        Dim ArcTag As Tag = Tag.Null
        gate.ufSess.Curve.CreateArcThru3pts(1, p1, p2, p3, ArcTag)
        If ArcTag <> Tag.Null Then HzkOutlineCurves.Add(ArcTag)
    End Sub

    Private Sub CreateHzkOutlineLine(ByVal sPt_Wcs() As Double, ByVal ePt_Wcs() As Double)
        Dim ThisLine As New UFCurve.Line
        ThisLine.start_point = CType(sPt_Wcs.Clone, Double())
        ThisLine.end_point = CType(ePt_Wcs.Clone, Double())
        Comput.MapWCS_to_ACS(ThisLine.start_point) : Comput.MapWCS_to_ACS(ThisLine.end_point)
        Dim LineTag As Tag = Tag.Null
        gate.ufSess.Curve.CreateLine(ThisLine, LineTag)
        If LineTag <> Tag.Null Then HzkOutlineCurves.Add(LineTag)
    End Sub

End Module
