' Converts NX curves, given by tag, into ZWCAD model-space lines, circles, arcs and splines, and
' keeps each curve's layer role, colour and line font. DrawCurveToZWCAD first connects to ZWCAD,
' picks the tolerances, and makes sure the needed linetypes and layers exist. It then walks the
' tag array, reads each curve's name, attribute and display properties, and branches on the NX
' curve type. Points pass through MapACS_to_WCS and, when CurveObligeToAcadXYPlain is set, are
' flattened to Z = 0. Conics, and splines when BreakSplineForAcad is set, go to
' SimplyAndOutPutSplineToZWCAD. Other entities can be grouped at the end.
Option Compare Text
Option Strict Off
Imports System
Imports System.Math
Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.NXColor
Imports Microsoft.Win32

Partial Module Module_CreatCurve
    ''' <summary>
    ''' ThisCurveTag is read from index 0 to ThisIndex inclusive, so ThisIndex is the last index,
    ''' not a count, and null tags in that range are skipped. With CreateGroup set, the line,
    ''' circle, arc and unbroken spline entities made here are appended to one ZWCAD group after the
    ''' loop.
    ''' </summary>
    Public Sub DrawCurveToZWCAD(ThisCurveTag() As NXOpen.Tag, ThisIndex As Integer, CreateGroup As Boolean)
        Dim FitPt(2) As Double
        Dim i As Integer, j As Integer
        Dim TheLineData As UFCurve.Line
        Dim AcadLine As ZWCAD.ZcadLine
        Dim AcadArc As ZWCAD.ZcadArc
        Dim AcadCircle As ZWCAD.ZcadCircle
        Dim AcadSpline As ZWCAD.ZcadSpline
        Dim acadg As ZWCAD.ZcadGroup
        Dim thelayer As String = "文字"
        Dim mycurveindicatior As String = ""
        Dim ThisCurve As NXOpen.Curve
        Dim thecurvearray() As Double = Nothing
        Dim thevect(2) As Double
        Dim StartTangVect(2) As Double
        Dim EndTangVect(2) As Double
        Dim NormalVect(2) As Double
        Dim thestartangle As Double
        Dim theendangle As Double
        Dim ArcDirVect(2) As Double
        Dim Theradius As Double
        Dim SPW(2) As Double
        Dim EPW(2) As Double
        Dim CPW(2) As Double
        Dim theacadtypeID As Integer
        Dim theacadsubtypeID As Integer
        Dim SpArrayCounter As Integer
        Dim ThePartDefault_curve_Tolerance As Double
        Dim ThePartDefault_angular_Tolerance As Double
        Dim theCurveName As String = ""
        Dim thecurvetag(0) As Tag
        Dim thered As Integer
        Dim thegreen As Integer
        Dim theblue As Integer
        Dim thergb As Rgb
        Dim dispProp As UFObj.DispProps = New UFObj.DispProps()

        Try

            '============无字体选中则退出======================================================
            If ThisCurveTag Is Nothing Then
                MsgBox("没有选中任何字体！")
                Exit Sub
            End If
            ' If ZWCADStart_ID is False after ZWcadStart, nothing below runs, so no layer,
            ' linetype or entity in the drawing is touched.
            ZWcadStart()
            If ZWCADStart_ID = False Then
                MessageBox.Show("中望CAD没有正常启动！")
                Exit Sub
            End If
            ' The loop sets the progress index from 0 up to ThisIndex, which is also the total, so
            ' progress reaches index = total on the last tag.
            ProgressWrapTotalIndex = 0
            ProgressWrapTotalNum = ThisIndex
            ' The group is made before the loop even when CreateGroup is False, because the conic
            ' and broken-spline helper is always passed acadg.
            acadg = ZWCADDoc.Groups.Add("*")
            ' Both tolerances feed only the conic and spline paths: the helper gets both, and the
            ' unbroken spline sampling uses the curve tolerance. Lines, circles and arcs don't use
            ' them.
            If UseCustomTolearnce Then
                ThePartDefault_curve_Tolerance = TheLineTolearnce
                ThePartDefault_angular_Tolerance = TheAngleTolearnce
            Else
                ' In this branch the distance tolerance is also left in the shared NX_Tolerance
                ' variable as a side effect.
                gate.ufSess.Modl.AskDistanceTolerance(NX_Tolerance)
                ThePartDefault_curve_Tolerance = NX_Tolerance
                gate.ufSess.Modl.AskAngleTolerance(ThePartDefault_angular_Tolerance)
            End If

            ' Each linetype that the font mapping below assigns must exist in the drawing before
            ' it is set on an entity, so any missing one is loaded from ZWCADiso.lin; ones already
            ' present are left as they are.
            If FindZWcadExistLineType("CENTER") = False Then
                ZWCADApp.ActiveDocument.Linetypes.Load("CENTER", "ZWCADiso.lin")
            End If
            If FindZWcadExistLineType("PHANTOM") = False Then
                ZWCADApp.ActiveDocument.Linetypes.Load("PHANTOM", "ZWCADiso.lin")
            End If
            If FindZWcadExistLineType("DASHED") = False Then
                ZWCADApp.ActiveDocument.Linetypes.Load("DASHED", "ZWCADiso.lin")
            End If
            If FindZWcadExistLineType("DASHEDX2") = False Then
                ZWCADApp.ActiveDocument.Linetypes.Load("DASHEDX2", "ZWCADiso.lin")
            End If
            If FindZWcadExistLineType("DASHDOT") = False Then
                ZWCADApp.ActiveDocument.Linetypes.Load("DASHDOT", "ZWCADiso.lin")
            End If
            If FindZWcadExistLineType("DOT") = False Then
                ZWCADApp.ActiveDocument.Linetypes.Load("DOT", "ZWCADiso.lin")
            End If
            ' These layers are the targets of the attribute-prefix mapping in the loop, plus the
            ' default 文字 layer. They are added only when missing, so an existing layer keeps its
            ' settings.
            If FindZWcadExistLayer("文字") = False Then
                ZWCADDoc.Layers.Add("文字")
            End If
            If FindZWcadExistLayer("轮廓偏置") = False Then
                ZWCADDoc.Layers.Add("轮廓偏置")
            End If
            If FindZWcadExistLayer("图案填充") = False Then
                ZWCADDoc.Layers.Add("图案填充")
            End If
            If FindZWcadExistLayer("排气孔") = False Then
                ZWCADDoc.Layers.Add("排气孔")
            End If
            If FindZWcadExistLayer("辅助线1") = False Then
                ZWCADDoc.Layers.Add("辅助线1")
            End If
            If FindZWcadExistLayer("辅助线2") = False Then
                ZWCADDoc.Layers.Add("辅助线2")
            End If
            If FindZWcadExistLayer("辅助线3") = False Then
                ZWCADDoc.Layers.Add("辅助线3")
            End If
            If FindZWcadExistLayer("辅助线4") = False Then
                ZWCADDoc.Layers.Add("辅助线4")
            End If
            If FindZWcadExistLayer("辅助线5") = False Then
                ZWCADDoc.Layers.Add("辅助线5")
            End If
            If FindZWcadExistLayer("辅助线6") = False Then
                ZWCADDoc.Layers.Add("辅助线6")
            End If
            If FindZWcadExistLayer("辅助线7") = False Then
                ZWCADDoc.Layers.Add("辅助线7")
            End If
            If FindZWcadExistLayer("辅助线8") = False Then
                ZWCADDoc.Layers.Add("辅助线8")
            End If

            ' One slot per input tag is enough, since each tag adds at most one entity here: a
            ' line, a circle, an arc or an unbroken spline. Conic and broken-spline output goes
            ' through the helper and never into this array.
            Dim theacadCurveentity(ThisIndex) As ZWCAD.ZcadEntity
            ' theEntityindex is the last filled slot, so -1 means empty; it is advanced before
            ' each store.
            Dim theEntityindex As Integer = -1
            For i = 0 To ThisIndex
                ProgressWrapTotalIndex = i
                ' A Tag compared with Nothing is the null tag, so unused entries in the array are
                ' skipped without a message.
                If ThisCurveTag(i) <> Nothing Then
                    Try
                        ' The name is cleared first so that a curve without a name, or a failed
                        ' AskName, can't carry the previous curve's name into the ProjTextCurve
                        ' check below; errors here are swallowed.
                        theCurveName = ""
                        gate.ufSess.Obj.AskName(ThisCurveTag(i), theCurveName)
                    Catch ex As Exception
                    End Try
                    Try
                        ' The layer is reset before the lookup so that a missing attribute, a
                        ' non-curve object or any error in this block leaves the curve on 文字 and
                        ' not on the previous curve's layer.
                        thelayer = "文字"
                        ' With Option Strict Off the object is narrowed to Curve at run time; if
                        ' it is not a curve the cast throws and the Catch below swallows it.
                        ThisCurve = NXOpen.Utilities.NXObjectManager.Get(ThisCurveTag(i))

                        If ThisCurve.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXOpen.NXObject.AttributeType.String, -1) Then
                            ' The value is lowered because StartsWith ignores Option Compare Text;
                            ' this way the prefix tests below match whatever the case of the
                            ' stored attribute.
                            mycurveindicatior = ThisCurve.GetUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXOpen.NXObject.AttributeType.String, -1).StringValue.ToLower
                            ' The tests are separate Ifs, not ElseIf, so if several matched the
                            ' last would win. The prefixes as written don't overlap: "fill_p12"
                            ' selects only 图案填充, and a value with no known prefix stays on 文字.
                            If mycurveindicatior.StartsWith("text_p") Then
                                thelayer = "文字"
                            End If
                            If mycurveindicatior.StartsWith("ofst_p") Then
                                thelayer = "轮廓偏置"
                            End If
                            If mycurveindicatior.StartsWith("fill_p") Or mycurveindicatior.StartsWith("themanufillcurve") Then
                                thelayer = "图案填充"
                            End If
                            If mycurveindicatior.StartsWith("hole_p") Then
                                thelayer = "排气孔"
                            End If
                            If mycurveindicatior.StartsWith("scnd_p") Then
                                thelayer = "辅助线1"
                            End If
                            If mycurveindicatior.StartsWith("thrd_p") Then
                                thelayer = "辅助线2"
                            End If
                            If mycurveindicatior.StartsWith("fouth_p") Then
                                thelayer = "辅助线3"
                            End If
                            If mycurveindicatior.StartsWith("five_p") Then
                                thelayer = "辅助线4"
                            End If
                            If mycurveindicatior.StartsWith("six_p") Then
                                thelayer = "辅助线5"
                            End If
                            If mycurveindicatior.StartsWith("seven_p") Then
                                thelayer = "辅助线6"
                            End If
                            If mycurveindicatior.StartsWith("eight_p") Then
                                thelayer = "辅助线7"
                            End If
                            If mycurveindicatior.StartsWith("nine_p") Then
                                thelayer = "辅助线8"
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    ' AskDisplayProperties sits outside the inner Try blocks, so a failure here
                    ' reaches the outer Catch and ends the whole export, not just this curve.
                    gate.ufSess.Obj.AskDisplayProperties(ThisCurveTag(i), dispProp)
                    thergb = gate.TheWorkPart.Colors.Find(dispProp.color).GetRgb
                    ' GetRgb gives each channel as a fraction from 0 to 1; it is scaled to 0..255
                    ' and rounded by CInt, which rounds halves to even, so 0.5 gives 127.5 and
                    ' then 128.
                    thered = CInt(255 * thergb.R)
                    thegreen = CInt(255 * thergb.G)
                    theblue = CInt(255 * thergb.B)
                    ' Option Compare Text makes this test case-insensitive, so a curve named
                    ' ProjTextCurve in any case is not drawn by this routine at all.
                    If theCurveName <> "ProjTextCurve" Then
                        ' Only the four type IDs tested below are handled; a curve of any other
                        ' type passes through the loop without output.
                        gate.ufSess.Obj.AskTypeAndSubtype(ThisCurveTag(i), theacadtypeID, theacadsubtypeID)
                        If theacadtypeID = NXOpen.UF.UFConstants.UF_line_type Then    '如果是直线类型
                            gate.ufSess.Curve.AskLineData(ThisCurveTag(i), TheLineData)
                            SPW(0) = TheLineData.start_point(0)
                            SPW(1) = TheLineData.start_point(1)
                            SPW(2) = TheLineData.start_point(2)
                            EPW(0) = TheLineData.end_point(0)
                            EPW(1) = TheLineData.end_point(1)
                            EPW(2) = TheLineData.end_point(2)
                            ' Points are mapped before flattening, so Z is zeroed in the mapped
                            ' coordinates, not in the original ones.
                            MapACS_to_WCS(SPW)
                            MapACS_to_WCS(EPW)
                            If CurveObligeToAcadXYPlain Then
                                SPW(2) = 0
                                EPW(2) = 0
                            End If
                            AcadLine = MoSpace_ZW.AddLine(SPW, EPW)
                            AcadLine.Layer = thelayer
                            AcadLine.color = GetClosedAcadACIColorByRGB(thered, thegreen, theblue)
                            ' The same font-to-linetype table is repeated for circles, arcs and
                            ' splines, so a change must be made in all four copies. Any font value
                            ' not listed, such as 1, leaves the entity's default linetype.
                            Select Case dispProp.font
                                Case 2
                                    AcadLine.Linetype = "DASHED"
                                Case 4
                                    AcadLine.Linetype = "CENTER"
                                Case 3
                                    AcadLine.Linetype = "PHANTOM"
                                Case 6
                                    AcadLine.Linetype = "DASHEDX2"
                                Case 5
                                    AcadLine.Linetype = "DOT"
                                Case 7
                                    AcadLine.Linetype = "DASHDOT"
                            End Select
                            ' AcadLineTypeScale is one shared scale, applied to every entity
                            ' whatever its linetype.
                            AcadLine.LinetypeScale = AcadLineTypeScale
                            ' The entity is recorded only when grouping is asked; otherwise it
                            ' stays in model space ungrouped.
                            If CreateGroup = True Then
                                theEntityindex = theEntityindex + 1
                                theacadCurveentity(theEntityindex) = AcadLine
                            End If
                        End If
                        If theacadtypeID = NXOpen.UF.UFConstants.UF_circle_type Then     '如果是圆弧类型
                            gate.ufSess.Modl.AskCurveProps(ThisCurveTag(i), 0, SPW, StartTangVect, NormalVect, EndTangVect, thestartangle, Theradius)
                            ' The start point is mapped here, before the next AskCurveProps call
                            ' overwrites StartTangVect, NormalVect and the other outputs.
                            MapACS_to_WCS(SPW)
                            If CurveObligeToAcadXYPlain Then
                                SPW(2) = 0
                            End If
                            gate.ufSess.Modl.AskCurveProps(ThisCurveTag(i), 1, EPW, StartTangVect, NormalVect, EndTangVect, theendangle, Theradius)
                            ' The centre is found from the end point: the direction returned in
                            ' NormalVect at parameter 1 is made unit length and stepped along by the
                            ' radius. For example, end (10,0,0), direction (-1,0,0) and radius 10
                            ' give centre (0,0,0). This must run before EPW is mapped, so that
                            ' both are in the same coordinates.
                            UnitVect(NormalVect)
                            CPW(0) = EPW(0) + Theradius * NormalVect(0)
                            CPW(1) = EPW(1) + Theradius * NormalVect(1)
                            CPW(2) = EPW(2) + Theradius * NormalVect(2)
                            MapACS_to_WCS(EPW)
                            If CurveObligeToAcadXYPlain Then
                                EPW(2) = 0
                            End If
                            MapACS_to_WCS(CPW)
                            If CurveObligeToAcadXYPlain Then
                                CPW(2) = 0
                            End If
                            ' Parameter 0.25 lies inside the arc. The centre-to-start and
                            ' centre-to-quarter-point vectors passed to Vect1XtoVect2 give
                            ' ArcDirVect, whose Z sign is read below.
                            Dim QuarterPt(0 To 2) As Double
                            gate.ufSess.Modl.AskCurveProps(ThisCurveTag(i), 0.25, QuarterPt, StartTangVect, NormalVect, EndTangVect, thestartangle, Theradius)
                            MapACS_to_WCS(QuarterPt)
                            If CurveObligeToAcadXYPlain Then
                                QuarterPt(2) = 0
                            End If
                            Dim ArcLength As Double
                            ' All three points are already mapped, and flattened if asked, so
                            ' ArcDirVect is found in the output coordinates.
                            Vect1XtoVect2(SPW(0) - CPW(0), SPW(1) - CPW(1), SPW(2) - CPW(2), QuarterPt(0) - CPW(0), QuarterPt(1) - CPW(1), QuarterPt(2) - CPW(2), ArcDirVect(0), ArcDirVect(1), ArcDirVect(2))
                            ' ArcLength receives the arc length over the full parameter range
                            ' 0 to 1, in part units.
                            gate.ufSess.Curve.AskArcLength(ThisCurveTag(i), 0, 1, ModlUnits.ModlUnitsPart, ArcLength)

                            ' Both angles are in radians, the unit AddArc takes.
                            Dim circleStartAngle As Double
                            Dim circleEndAngle As Double
                            ' The sign of ArcDirVect(2) picks the arc's first point: positive
                            ' keeps SPW, otherwise EPW is used. The sweep below is always added
                            ' counterclockwise from circleStartAngle, as ZWCAD arcs run from start
                            ' angle to end angle.
                            If ArcDirVect(2) > 0 Then
                                ' Atan2 measures the point's angle around the centre in the XY
                                ' plane only, so a Z difference plays no part; the PI_2 offset
                                ' with Mod wraps the result. When ArcDirVect(2) is not positive
                                ' the sweep starts from EPW, covering the same span from its other
                                ' end.
                                circleStartAngle = (PI_2 + Atan2(SPW(1) - CPW(1), SPW(0) - CPW(0))) Mod PI_2
                            Else
                                circleStartAngle = (PI_2 + Atan2(EPW(1) - CPW(1), EPW(0) - CPW(0))) Mod PI_2
                            End If
                            ' The sweep in radians is arc length divided by radius: for radius 10
                            ' and length 15.708 it is 1.5708, a quarter turn. The end angle may
                            ' pass the wrap point; start 5.5 gives end 7.0708.
                            circleEndAngle = circleStartAngle + ArcLength / Theradius
                            ' A sweep above this value, just under 2π (about 6.2832), is treated
                            ' as a full turn, so a closed NX circle whose measured length is a
                            ' little short still becomes a ZWCAD circle.
                            If circleEndAngle - circleStartAngle > 6.281439977927592 Then
                                AcadCircle = MoSpace_ZW.AddCircle(CPW, Theradius)
                                AcadCircle.Layer = thelayer
                                AcadCircle.color = GetClosedAcadACIColorByRGB(thered, thegreen, theblue)
                                Select Case dispProp.font
                                    Case 2
                                        AcadCircle.Linetype = "DASHED"
                                    Case 4
                                        AcadCircle.Linetype = "CENTER"
                                    Case 3
                                        AcadCircle.Linetype = "PHANTOM"
                                    Case 6
                                        AcadCircle.Linetype = "DASHEDX2"
                                    Case 5
                                        AcadCircle.Linetype = "DOT"
                                    Case 7
                                        AcadCircle.Linetype = "DASHDOT"
                                End Select
                                AcadCircle.LinetypeScale = AcadLineTypeScale
                                If CreateGroup = True Then
                                    theEntityindex = theEntityindex + 1
                                    theacadCurveentity(theEntityindex) = AcadCircle
                                End If
                            Else
                                ' No start or end points are passed, so the arc is fixed only by
                                ' the centre, the radius and the angle pair found above.
                                AcadArc = MoSpace_ZW.AddArc(CPW, Theradius, circleStartAngle, circleEndAngle)
                                AcadArc.Layer = thelayer
                                AcadArc.color = GetClosedAcadACIColorByRGB(thered, thegreen, theblue)
                                Select Case dispProp.font
                                    Case 2
                                        AcadArc.Linetype = "DASHED"
                                    Case 4
                                        AcadArc.Linetype = "CENTER"
                                    Case 3
                                        AcadArc.Linetype = "PHANTOM"
                                    Case 6
                                        AcadArc.Linetype = "DASHEDX2"
                                    Case 5
                                        AcadArc.Linetype = "DOT"
                                    Case 7
                                        AcadArc.Linetype = "DASHDOT"
                                End Select
                                AcadArc.LinetypeScale = AcadLineTypeScale
                                If CreateGroup = True Then
                                    theEntityindex = theEntityindex + 1
                                    theacadCurveentity(theEntityindex) = AcadArc
                                End If
                            End If
                        End If
                        ' Conics are never drawn directly; they always go through the helper with
                        ' both tolerances.
                        If theacadtypeID = NXOpen.UF.UFConstants.UF_conic_type Then

                            ' The helper gets the layer, the colour channels, the display
                            ' properties and the group itself, so anything it makes never passes
                            ' through theacadCurveentity.
                            SimplyAndOutPutSplineToZWCAD(ThisCurveTag(i), ThePartDefault_angular_Tolerance, ThePartDefault_curve_Tolerance, thelayer, thered, thegreen, theblue, dispProp, CreateGroup, acadg)

                        End If
                        If theacadtypeID = NXOpen.UF.UFConstants.UF_spline_type Then

                            ' BreakSplineForAcad chooses between the same helper used for conics
                            ' and one ZWCAD spline fitted through sampled points below.
                            If BreakSplineForAcad = True Then
                                SimplyAndOutPutSplineToZWCAD(ThisCurveTag(i), ThePartDefault_angular_Tolerance, ThePartDefault_curve_Tolerance, thelayer, thered, thegreen, theblue, dispProp, CreateGroup, acadg)
                            Else
                                ' Of this call only SPW and StartTangVect are used; the tangent
                                ' sets the start condition of the ZWCAD spline.
                                gate.ufSess.Modl.AskCurveProps(ThisCurveTag(i), 0, SPW, StartTangVect, NormalVect, EndTangVect, thestartangle, Theradius)
                                ' Points are sampled with the curve tolerance, a zero angle
                                ' tolerance and MaxSplineDivLengthOfCurve as the largest step;
                                ' SpArrayCounter gets the point count and thecurvearray holds the
                                ' points as x, y, z triples.
                                gate.ufSess.Modl.AskCurvePoints(ThisCurveTag(i), ThePartDefault_curve_Tolerance, 0, MaxSplineDivLengthOfCurve, SpArrayCounter, thecurvearray)
                                ' The count becomes the last point index: with 5 points the loop
                                ' runs j = 0 to 4 over array entries 0 to 14.
                                SpArrayCounter = SpArrayCounter - 1
                                ' The tangent is turned into a tip point, start plus tangent, and
                                ' mapped like any point; after the loop the mapped first fit point
                                ' is subtracted again, giving the tangent in the same coordinates
                                ' as the fit points.
                                StartTangVect(0) = StartTangVect(0) + SPW(0)
                                StartTangVect(1) = StartTangVect(1) + SPW(1)
                                StartTangVect(2) = StartTangVect(2) + SPW(2)
                                MapACS_to_WCS(StartTangVect)
                                gate.ufSess.Modl.AskCurveProps(ThisCurveTag(i), 1, EPW, EndTangVect, NormalVect, thevect, theendangle, Theradius)
                                ' This is the same tip-point step for the end tangent, which the
                                ' second AskCurveProps call above writes into EndTangVect.
                                EndTangVect(0) = EndTangVect(0) + EPW(0)
                                EndTangVect(1) = EndTangVect(1) + EPW(1)
                                EndTangVect(2) = EndTangVect(2) + EPW(2)
                                MapACS_to_WCS(EndTangVect)
                                ' Each sampled point is mapped, flattened if asked and written
                                ' back in place, so thecurvearray becomes the fit-point list
                                ' passed to AddSpline.
                                For j = 0 To SpArrayCounter
                                    FitPt(0) = thecurvearray(j * 3)
                                    FitPt(1) = thecurvearray(j * 3 + 1)
                                    FitPt(2) = thecurvearray(j * 3 + 2)
                                    MapACS_to_WCS(FitPt)
                                    If CurveObligeToAcadXYPlain Then
                                        FitPt(2) = 0
                                    End If
                                    thecurvearray(j * 3) = FitPt(0)
                                    thecurvearray(j * 3 + 1) = FitPt(1)
                                    thecurvearray(j * 3 + 2) = FitPt(2)
                                    ' The first and last mapped fit points replace SPW and EPW, so
                                    ' the subtraction after the loop uses the same coordinates as
                                    ' the tip points.
                                    If j = 0 Then
                                        SPW(0) = FitPt(0)
                                        SPW(1) = FitPt(1)
                                        SPW(2) = FitPt(2)
                                    End If
                                    If j = SpArrayCounter Then
                                        EPW(0) = FitPt(0)
                                        EPW(1) = FitPt(1)
                                        EPW(2) = FitPt(2)
                                    End If
                                Next j

                                ' Subtracting the mapped end points turns the tip points back into
                                ' direction vectors; for example tip (11,0,0) and start (10,0,0)
                                ' give (1,0,0).
                                StartTangVect(0) = StartTangVect(0) - SPW(0)
                                StartTangVect(1) = StartTangVect(1) - SPW(1)
                                StartTangVect(2) = StartTangVect(2) - SPW(2)
                                EndTangVect(0) = EndTangVect(0) - EPW(0)
                                EndTangVect(1) = EndTangVect(1) - EPW(1)
                                EndTangVect(2) = EndTangVect(2) - EPW(2)
                                ' The tip points were not flattened, so their Z part is zeroed
                                ' here, keeping the end tangents in the XY plane with the fit
                                ' points.
                                If CurveObligeToAcadXYPlain Then
                                    StartTangVect(2) = 0
                                    EndTangVect(2) = 0
                                End If
                                ' The tangents are made unit length before AddSpline, so only
                                ' their direction sets the end conditions.
                                UnitVect(StartTangVect)
                                UnitVect(EndTangVect)
                                AcadSpline = MoSpace_ZW.AddSpline(thecurvearray, StartTangVect, EndTangVect)
                                AcadSpline.Layer = thelayer
                                AcadSpline.color = GetClosedAcadACIColorByRGB(thered, thegreen, theblue)
                                Select Case dispProp.font
                                    Case 2
                                        AcadSpline.Linetype = "DASHED"
                                    Case 4
                                        AcadSpline.Linetype = "CENTER"
                                    Case 3
                                        AcadSpline.Linetype = "PHANTOM"
                                    Case 6
                                        AcadSpline.Linetype = "DASHEDX2"
                                    Case 5
                                        AcadSpline.Linetype = "DOT"
                                    Case 7
                                        AcadSpline.Linetype = "DASHDOT"
                                End Select
                                AcadSpline.LinetypeScale = AcadLineTypeScale
                                If CreateGroup = True Then
                                    theEntityindex = theEntityindex + 1
                                    theacadCurveentity(theEntityindex) = AcadSpline
                                End If
                            End If
                        End If
                    End If

                End If
            Next i
            ' The array is cut down to the filled slots first, so the unused Nothing entries past
            ' theEntityindex are not passed to the group.
            If CreateGroup = True Then
                ReDim Preserve theacadCurveentity(theEntityindex)
                acadg.AppendItems(theacadCurveentity)
            End If
        Catch ex As Exception
            ' Any error not swallowed above, from ZWCAD or from the NX calls outside the inner Try
            ' blocks, lands here. The connection flag is cleared, the remaining curves are not
            ' drawn, and the exception text is shown; entities already added stay in the drawing.
            ZWCADStart_ID = False
            MsgBox("中望CAD已经关闭，请重新开始！" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.OkOnly)
        End Try
    End Sub

End Module
