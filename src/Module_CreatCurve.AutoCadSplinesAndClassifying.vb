' Converts NX curves into AutoCAD drawing entities and sorts curve or object tags into groups,
' using the module-level sessions ufSess and TheSess, the AutoCAD model space MoSpace and the
' coordinate helper MapACS_to_WCS. For export, a spline is first simplified into lines, arcs and
' splines in NX, each piece is rebuilt as an AutoCAD line, circle, arc or spline on the requested
' layer with color and linetype, and each temporary piece is then deleted.
' ClassifyCurveLineByRadius buckets drive curves into radial bands about a centre by finding gaps
' between their radius ranges. ClassifyObjectByColor buckets tags by display color. The remaining
' routines delete NX curves through the update manager, intersect a plane with a curve, and
' measure vector length.
Option Strict Off
Imports System.Math
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports Microsoft.Win32
Imports NXOpen.Annotations
Imports NXOpen.GeometricUtilities
Partial Module Module_CreatCurve
    ''' <summary>
    ''' Exports one NX spline as AutoCAD geometry: it is simplified within ThisDistTolearnce, each
    ''' resulting piece is converted by type, and when CreateGroup is set every created entity is
    ''' appended to ThisAcadGroup at the end. The source spline is only read here; the temporary
    ''' pieces created from it are deleted one by one inside the loop.
    ''' </summary>
    Private Sub SimplyAndOutPutSplineToAutoCAD(ByVal ThisSplineTag As Tag, ByVal ThisAngleTolearnce As Double, ByVal ThisDistTolearnce As Double, ByVal ThisLayerName As String, _
     ByVal ThisRed As Integer, ByVal ThisGreen As Integer, ByVal ThisBlue As Integer, ByVal ThisDispAttrib As UFObj.DispProps, ByVal CreateGroup As Boolean, ByVal ThisAcadGroup As AutoCAD.AcadGroup)


        Dim IniCurveTag(0) As Tag
        IniCurveTag(0) = ThisSplineTag
        Dim TheCurveTag() As Tag
        Dim TheResultIndex As Integer
        Dim Ix As Integer, IsUfType As Integer, IsUfSubType As Integer
        Dim IniPointStartDirection(2) As Double
        Dim IniPointEndDirection(2) As Double
        Dim AnPoint As NXOpen.UF.UFCurve.Line
        Dim AnAcadLine As AutoCAD.AcadLine
        Dim AnAcadArc As AutoCAD.AcadArc
        Dim AnAcadCircle As AutoCAD.AcadCircle
        Dim AnAcadSpline As AutoCAD.AcadSpline
        Dim AddAcadEntity() As AutoCAD.AcadEntity
        Dim AddAcadIndex As Integer

        ' Simplification returns a count of new curves in TheResultIndex and their tags in
        ' TheCurveTag; these are new objects, so each is deleted after conversion below.
        ufSess.Curve.CreateSimplifiedCurve(1, IniCurveTag, ThisDistTolearnce, TheResultIndex, _
          TheCurveTag)
        ' Turns the count into the last valid index, e.g. 3 pieces becomes 2, so the loops can run
        ' from 0 To TheResultIndex.
        TheResultIndex -= 1

        ' CurveThinkToTanAngle is in degrees and is converted to radians here; the loop below uses
        ' TheCurveTag and TheResultIndex as they stand after this call.
        UG_Curve.ConnectTanCurves(TheCurveTag, TheResultIndex, CurveThinkToTanAngle * (pi / 180), ThisAngleTolearnce, ThisDistTolearnce, True, UG_Curve.TheSpline_Type, False, False)

        ' Sized for one entity per piece; AddAcadIndex counts only entities actually created, so
        ' pieces of other types leave unused slots that are trimmed at the end.
        ReDim AddAcadEntity(TheResultIndex)
        AddAcadIndex = -1
        For Ix = 0 To TheResultIndex
            ' Only line, circle and spline types produce AutoCAD output; a piece of any other type
            ' is skipped but still deleted at the bottom of the loop.
            ufSess.Obj.AskTypeAndSubtype(TheCurveTag(Ix), IsUfType, IsUfSubType)
            If IsUfType = UFConstants.UF_line_type Then
                ufSess.Curve.AskLineData(TheCurveTag(Ix), AnPoint)
                IniPointStartDirection(0) = AnPoint.start_point(0)
                IniPointStartDirection(1) = AnPoint.start_point(1)
                IniPointStartDirection(2) = AnPoint.start_point(2)

                IniPointEndDirection(0) = AnPoint.end_point(0)
                IniPointEndDirection(1) = AnPoint.end_point(1)
                IniPointEndDirection(2) = AnPoint.end_point(2)

                ' Both endpoints go through the same MapACS_to_WCS call before any flattening, so
                ' the Z zeroing below acts on mapped coordinates.
                MapACS_to_WCS(IniPointStartDirection)
                MapACS_to_WCS(IniPointEndDirection)

                ' When output is forced onto the AutoCAD XY plane, only Z is dropped; X and Y keep
                ' their mapped values.
                If CurveObligeToAcadXYPlain Then
                    IniPointStartDirection(2) = 0
                    IniPointEndDirection(2) = 0
                End If
                AnAcadLine = MoSpace.AddLine(IniPointStartDirection, IniPointEndDirection)

                AnAcadLine.Layer = ThisLayerName
                AnAcadLine.color = GetClosedAcadACIColorByRGB(ThisRed, ThisGreen, ThisBlue)
                ' NX line font to AutoCAD linetype name; a font not listed leaves the entity's
                ' linetype unchanged. The same table is repeated for circles, arcs and splines.
                Select Case ThisDispAttrib.font
                    Case Is = UFConstants.UF_OBJ_FONT_DASHED
                        AnAcadLine.Linetype = "DASHED"
                    Case Is = UFConstants.UF_OBJ_FONT_CENTERLINE
                        AnAcadLine.Linetype = "CENTER"
                    Case Is = UFConstants.UF_OBJ_FONT_PHANTOM
                        AnAcadLine.Linetype = "PHANTOM"
                    Case Is = 6
                        AnAcadLine.Linetype = "DASHEDX2"
                    Case Is = 5
                        AnAcadLine.Linetype = "DOT"
                    Case Is = 7
                        AnAcadLine.Linetype = "DASHDOT"
                End Select
                AnAcadLine.LinetypeScale = AcadLineTypeScale
                If CreateGroup Then
                    AddAcadIndex += 1
                    AddAcadEntity(AddAcadIndex) = AnAcadLine
                End If
            End If
            If IsUfType = UFConstants.UF_circle_type Then
                Dim arc_tan_vect(2) As Double
                Dim arc_start_point(2) As Double
                Dim arc_end_point(2) As Double
                Dim arc_quarter_point(2) As Double
                Dim arc_vect(2) As Double
                Dim U_StartRadian As Double, U_EndRadian As Double, ArcInnerRadian As Double
                Dim arc_radi As Double
                Dim AnValue As Double
                Dim arc_norm_vect(2) As Double, arc_binorm_vect(2) As Double, mid_center_point(2) As Double
                ' Parameter 0 gives the arc's start point; the last output is the radius of
                ' curvature, which for an arc is its radius.
                ufSess.Modl.AskCurveProps(TheCurveTag(Ix), 0, arc_start_point, arc_tan_vect, arc_norm_vect, arc_binorm_vect, _
                AnValue, arc_radi)
                MapACS_to_WCS(arc_start_point)

                If CurveObligeToAcadXYPlain Then
                    arc_start_point(2) = 0
                End If
                ' Parameter 1 gives the end point and the principal normal there, which points
                ' from the curve toward the centre of curvature.
                ufSess.Modl.AskCurveProps(TheCurveTag(Ix), 1, arc_end_point, arc_tan_vect, arc_norm_vect, arc_binorm_vect, AnValue, arc_radi)
                UnitVect(arc_norm_vect)

                ' Centre = end point + radius × unit normal, e.g. end (10,0,0), radius 10, normal
                ' (-1,0,0) gives (0,0,0). It is computed before the end point is mapped, so both
                ' are mapped by the same transform afterwards.
                mid_center_point(0) = arc_end_point(0) + arc_radi * arc_norm_vect(0)
                mid_center_point(1) = arc_end_point(1) + arc_radi * arc_norm_vect(1)
                mid_center_point(2) = arc_end_point(2) + arc_radi * arc_norm_vect(2)

                MapACS_to_WCS(arc_end_point)
                If CurveObligeToAcadXYPlain Then
                    arc_end_point(2) = 0
                End If

                MapACS_to_WCS(mid_center_point)
                If CurveObligeToAcadXYPlain Then
                    mid_center_point(2) = 0
                End If

                ' The quarter-parameter point is used only to tell which way the arc runs between
                ' its ends.
                ufSess.Modl.AskCurveProps(TheCurveTag(Ix), 0.25, arc_quarter_point, arc_tan_vect, arc_norm_vect, arc_binorm_vect, _
                AnValue, arc_radi)
                MapACS_to_WCS(arc_quarter_point)
                If CurveObligeToAcadXYPlain Then
                    arc_quarter_point(2) = 0
                End If

                ' The sign of the Z component of this result, from the centre→start and
                ' centre→quarter-point vectors, decides below which end the AutoCAD arc starts
                ' from.
                Vect1XtoVect2(arc_start_point(0) - mid_center_point(0), _
                              arc_start_point(1) - mid_center_point(1), _
                              arc_start_point(2) - mid_center_point(2), _
                              arc_quarter_point(0) - mid_center_point(0), _
                              arc_quarter_point(1) - mid_center_point(1), _
                              arc_quarter_point(2) - mid_center_point(2), _
                              arc_vect(0), arc_vect(1), arc_vect(2))

                ' Length over the whole parameter range; dividing by the radius below gives the
                ' swept angle in radians.
                ufSess.Curve.AskArcLength(TheCurveTag(Ix), 0.0, 1.0, 0, _
                ArcInnerRadian)

                ' AutoCAD arcs sweep counterclockwise from start angle to end angle, so the start
                ' angle is taken at the start point for a positive Z and at the end point
                ' otherwise. Adding 2π before Mod maps Atan2's -π..π into 0..2π, e.g. -π/2 becomes
                ' 3π/2.
                If arc_vect(2) > 0 Then
                    U_StartRadian = (2 * pi + Math.Atan2(arc_start_point(1) - _
                    mid_center_point(1), arc_start_point(0) - _
                    mid_center_point(0))) Mod (2 * pi)
                Else
                    U_StartRadian = (2 * pi + Math.Atan2(arc_end_point(1) - _
                    mid_center_point(1), arc_end_point(0) - _
                    mid_center_point(0))) Mod (2 * pi)
                End If

                ' Example: radius 10 and length 15.708 give a sweep of 1.5708 rad, so a start of
                ' 3π/2 ends at 2π.
                U_EndRadian = U_StartRadian + ArcInnerRadian / arc_radi

                ' A sweep within 0.1° of a full turn is written as a circle rather than a closed
                ' arc.
                If U_EndRadian - U_StartRadian > 2 * pi - 0.1 * pi / 180 Then
                    AnAcadCircle = MoSpace.AddCircle(mid_center_point, arc_radi)
                    AnAcadCircle.Layer = ThisLayerName
                    AnAcadCircle.color = GetClosedAcadACIColorByRGB(ThisRed, ThisGreen, ThisBlue)
                    Select Case ThisDispAttrib.font
                        Case Is = UFConstants.UF_OBJ_FONT_DASHED
                            AnAcadCircle.Linetype = "DASHED"
                        Case Is = UFConstants.UF_OBJ_FONT_CENTERLINE
                            AnAcadCircle.Linetype = "CENTER"
                        Case Is = UFConstants.UF_OBJ_FONT_PHANTOM
                            AnAcadCircle.Linetype = "PHANTOM"
                        Case Is = 6
                            AnAcadCircle.Linetype = "DASHEDX2"
                        Case Is = 5
                            AnAcadCircle.Linetype = "DOT"
                        Case Is = 7
                            AnAcadCircle.Linetype = "DASHDOT"
                    End Select
                    AnAcadCircle.LinetypeScale = AcadLineTypeScale
                    If CreateGroup Then
                        AddAcadIndex += 1
                        AddAcadEntity(AddAcadIndex) = AnAcadCircle
                    End If
                Else
                    AnAcadArc = MoSpace.AddArc(mid_center_point, arc_radi, _
                    U_StartRadian, U_EndRadian)
                    AnAcadArc.Layer = ThisLayerName
                    AnAcadArc.color = GetClosedAcadACIColorByRGB(ThisRed, ThisGreen, ThisBlue)
                    Select Case ThisDispAttrib.font
                        Case Is = UFConstants.UF_OBJ_FONT_DASHED
                            AnAcadArc.Linetype = "DASHED"
                        Case Is = UFConstants.UF_OBJ_FONT_CENTERLINE
                            AnAcadArc.Linetype = "CENTER"
                        Case Is = UFConstants.UF_OBJ_FONT_PHANTOM
                            AnAcadArc.Linetype = "PHANTOM"
                        Case Is = 6
                            AnAcadArc.Linetype = "DASHEDX2"
                        Case Is = 5
                            AnAcadArc.Linetype = "DOT"
                        Case Is = 7
                            AnAcadArc.Linetype = "DASHDOT"
                    End Select
                    AnAcadArc.LinetypeScale = AcadLineTypeScale
                    If CreateGroup Then
                        AddAcadIndex += 1
                        AddAcadEntity(AddAcadIndex) = AnAcadArc
                    End If
                End If
            End If
            If IsUfType = UFConstants.UF_spline_type Then
                Dim start_tan_vect(2) As Double, end_tan_vect(2) As Double, start_point(2) As Double, end_point(2) As Double
                Dim spline_norm_vect(2) As Double, spline_binorm_vect(2) As Double
                Dim ctrlpts_num As Integer, ctrlpts_array() As Double
                Dim spline_s As Double
                Dim Spline_i As Integer
                Dim MapArcArrayValueToUG(2) As Double

                ' Only the start point and start tangent are used from this call; the two
                ' curvature outputs both land in spline_s and are ignored.
                ufSess.Modl.AskCurveProps(TheCurveTag(Ix), 0, start_point, start_tan_vect, _
                spline_norm_vect, spline_binorm_vect, spline_s, spline_s)
                ' Samples the spline into a flat array of x,y,z triples within the chord tolerance
                ' and a maximum step of MaxSplineDivLengthOfCurve; ctrlpts_num is the point count.
                ufSess.Modl.AskCurvePoints(TheCurveTag(Ix), ThisDistTolearnce, _
                0, MaxSplineDivLengthOfCurve, ctrlpts_num, ctrlpts_array)
                ' Count becomes last index, so point i sits at offsets 3i, 3i+1 and 3i+2.
                ctrlpts_num -= 1
                ' The tangent is turned into a point (start + tangent) so MapACS_to_WCS, which
                ' maps points, can carry it; the direction is recovered by subtraction once the
                ' start point is mapped too.
                start_tan_vect(0) = start_tan_vect(0) + start_point(0)
                start_tan_vect(1) = start_tan_vect(1) + start_point(1)
                start_tan_vect(2) = start_tan_vect(2) + start_point(2)
                MapACS_to_WCS(start_tan_vect)
                ufSess.Modl.AskCurveProps(TheCurveTag(Ix), 1, end_point, end_tan_vect, _
                spline_norm_vect, spline_binorm_vect, spline_s, spline_s)

                end_tan_vect(0) = end_tan_vect(0) + end_point(0)
                end_tan_vect(1) = end_tan_vect(1) + end_point(1)
                end_tan_vect(2) = end_tan_vect(2) + end_point(2)
                MapACS_to_WCS(end_tan_vect)

                ' Each sample point is mapped and optionally flattened in place, so the array
                ' passed to AddSpline holds output coordinates.
                For Spline_i = 0 To ctrlpts_num
                    MapArcArrayValueToUG(0) = ctrlpts_array(3 * Spline_i)
                    MapArcArrayValueToUG(1) = ctrlpts_array(3 * Spline_i + 1)
                    MapArcArrayValueToUG(2) = ctrlpts_array(3 * Spline_i + 2)
                    MapACS_to_WCS(MapArcArrayValueToUG)
                    If CurveObligeToAcadXYPlain Then
                        MapArcArrayValueToUG(2) = 0
                    End If


                    ctrlpts_array(3 * Spline_i) = MapArcArrayValueToUG(0)
                    ctrlpts_array(3 * Spline_i + 1) = MapArcArrayValueToUG(1)
                    ctrlpts_array(3 * Spline_i + 2) = MapArcArrayValueToUG(2)

                    ' The mapped first and last sample points replace the raw start and end,
                    ' making the tangent subtraction below use the same mapped frame as the tip
                    ' points.
                    If Spline_i = 0 Then
                        start_point(0) = MapArcArrayValueToUG(0)
                        start_point(1) = MapArcArrayValueToUG(1)
                        start_point(2) = MapArcArrayValueToUG(2)

                    End If
                    If Spline_i = ctrlpts_num Then
                        end_point(0) = MapArcArrayValueToUG(0)
                        end_point(1) = MapArcArrayValueToUG(1)
                        end_point(2) = MapArcArrayValueToUG(2)
                    End If

                Next

                ' Tip minus mapped endpoint restores each tangent direction in output coordinates;
                ' any translation in the mapping cancels out here.
                start_tan_vect(0) = start_tan_vect(0) - start_point(0)
                start_tan_vect(1) = start_tan_vect(1) - start_point(1)
                start_tan_vect(2) = start_tan_vect(2) - start_point(2)

                end_tan_vect(0) = end_tan_vect(0) - end_point(0)
                end_tan_vect(1) = end_tan_vect(1) - end_point(1)
                end_tan_vect(2) = end_tan_vect(2) - end_point(2)
                ' Z is cleared before normalising, so a flattened tangent is still a unit vector
                ' in the XY plane.
                If CurveObligeToAcadXYPlain Then
                    start_tan_vect(2) = 0
                    end_tan_vect(2) = 0
                End If
                UnitVect(start_tan_vect)
                UnitVect(end_tan_vect)

                ' The sampled points become fit points of the AutoCAD spline, with the start and
                ' end tangents fixing its end directions.
                AnAcadSpline = MoSpace.AddSpline(ctrlpts_array, start_tan_vect, end_tan_vect)

                AnAcadSpline.Layer = ThisLayerName

                AnAcadSpline.color = GetClosedAcadACIColorByRGB(ThisRed, ThisGreen, ThisBlue)
                Select Case ThisDispAttrib.font
                    Case Is = UFConstants.UF_OBJ_FONT_DASHED
                        AnAcadSpline.Linetype = "DASHED"
                    Case Is = UFConstants.UF_OBJ_FONT_CENTERLINE
                        AnAcadSpline.Linetype = "CENTER"
                    Case Is = UFConstants.UF_OBJ_FONT_PHANTOM
                        AnAcadSpline.Linetype = "PHANTOM"
                    Case Is = 6
                        AnAcadSpline.Linetype = "DASHEDX2"
                    Case Is = 5
                        AnAcadSpline.Linetype = "DOT"
                    Case Is = 7
                        AnAcadSpline.Linetype = "DASHDOT"
                End Select
                AnAcadSpline.LinetypeScale = AcadLineTypeScale
                If CreateGroup Then
                    AddAcadIndex += 1
                    AddAcadEntity(AddAcadIndex) = AnAcadSpline
                End If
            End If
            ' Each temporary piece from the simplification is deleted once its AutoCAD entity
            ' exists, whatever its type.
            ufSess.Obj.DeleteObject(TheCurveTag(Ix))
        Next
        ' Trims the buffer to the entities actually created, so AppendItems gets no empty slots.
        If CreateGroup Then
            ReDim Preserve AddAcadEntity(AddAcadIndex)
            ThisAcadGroup.AppendItems(AddAcadEntity)
        End If
    End Sub
    ''' <summary>
    ''' Deletes the NX objects for tags 0 To ThisIndex through the update manager under a visible
    ''' "Delete" undo mark. Any exception ends the method without a message.
    ''' </summary>
    Public Sub DeleteDefinedUgCurve(ByRef ThisCurve() As NXOpen.Tag, ByVal ThisIndex As Integer)
        Try
            ' Leftover entries from an earlier update are cleared so that DoUpdate processes only
            ' this deletion.
            TheSess.UpdateManager.ClearDeleteList()
            TheSess.UpdateManager.ClearErrorList()
            Dim AnCount As Integer
            Dim AnObject(ThisIndex) As NXOpen.NXObject
            Dim AnToDeleted As NXOpen.Session.UndoMarkId
            ' Every tag must resolve to an NXObject; one that does not raises and is caught, so
            ' nothing is deleted.
            For AnCount = 0 To ThisIndex
                AnObject(AnCount) = NXOpen.Utilities.NXObjectManager.[Get](ThisCurve(AnCount))
            Next AnCount
            ' The undo mark is set before the objects are queued, and DoUpdate against that mark
            ' performs the deletion.
            AnToDeleted = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "Delete")
            TheSess.UpdateManager.AddObjectsToDeleteList(AnObject)
            Dim isNotifyOnDelete As Boolean
            isNotifyOnDelete = TheSess.Preferences.Modeling.NotifyOnDelete
            Dim status2 As Integer
            status2 = TheSess.UpdateManager.DoUpdate(AnToDeleted)
            ThisIndex = -1
        Catch Ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Splits drive curves into bands of planar distance from ThisCenPt_Wcs. Each curve's radius
    ''' range is estimated from five sample points; a scan from the smallest to the largest radius
    ''' in StepValue steps finds radii that no curve covers, and each run of such radii marks a band
    ''' boundary. ThisIndex returns the last band index.
    ''' </summary>
    Public Sub ClassifyCurveLineByRadius(ByVal InputCurve() As Module_NX_CAM.DriveCurve_Structure, _
       ByVal InputCurveIndex As Integer, ByVal ThisCenPt_Wcs() As Double, _
       ByVal StepValue As Double, ByRef OutPutCurve() As CurveLineStruct, ByRef ThisIndex As Integer)
        Dim AnDriveCurve() As Module_NX_CAM.DriveCurve_Structure
        Dim CountI As Integer, CountJ As Integer
        ReDim AnDriveCurve(InputCurveIndex)
        Dim CurvePt(2) As Double
        ThisIndex = 0
        ' Pre-sizes one band per input and gives every band arrays large enough to hold all
        ' curves, so a band can take any number of them.
        ReDim OutPutCurve(InputCurveIndex)
        Dim AnValue As Double, MaxRad As Double, MinRad As Double
        For CountI = 0 To InputCurveIndex

            ReDim OutPutCurve(CountI).CurveTag(InputCurveIndex)
            ReDim OutPutCurve(CountI).DisplayProps(InputCurveIndex)
            ReDim OutPutCurve(CountI).IniColor(InputCurveIndex)
            ReDim OutPutCurve(CountI).Name(InputCurveIndex)
            ReDim OutPutCurve(CountI).SelectedColor(InputCurveIndex)
            ReDim OutPutCurve(CountI).SelectedName(InputCurveIndex)

            ' A working copy carries the per-curve radius range and the CurveHasBeenGet flag,
            ' which ensures each curve is placed in at most one band.
            AnDriveCurve(CountI).CurveHasBeenGet = False
            AnDriveCurve(CountI).CurveTag = InputCurve(CountI).CurveTag
            AnDriveCurve(CountI).DisplayProps = InputCurve(CountI).DisplayProps
            AnDriveCurve(CountI).Name = InputCurve(CountI).Name
            AnDriveCurve(CountI).SelectedColor = InputCurve(CountI).SelectedColor
            AnDriveCurve(CountI).SelectedName = InputCurve(CountI).SelectedName

            ' Samples at parameters 0, 0.25, 0.5, 0.75 and 1 widen both the curve's own
            ' MinRad/MaxRad and the overall MinRad/MaxRad.
            AskCurvePt(InputCurve(CountI).CurveTag, 0, CurvePt)
            MapACS_to_WCS(CurvePt)
            AnValue = Dist_2D_OfTwoPt(CurvePt, ThisCenPt_Wcs)
            ' Rounding to 5 decimals keeps tiny numeric differences from splitting touching radius
            ' ranges.
            AnValue = System.Math.Round(AnValue, 5)
            AnDriveCurve(CountI).MinRad = AnValue
            AnDriveCurve(CountI).MaxRad = AnValue

            ' The first curve seeds the overall range; later curves only widen it.
            If CountI = 0 Then
                MaxRad = AnValue
                MinRad = AnValue
            Else
                If MinRad > AnValue Then
                    MinRad = AnValue
                End If
                If MaxRad < AnValue Then
                    MaxRad = AnValue
                End If
            End If

            AskCurvePt(InputCurve(CountI).CurveTag, 0.25, CurvePt)
            MapACS_to_WCS(CurvePt)
            AnValue = Dist_2D_OfTwoPt(CurvePt, ThisCenPt_Wcs)
            AnValue = System.Math.Round(AnValue, 5)
            If AnDriveCurve(CountI).MinRad > AnValue Then
                AnDriveCurve(CountI).MinRad = AnValue
            End If
            If AnDriveCurve(CountI).MaxRad < AnValue Then
                AnDriveCurve(CountI).MaxRad = AnValue
            End If

            If MinRad > AnValue Then
                MinRad = AnValue
            End If
            If MaxRad < AnValue Then
                MaxRad = AnValue
            End If

            AskCurvePt(InputCurve(CountI).CurveTag, 0.5, CurvePt)
            MapACS_to_WCS(CurvePt)
            AnValue = Dist_2D_OfTwoPt(CurvePt, ThisCenPt_Wcs)
            AnValue = System.Math.Round(AnValue, 5)
            If AnDriveCurve(CountI).MinRad > AnValue Then
                AnDriveCurve(CountI).MinRad = AnValue
            End If
            If AnDriveCurve(CountI).MaxRad < AnValue Then
                AnDriveCurve(CountI).MaxRad = AnValue
            End If

            If MinRad > AnValue Then
                MinRad = AnValue
            End If
            If MaxRad < AnValue Then
                MaxRad = AnValue
            End If

            AskCurvePt(InputCurve(CountI).CurveTag, 0.75, CurvePt)
            MapACS_to_WCS(CurvePt)
            AnValue = Dist_2D_OfTwoPt(CurvePt, ThisCenPt_Wcs)
            AnValue = System.Math.Round(AnValue, 5)
            If AnDriveCurve(CountI).MinRad > AnValue Then
                AnDriveCurve(CountI).MinRad = AnValue
            End If
            If AnDriveCurve(CountI).MaxRad < AnValue Then
                AnDriveCurve(CountI).MaxRad = AnValue
            End If

            If MinRad > AnValue Then
                MinRad = AnValue
            End If
            If MaxRad < AnValue Then
                MaxRad = AnValue
            End If

            AskCurvePt(InputCurve(CountI).CurveTag, 1, CurvePt)
            MapACS_to_WCS(CurvePt)
            AnValue = Dist_2D_OfTwoPt(CurvePt, ThisCenPt_Wcs)
            AnValue = System.Math.Round(AnValue, 5)
            If AnDriveCurve(CountI).MinRad > AnValue Then
                AnDriveCurve(CountI).MinRad = AnValue
            End If
            If AnDriveCurve(CountI).MaxRad < AnValue Then
                AnDriveCurve(CountI).MaxRad = AnValue
            End If

            If MinRad > AnValue Then
                MinRad = AnValue
            End If
            If MaxRad < AnValue Then
                MaxRad = AnValue
            End If
        Next
        Try
            Dim VerticalData() As Double
            ' Upper bound on the number of boundaries, e.g. MinRad 10, MaxRad 25, step 1 gives
            ' Round(17)/1 = 17 slots.
            ReDim VerticalData(CInt(Math.Round(MaxRad - MinRad + 1 + StepValue, 0) / StepValue))
            Dim IsGap As Boolean = False
            Dim WasGap As Boolean = False
            Dim MinIndex As Integer = -1
            WasGap = False
            Dim MinValue As Double
            ' A radius value is a gap when no curve's [MinRad, MaxRad] contains it; WasGap carries
            ' the previous value's state along the scan.
            For AnValue = MinRad To MaxRad Step StepValue
                IsGap = True
                For CountI = 0 To InputCurveIndex
                    If AnValue >= AnDriveCurve(CountI).MinRad And AnValue <= AnDriveCurve(CountI).MaxRad Then
                        IsGap = False
                        Exit For
                    End If
                Next
                ' Only the first value of each gap run is stored. Example: ranges [10,12] and
                ' [20,25] with step 1 leave 13..19 uncovered, so 13 is the single boundary.
                If IsGap And Not (WasGap) Then
                    MinIndex += 1
                    VerticalData(MinIndex) = AnValue
                End If
                WasGap = IsGap
            Next

            ' With no gap every curve belongs to one band holding all inputs in their input order.
            If MinIndex = -1 Then
                ThisIndex = 0
                ReDim OutPutCurve(0)
                ReDim OutPutCurve(0).CurveTag(InputCurveIndex)
                ReDim OutPutCurve(0).DisplayProps(InputCurveIndex)
                ReDim OutPutCurve(0).Name(InputCurveIndex)
                ReDim OutPutCurve(0).SelectedColor(InputCurveIndex)
                ReDim OutPutCurve(0).SelectedName(InputCurveIndex)
                OutPutCurve(0).Index = InputCurveIndex
                For CountJ = 0 To InputCurveIndex
                    OutPutCurve(0).CurveTag(CountJ) = AnDriveCurve(CountJ).CurveTag
                    OutPutCurve(0).DisplayProps(CountJ) = AnDriveCurve(CountJ).DisplayProps
                    OutPutCurve(0).Name(CountJ) = AnDriveCurve(CountJ).Name
                    OutPutCurve(0).SelectedColor(CountJ) = AnDriveCurve(CountJ).SelectedColor
                    OutPutCurve(0).SelectedName(CountJ) = AnDriveCurve(CountJ).SelectedName
                Next
                Exit Sub
            End If
            ' Boundaries become band ends: band i runs from the previous boundary (MinRad for the
            ' first) to VerticalData(i), plus one last band from the final boundary to MaxRad.
            ReDim Preserve VerticalData(MinIndex)
            ReDim Preserve OutPutCurve(MinIndex + 1)
            MinValue = MinRad
            For CountI = 0 To MinIndex
                OutPutCurve(CountI).Index = -1
                For CountJ = 0 To InputCurveIndex
                    If Not (AnDriveCurve(CountJ).CurveHasBeenGet) Then
                        ' A curve joins a band only if its whole range lies inside the band; in
                        ' the example above, [10,12] goes to band 0 (10..13) and [20,25] to band 1
                        ' (13..25).
                        If AnDriveCurve(CountJ).MinRad >= MinValue AndAlso AnDriveCurve(CountJ).MaxRad <= VerticalData(CountI) Then
                            OutPutCurve(CountI).Index += 1
                            OutPutCurve(CountI).CurveTag(OutPutCurve(CountI).Index) = AnDriveCurve(CountJ).CurveTag
                            AnDriveCurve(CountJ).CurveHasBeenGet = True
                            OutPutCurve(CountI).DisplayProps(OutPutCurve(CountI).Index) = AnDriveCurve(CountJ).DisplayProps
                            OutPutCurve(CountI).Name(OutPutCurve(CountI).Index) = AnDriveCurve(CountJ).Name
                            OutPutCurve(CountI).SelectedColor(OutPutCurve(CountI).Index) = AnDriveCurve(CountJ).SelectedColor
                            OutPutCurve(CountI).SelectedName(OutPutCurve(CountI).Index) = AnDriveCurve(CountJ).SelectedName
                        End If
                    End If
                Next
                ' Index is the last used slot, -1 for an empty band; only CurveTag is trimmed to
                ' it, so the other per-band arrays keep their full length.
                ReDim Preserve OutPutCurve(CountI).CurveTag(OutPutCurve(CountI).Index)
                MinValue = VerticalData(CountI)
            Next

            ' The final band picks up any remaining curves whose ranges lie between the last
            ' boundary and MaxRad.
            MinValue = VerticalData(MinIndex)
            OutPutCurve(MinIndex + 1).Index = -1
            For CountJ = 0 To InputCurveIndex
                If Not (AnDriveCurve(CountJ).CurveHasBeenGet) Then
                    If AnDriveCurve(CountJ).MinRad >= MinValue AndAlso AnDriveCurve(CountJ).MaxRad <= MaxRad Then
                        OutPutCurve(MinIndex + 1).Index += 1
                        OutPutCurve(MinIndex + 1).CurveTag(OutPutCurve(MinIndex + 1).Index) = AnDriveCurve(CountJ).CurveTag
                        AnDriveCurve(CountJ).CurveHasBeenGet = True
                        OutPutCurve(MinIndex + 1).DisplayProps(OutPutCurve(MinIndex + 1).Index) = AnDriveCurve(CountJ).DisplayProps
                        OutPutCurve(MinIndex + 1).Name(OutPutCurve(MinIndex + 1).Index) = AnDriveCurve(CountJ).Name
                        OutPutCurve(MinIndex + 1).SelectedColor(OutPutCurve(MinIndex + 1).Index) = AnDriveCurve(CountJ).SelectedColor
                        OutPutCurve(MinIndex + 1).SelectedName(OutPutCurve(MinIndex + 1).Index) = AnDriveCurve(CountJ).SelectedName
                    End If
                End If
            Next
            ReDim Preserve OutPutCurve(MinIndex + 1).CurveTag(OutPutCurve(MinIndex + 1).Index)
            ' The band count is one more than the number of stored boundaries, so the last index
            ' equals MinIndex + 1.
            ThisIndex = MinIndex + 1

        Catch Ex As Exception
            ' Any exception during banding is reported in a message box; OutPutCurve and ThisIndex
            ' keep whatever they held at that point.
            MsgBox(Ex.ToString(), (MsgBoxStyle.Question + (MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)), "错误提示")
        End Try

    End Sub

    ''' <summary>
    ''' Builds an NX point where the plane meets the curve, using two temporary help points at the
    ''' given coordinates to pick the intersection, and copies its coordinates into InstPt, which
    ''' must have at least three elements. Returns True on success; on failure it shows a message
    ''' and returns False.
    ''' </summary>
    Public Function GetIntersectionPointFromPlanAndCurve(ByVal ThisPlanTag As Tag, ByVal ThisCurveTag As Tag, ByVal ThisHelpPointValue1() As Double, ByVal ThisHelpPointValue2() As Double, ByRef InstPt() As Double) As Boolean
        Dim AnPoint As NXOpen.Point
        Dim AnPoint1 As NXOpen.Point = Nothing
        Dim AnPoint2 As NXOpen.Point = Nothing
        Dim FirstHelpTag As Tag = Tag.Null, SecondHelpTag As Tag = Tag.Null

        Try
            GetIntersectionPointFromPlanAndCurve = False
            Dim AnBasePlane As NXOpen.IBasePlane = DirectCast(NXObjectManager.Get(ThisPlanTag), NXOpen.IBasePlane)
            Dim AnBaseCurve As NXOpen.IBaseCurve = DirectCast(NXObjectManager.Get(ThisCurveTag), NXOpen.IBaseCurve)
            ' The help points are created as real NX point objects because the CreatePoint
            ' overload below takes Point objects, not coordinates.
            ufSess.Curve.CreatePoint(ThisHelpPointValue1, FirstHelpTag)
            ufSess.Curve.CreatePoint(ThisHelpPointValue2, SecondHelpTag)
            AnPoint1 = DirectCast(NXObjectManager.Get(FirstHelpTag), NXOpen.Point)
            AnPoint2 = DirectCast(NXObjectManager.Get(SecondHelpTag), NXOpen.Point)
            ' The point is associative to the plane and curve, and is updated within modeling.
            AnPoint = TheWorkPart.Points.CreatePoint(AnBasePlane, AnBaseCurve, AnPoint1, AnPoint2, SmartObject.UpdateOption.WithinModeling)
            InstPt(0) = AnPoint.Coordinates.X
            InstPt(1) = AnPoint.Coordinates.Y
            InstPt(2) = AnPoint.Coordinates.Z
            GetIntersectionPointFromPlanAndCurve = True
        Catch Ex As Exception
            GetIntersectionPointFromPlanAndCurve = False
            MsgBox("无法从母线中提取数据！" & vbCrLf & vbCrLf & Ex.ToString())
        Finally
            ' The help points are always removed; if they were never created, the resulting error
            ' is swallowed so the result set above stands.
            Try
                ufSess.Obj.DeleteObject(AnPoint1.Tag)
                ufSess.Obj.DeleteObject(AnPoint2.Tag)
            Catch Ex As Exception
            End Try
        End Try

    End Function

    ''' <summary>
    ''' Euclidean length of a 3-component vector, e.g. (3,4,0) gives 5.
    ''' </summary>
    Public Function GetVectModLength(ByVal InputVect() As Double) As Double
        Dim AnValue As Double
        AnValue = Math.Sqrt(InputVect(0) * InputVect(0) + InputVect(1) * InputVect(1) + _
              InputVect(2) * InputVect(2))
        GetVectModLength = AnValue
    End Function

    ''' <summary>
    ''' ObjectTag holds tags sharing one Color; Index is the last used slot, -1 when empty.
    ''' </summary>
    Public Structure NXObjectClassifyByColorStruct
        Dim ObjectTag() As NXOpen.Tag
        Dim Color As Integer
        Dim Index As Integer
    End Structure
    ''' <summary>
    ''' Buckets tags by display color number and returns the non-empty buckets in ascending color
    ''' order, each with its tag array trimmed to size. OutputObjIndex is the last bucket index, -1
    ''' when no bucket was filled.
    ''' </summary>
    Public Sub ClassifyObjectByColor(ByVal InputObjectTag() As NXOpen.Tag, ByVal InputObjIndex As Integer, _
     ByRef OutObjectStruct() As NXObjectClassifyByColorStruct, ByRef OutputObjIndex As Integer)
        ReDim OutObjectStruct(216)
        Dim AnObjectStruct(216) As NXObjectClassifyByColorStruct
        Dim AnObjDisplayProps As UFObj.DispProps
        Dim AnColor As Integer
        Dim CountI As Integer, CountJ As Integer
        ' Buckets 1 to 216 start empty at Index -1; the bucket array is indexed directly by the
        ' color number.
        For CountI = 1 To 216
            AnObjectStruct(CountI).Index = -1
        Next

        For CountI = 0 To InputObjIndex
            ufSess.Obj.AskDisplayProperties(InputObjectTag(CountI), AnObjDisplayProps)
            AnColor = AnObjDisplayProps.color
            ' A bucket's tag array is allocated on its first object and sized for all inputs, so
            ' appending never overflows it.
            If AnObjectStruct(AnColor).Index < 0 Then
                ReDim AnObjectStruct(AnColor).ObjectTag(InputObjIndex)
            End If
            AnObjectStruct(AnColor).Color = AnColor
            AnObjectStruct(AnColor).Index += 1
            AnObjectStruct(AnColor).ObjectTag(AnObjectStruct(AnColor).Index) = InputObjectTag(CountI)
        Next

        OutputObjIndex = -1
        ' Compacts the filled buckets in color order; e.g. colors 3, 3, 186 give two entries,
        ' color 3 with Index 1 and color 186 with Index 0.
        For CountI = 1 To 216
            If AnObjectStruct(CountI).Index >= 0 Then
                OutputObjIndex += 1
                OutObjectStruct(OutputObjIndex).Index = AnObjectStruct(CountI).Index
                ReDim OutObjectStruct(OutputObjIndex).ObjectTag(OutObjectStruct(OutputObjIndex).Index)
                For CountJ = 0 To OutObjectStruct(OutputObjIndex).Index
                    OutObjectStruct(OutputObjIndex).ObjectTag(CountJ) = AnObjectStruct(CountI).ObjectTag(CountJ)
                    OutObjectStruct(OutputObjIndex).Color = AnObjectStruct(CountI).Color
                Next
            End If
        Next
        ' Drops the unused tail of the 217 pre-allocated entries, leaving exactly OutputObjIndex +
        ' 1 groups.
        ReDim Preserve OutObjectStruct(OutputObjIndex)

    End Sub

End Module
