' Exports NX curves to a CAD drawing. DrawCurveToAutoCAD walks an array of NX curve tags and picks
' an AutoCAD layer for each from a user string attribute. It then rebuilds each curve in AutoCAD
' model space as a line, arc, circle or fitted spline, with a matching colour and linetype.
' SimplyAndOutPutSplineToZWCAD does the same rebuild for ZWCAD, but first replaces one NX curve
' with a simplified chain of pieces, joins tangent pieces, exports each piece and then deletes the
' temporary NX pieces. Both depend on shared module state: the model-space objects, the
' XY-flattening and spline-breaking switches, the linetype scale and the tolerances, and they pass
' every NX point through MapACS_to_WCS before handing it to CAD. When grouping is requested, the
' entities created are collected in an array that is trimmed and appended to one group at the end.
Option Compare Text
Option Strict Off
Imports System
Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.Assemblies
Imports NXOpen.UF
Imports NXOpen.CAM
Imports System.Math
Imports NXOpen.Features
Imports NXOpen.Utilities
Imports System.DirectoryServices
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Data.OleDb

Partial Module Module_CreatCurve

    '2023-9-12
    '把文字转换成二维曲线再输出到其它软件
    Public Sub DrawCurveToAutoCAD(ByVal ThisCurveTag() As Tag, ByVal ThisIndex As Integer, ByVal CreateGroup As Boolean)
        ' Reads ThisCurveTag(0) through ThisCurveTag(ThisIndex), so ThisIndex is the last index
        ' rather than a count, and the array must hold at least ThisIndex+1 tags. Lines and
        ' circles are drawn here directly, and so are splines unless BreakSplineForAcad is set.
        ' Conics, and splines when that switch is on, go to SimplyAndOutPutSplineToAutoCAD, which
        ' receives the same group. Any exception after the start-up check is reported as AutoCAD
        ' having closed.
        Dim TempindexI, TempindexJ As Integer
        Dim ThisStartPoint(2), ThisEndPoint(2), ThisArcCenPt(2), ThisTempPoint(2) As Double
        Dim Temp1XRadian, Temp2XRadian As Double
        Dim ThisArcRadius As Double
        Dim ThisLineLength As Double
        Dim TheAcadLine As AutoCAD.AcadLine
        Dim TheAcadArc As AutoCAD.AcadArc
        Dim TheAcadCircle As AutoCAD.AcadCircle
        Dim TheAcadSpline As AutoCAD.AcadSpline
        Dim ThisAcadGroup As AutoCAD.AcadGroup

        ' Default layer for a curve; it is reset to this value for each curve before the attribute
        ' is read, so a curve without the attribute never inherits the previous curve's layer.
        Dim ThisCurveMainName As String = "文字"

        Dim ThisNXCurveMainName As String = ""
        Dim ThisCurve As Curve
        Dim ThisCurvePoint() As Double = Nothing

        Dim ThisStartTangVect(2), ThisEndTangVect(2) As Double
        Dim ThisArcDirVect(2) As Double
        Dim ArcLenth As Double
        Dim ThisNormalVect(2), ThisFaceOutVect(2) As Double
        Dim UFCurveLine As UF.UFCurve.Line
        ' One line-data structure is reused for every line curve; each AskLineData call overwrites
        ' all of its fields.
        UFCurveLine = New UF.UFCurve.Line
        Dim CurveNumbPoints As Integer
        Dim DistToShortCurve As Double
        Dim ThisDistTolearnce As Double
        Dim ThisAngleTolearnce As Double
        Dim TheCurveType, TheCurvetypeSubtype As Integer
        Dim ArcTemp1, ArcTemp2 As Double
        Dim ThisCurveTypeStr As String = ""

        Dim ThisGroupTag(0) As Tag
        Dim ThisWidth As Double, ThisRed As Integer, ThisGreen As Integer, ThisBlue As Integer, ThisRgb As NXColor.Rgb, Cla1 As Integer, Cla2 As Integer, Cla3 As Integer
        Dim ufobjTemp As UF.UFObj.DispProps = New UF.UFObj.DispProps()
        Try
            ' Only a Nothing array is rejected here; any other array is indexed up to ThisIndex
            ' without a length check.
            If ThisCurveTag Is Nothing Then
                MsgBox("没有选中任何字体！")
                Exit Sub
            End If
            '开启AUTOCAD
            Call AcadStart()
            ' AcadStart sets AcadStart_ID; when it is False there is no drawing to write into, so
            ' the method stops before touching AcadDoc.
            If AcadStart_ID = False Then
                MessageBox.Show("AutoCAD没有正常启动！")
                Exit Sub
            End If
            ' Progress is published through these shared fields: the total is the last index, and
            ' the current index is updated at the top of each loop pass.
            ProgressWrapTotalIndex = 0
            ProgressWrapTotalNum = ThisIndex
            ' The name "*" asks AutoCAD for an anonymous group. The group is created even when
            ' CreateGroup is False, but entities are only appended to it when CreateGroup is True.
            ThisAcadGroup = AcadDoc.Groups.Add("*")
            '得到各种公差
            If UseCustomTolearnce = True Then
                ThisDistTolearnce = TheLineTolearnce
                ThisAngleTolearnce = TheAngleTolearnce
            Else
                gate.ufSess.Modl.AskDistanceTolerance(NX_Tolerance)
                ThisDistTolearnce = NX_Tolerance
                gate.ufSess.Modl.AskAngleTolerance(ThisAngleTolearnce)
            End If
            ' Each linetype is loaded from acadiso.lin only when the drawing lacks it, so repeated
            ' exports load it once. These six names are exactly the ones the Font mappings below
            ' assign, so no assignment refers to a linetype that was never loaded.
            If FindAutoCADExistLineType("CENTER") = False Then
                AcadApp.ActiveDocument.Linetypes.Load("CENTER", "acadiso.lin")
            End If
            If FindAutoCADExistLineType("PHANTOM") = False Then
                AcadApp.ActiveDocument.Linetypes.Load("PHANTOM", "acadiso.lin")
            End If
            If FindAutoCADExistLineType("DASHED") = False Then
                AcadApp.ActiveDocument.Linetypes.Load("DASHED", "acadiso.lin")
            End If
            If FindAutoCADExistLineType("DASHEDX2") = False Then
                AcadApp.ActiveDocument.Linetypes.Load("DASHEDX2", "acadiso.lin")
            End If

            If FindAutoCADExistLineType("DASHDOT") = False Then
                AcadApp.ActiveDocument.Linetypes.Load("DASHDOT", "acadiso.lin")
            End If
            If FindAutoCADExistLineType("DOT") = False Then
                AcadApp.ActiveDocument.Linetypes.Load("DOT", "acadiso.lin")
            End If
            ' All twelve layers are created up front because an entity's Layer property can only
            ' be set to an existing layer. The names match every target of the attribute-prefix
            ' mapping inside the loop.
            If FindAutoCADExistLayer("文字") = False Then
                AcadDoc.Layers.Add("文字")
            End If
            If FindAutoCADExistLayer("轮廓偏置") = False Then
                AcadDoc.Layers.Add("轮廓偏置")
            End If
            If FindAutoCADExistLayer("图案填充") = False Then
                AcadDoc.Layers.Add("图案填充")
            End If
            If FindAutoCADExistLayer("排气孔") = False Then
                AcadDoc.Layers.Add("排气孔")
            End If
            If FindAutoCADExistLayer("辅助线1") = False Then
                AcadDoc.Layers.Add("辅助线1")
            End If
            If FindAutoCADExistLayer("辅助线2") = False Then
                AcadDoc.Layers.Add("辅助线2")
            End If
            If FindAutoCADExistLayer("辅助线3") = False Then
                AcadDoc.Layers.Add("辅助线3")
            End If
            If FindAutoCADExistLayer("辅助线4") = False Then
                AcadDoc.Layers.Add("辅助线4")
            End If
            If FindAutoCADExistLayer("辅助线5") = False Then
                AcadDoc.Layers.Add("辅助线5")
            End If
            If FindAutoCADExistLayer("辅助线6") = False Then
                AcadDoc.Layers.Add("辅助线6")
            End If
            If FindAutoCADExistLayer("辅助线7") = False Then
                AcadDoc.Layers.Add("辅助线7")
            End If
            If FindAutoCADExistLayer("辅助线8") = False Then
                AcadDoc.Layers.Add("辅助线8")
            End If
            '各类图层载入完毕
            Dim ThisAcadEntities(ThisIndex) As AutoCAD.AcadEntity
            ' The array above has ThisIndex+1 slots. Only entities drawn directly in this method
            ' are stored, at most one per input tag, so TheAcadEntityIndex can never pass
            ' ThisIndex. The value -1 means nothing has been stored yet.
            Dim TheAcadEntityIndex As Integer = -1
            Dim Temp As Integer
            For TempindexI = 0 To ThisIndex
                ProgressWrapTotalIndex = TempindexI
                ' With Option Strict Off the Tag is tested as a number, so a null tag (0) is False
                ' and is skipped without creating anything.
                If ThisCurveTag(TempindexI) Then
                    '对于曲线对象，先获取名称
                    Try
                        ' Cleared first so that, when AskName throws for an object without a name,
                        ' the previous curve's name does not carry over into the "ProjTextCurve"
                        ' test below.
                        ThisNXCurveMainName = ""
                        gate.ufSess.Obj.AskName(ThisCurveTag(TempindexI), ThisNXCurveMainName)
                    Catch ex As Exception
                        '不是NX本身曲线，不作处理，继续下一个
                    End Try
                    '先得到各种信息
                    Try
                        ' The layer follows the attribute's prefix. For example, an attribute
                        ' value "OFST_P3" becomes "ofst_p3" and selects 轮廓偏置. The prefixes are
                        ' distinct, so at most one branch fires. If the object has no such
                        ' attribute, or if any step here throws (for instance, the object is not a
                        ' Curve), the layer stays 文字.
                        ThisCurveMainName = "文字"
                        ThisCurve = CType(NXObjectManager.Get(ThisCurveTag(TempindexI)), Curve)
                        If ThisCurve.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1) Then
                            ' Lowercased because StartsWith is a case-sensitive .NET call, and
                            ' Option Compare Text does not affect it. Without this, uppercase
                            ' attribute values would match none of the prefixes.
                            ThisCurveTypeStr = ThisCurve.GetUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1).StringValue.ToLower
                            If ThisCurveTypeStr.StartsWith("text_p") Then
                                ThisCurveMainName = "文字"
                            End If
                            If ThisCurveTypeStr.StartsWith("ofst_p") Then
                                ThisCurveMainName = "轮廓偏置"
                            End If
                            If ThisCurveTypeStr.StartsWith("fill_p") Or ThisCurveTypeStr.StartsWith("themanufillcurve") Then
                                ThisCurveMainName = "图案填充"
                            End If
                            If ThisCurveTypeStr.StartsWith("hole_p") Then
                                ThisCurveMainName = "排气孔"
                            End If
                            If ThisCurveTypeStr.StartsWith("scnd_p") Then
                                ThisCurveMainName = "辅助线1"
                            End If
                            If ThisCurveTypeStr.StartsWith("thrd_p") Then
                                ThisCurveMainName = "辅助线2"
                            End If
                            If ThisCurveTypeStr.StartsWith("fouth_p") Then
                                ThisCurveMainName = "辅助线3"
                            End If
                            If ThisCurveTypeStr.StartsWith("five_p") Then
                                ThisCurveMainName = "辅助线4"
                            End If
                            If ThisCurveTypeStr.StartsWith("six_p") Then
                                ThisCurveMainName = "辅助线5"
                            End If
                            If ThisCurveTypeStr.StartsWith("seven_p") Then
                                ThisCurveMainName = "辅助线6"
                            End If
                            If ThisCurveTypeStr.StartsWith("eight_p") Then
                                ThisCurveMainName = "辅助线7"
                            End If
                            If ThisCurveTypeStr.StartsWith("nine_p") Then
                                ThisCurveMainName = "辅助线8"
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    ' The display properties supply both the colour index and the Font code.
                    ' ufobjTemp is overwritten for each curve and is also handed to the spline
                    ' helper, so the helper sees the current curve's Font.
                    gate.ufSess.Obj.AskDisplayProperties(ThisCurveTag(TempindexI), ufobjTemp)
                    ' The colour index is resolved through the work part's colour table, and each
                    ' component is scaled to 0–255. With Option Strict Off, assigning the Double
                    ' to an Integer rounds it, so a component of 0.5 gives 127.5, which becomes
                    ' 128.
                    ThisRgb = TheWorkPart.Colors.Find(ufobjTemp.color).GetRgb
                    ThisRed = 255 * ThisRgb.R
                    ThisGreen = 255 * ThisRgb.G
                    ThisBlue = 255 * ThisRgb.B
                    '如果是投影的点文字，就不再处理了
                    If ThisNXCurveMainName <> "ProjTextCurve" Then
                        ' The type decides the branch. Only line, circle, conic and spline types
                        ' produce output; any other type is passed over silently.
                        gate.ufSess.Obj.AskTypeAndSubtype(ThisCurveTag(TempindexI), TheCurveType, TheCurvetypeSubtype)
                        If TheCurveType = UFConstants.UF_line_type Then
                            '直线
                            gate.ufSess.Curve.AskLineData(ThisCurveTag(TempindexI), UFCurveLine)
                            ' The raw coordinates are copied into the local arrays because
                            ' MapACS_to_WCS works on those arrays in place.
                            ThisStartPoint(0) = UFCurveLine.start_point(0)
                            ThisStartPoint(1) = UFCurveLine.start_point(1)
                            ThisStartPoint(2) = UFCurveLine.start_point(2)
                            ThisEndPoint(0) = UFCurveLine.end_point(0)
                            ThisEndPoint(1) = UFCurveLine.end_point(1)
                            ThisEndPoint(2) = UFCurveLine.end_point(2)
                            Call MapACS_to_WCS(ThisStartPoint)
                            Call MapACS_to_WCS(ThisEndPoint)
                            If CurveObligeToAcadXYPlain = True Then ThisStartPoint(2) = 0
                            If CurveObligeToAcadXYPlain = True Then ThisEndPoint(2) = 0
                            '必须强制放在XY平面，否则直线可能显示出错误的投影线，因为角度是矢量
                            TheAcadLine = MoSpace.AddLine(ThisStartPoint, ThisEndPoint)
                            TheAcadLine.Layer = ThisCurveMainName
                            ' The colour index is derived from the RGB triple computed above; the
                            ' layer is set first, then the colour, linetype and scale.
                            TheAcadLine.color = GetClosedAcadACIColorByRGB(ThisRed, ThisGreen, ThisBlue)
                            ' Font codes 2 through 7 select one of the linetypes loaded earlier.
                            ' Any other code leaves the entity with the drawing's default
                            ' linetype.
                            Select Case ufobjTemp.Font
                                Case 2
                                    TheAcadLine.Linetype = "DASHED"
                                Case 4
                                    TheAcadLine.Linetype = "CENTER"
                                Case 3
                                    TheAcadLine.Linetype = "PHANTOM"
                                Case 6
                                    TheAcadLine.Linetype = "DASHEDX2"
                                Case 5
                                    TheAcadLine.Linetype = "DOT"
                                Case 7
                                    TheAcadLine.Linetype = "DASHDOT"
                            End Select
                            ' Every exported entity gets the same shared linetype scale, whatever
                            ' its Font code.
                            TheAcadLine.LinetypeScale = AcadLineTypeScale
                            ' Only entities created in this method go into the array; the spline
                            ' helper adds its own entities to the group.
                            If CreateGroup = True Then
                                TheAcadEntityIndex += 1
                                ThisAcadEntities(TheAcadEntityIndex) = TheAcadLine
                            End If
                        End If
                        ' The circle geometry is read with AskCurveProps at parameters 0, 1 and
                        ' 0.25. The outputs are, in order: point, tangent, principal normal,
                        ' binormal, torsion (landing in ArcLenth until it is overwritten below)
                        ' and radius of curvature (landing in ThisArcRadius). The start point is
                        ' mapped and flattened straight away.
                        If TheCurveType = UFConstants.UF_circle_type Then
                            '圆弧
                            gate.ufSess.Modl.AskCurveProps(ThisCurveTag(TempindexI), 0, ThisStartPoint, ThisStartTangVect, ThisNormalVect, ThisFaceOutVect, ArcLenth, ThisArcRadius)
                            Call MapACS_to_WCS(ThisStartPoint)
                            If CurveObligeToAcadXYPlain = True Then ThisStartPoint(2) = 0
                            gate.ufSess.Modl.AskCurveProps(ThisCurveTag(TempindexI), 1, ThisEndPoint, ThisStartTangVect, ThisNormalVect, ThisFaceOutVect, ArcLenth, ThisArcRadius)
                            ' The principal normal points toward the centre of curvature, so the
                            ' centre is the end point plus radius times the unit normal. For
                            ' example, end (10,0,0), normal (-1,0,0) and radius 10 give centre
                            ' (0,0,0). This is computed before the end point is mapped, so that
                            ' both are in the same frame and are then mapped together.
                            Call UnitVect(ThisNormalVect)
                            ThisArcCenPt(0) = ThisEndPoint(0) + ThisArcRadius * ThisNormalVect(0)
                            ThisArcCenPt(1) = ThisEndPoint(1) + ThisArcRadius * ThisNormalVect(1)
                            ThisArcCenPt(2) = ThisEndPoint(2) + ThisArcRadius * ThisNormalVect(2)
                            Call MapACS_to_WCS(ThisEndPoint)
                            If CurveObligeToAcadXYPlain = True Then ThisEndPoint(2) = 0
                            Call MapACS_to_WCS(ThisArcCenPt)
                            If CurveObligeToAcadXYPlain = True Then ThisArcCenPt(2) = 0
                            ' A point a quarter of the way along the arc, measured from its start,
                            ' is used with the start point to find which way the arc turns.
                            gate.ufSess.Modl.AskCurveProps(ThisCurveTag(TempindexI), 0.25, ThisTempPoint, ThisStartTangVect, ThisNormalVect, ThisFaceOutVect, ArcLenth, ThisArcRadius)
                            Call MapACS_to_WCS(ThisTempPoint)
                            If CurveObligeToAcadXYPlain = True Then ThisTempPoint(2) = 0
                            ' The z component of the vector returned here, built from
                            ' start-minus-centre and quarter-minus-centre, decides the turning
                            ' direction below. A positive z is taken as counterclockwise in the XY
                            ' plane.
                            Call Vect1XtoVect2(ThisStartPoint(0) - ThisArcCenPt(0), ThisStartPoint(1) - ThisArcCenPt(1), ThisStartPoint(2) - ThisArcCenPt(2), ThisTempPoint(0) - ThisArcCenPt(0), ThisTempPoint(1) - ThisArcCenPt(1), ThisTempPoint(2) -
                            ThisArcCenPt(2), ThisArcDirVect(0), ThisArcDirVect(1), ThisArcDirVect(2))
                            ' ArcLenth now holds the real arc length between parameters 0 and 1,
                            ' replacing the torsion value written into it above.
                            gate.ufSess.Curve.AskArcLength(ThisCurveTag(TempindexI), 0, 1, UF.UFConstants.UF_NULLSIGN, ArcLenth)
                            ' AutoCAD arcs always run counterclockwise from the start angle to the
                            ' end angle. A clockwise NX arc is therefore started from its end
                            ' point, which traces the same arc counterclockwise. Adding 2π and
                            ' taking Mod 2π moves the Atan2 result into the range 0 to 2π; for
                            ' example, -π/2 becomes 3π/2.
                            If ThisArcDirVect(2) > 0 Then
                                '认为是逆时针
                                Temp1XRadian = (Atan2(ThisStartPoint(1) - ThisArcCenPt(1), ThisStartPoint(0) - ThisArcCenPt(0)) + 2 * PI) Mod (2 * PI)
                            Else
                                '是顺时针
                                Temp1XRadian = (Atan2(ThisEndPoint(1) - ThisArcCenPt(1), ThisEndPoint(0) - ThisArcCenPt(0)) + 2 * PI) Mod (2 * PI)
                            End If
                            ' The end angle is the start angle plus the swept angle, arc length
                            ' divided by radius. For example, radius 10 and length 15.708 give a
                            ' sweep of about 1.5708 rad; an arc starting at relative point (10,0)
                            ' then runs from 0 to π/2.
                            Temp2XRadian = Temp1XRadian + ArcLenth / ThisArcRadius
                            ' A sweep within π/1800 rad (0.1 degree) of PI_2 is drawn as a full
                            ' AutoCAD circle; anything smaller is drawn as an arc from
                            ' Temp1XRadian to Temp2XRadian. A closed NX circle of radius 5, with
                            ' length 31.416, takes the circle branch.
                            If Temp2XRadian - Temp1XRadian > PI_2 - PI / 1800 Then
                                '认为是整圆
                                TheAcadCircle = MoSpace.AddCircle(ThisArcCenPt, ThisArcRadius)
                                TheAcadCircle.Layer = ThisCurveMainName
                                TheAcadCircle.color = GetClosedAcadACIColorByRGB(ThisRed, ThisGreen, ThisBlue)
                                Select Case ufobjTemp.Font
                                    Case 2
                                        TheAcadCircle.Linetype = "DASHED"
                                    Case 4
                                        TheAcadCircle.Linetype = "CENTER"
                                    Case 3
                                        TheAcadCircle.Linetype = "PHANTOM"
                                    Case 6
                                        TheAcadCircle.Linetype = "DASHEDX2"
                                    Case 5
                                        TheAcadCircle.Linetype = "DOT"
                                    Case 7
                                        TheAcadCircle.Linetype = "DASHDOT"
                                End Select
                                TheAcadCircle.LinetypeScale = AcadLineTypeScale
                                If CreateGroup = True Then
                                    TheAcadEntityIndex += 1
                                    ThisAcadEntities(TheAcadEntityIndex) = TheAcadCircle
                                End If
                            Else
                                '认为是圆弧
                                TheAcadArc = MoSpace.AddArc(ThisArcCenPt, ThisArcRadius, Temp1XRadian, Temp2XRadian)
                                TheAcadArc.Layer = ThisCurveMainName
                                TheAcadArc.color = GetClosedAcadACIColorByRGB(ThisRed, ThisGreen, ThisBlue)
                                Select Case ufobjTemp.Font
                                    Case 2
                                        TheAcadArc.Linetype = "DASHED"
                                    Case 4
                                        TheAcadArc.Linetype = "CENTER"
                                    Case 3
                                        TheAcadArc.Linetype = "PHANTOM"
                                    Case 6
                                        TheAcadArc.Linetype = "DASHEDX2"
                                    Case 5
                                        TheAcadArc.Linetype = "DOT"
                                    Case 7
                                        TheAcadArc.Linetype = "DASHDOT"
                                End Select
                                TheAcadArc.LinetypeScale = AcadLineTypeScale
                                If CreateGroup = True Then
                                    TheAcadEntityIndex += 1
                                    ThisAcadEntities(TheAcadEntityIndex) = TheAcadArc
                                End If
                            End If

                        End If

                        ' Conics are never drawn directly; they always go through the simplifying
                        ' helper together with the layer, colour, Font data and group.
                        If TheCurveType = UFConstants.UF_conic_type Then
                            '样条,准备利用UGFORM化简
                            Call SimplyAndOutPutSplineToAutoCAD(ThisCurveTag(TempindexI), ThisAngleTolearnce, ThisDistTolearnce, ThisCurveMainName, ThisRed, ThisGreen, ThisBlue, ufobjTemp, CreateGroup, ThisAcadGroup)
                        End If
                        ' BreakSplineForAcad chooses between simplifying the spline into pieces
                        ' and fitting one AutoCAD spline through points sampled from the NX curve.
                        If TheCurveType = UFConstants.UF_spline_type Then
                            '可能是AutoCAD不认识的BCURVE曲线形式，直接离散
                            If BreakSplineForAcad = True Then
                                Call SimplyAndOutPutSplineToAutoCAD(ThisCurveTag(TempindexI), ThisAngleTolearnce, ThisDistTolearnce, ThisCurveMainName, ThisRed, ThisGreen, ThisBlue, ufobjTemp, CreateGroup, ThisAcadGroup)
                            Else
                                gate.ufSess.Modl.AskCurveProps(ThisCurveTag(TempindexI), 0, ThisStartPoint, ThisStartTangVect, ThisNormalVect, ThisFaceOutVect, ArcLenth, ThisArcRadius)
                                ' AskCurvePoints samples the curve within the distance tolerance,
                                ' limited by MaxSplineDivLengthOfCurve. It returns a flat array in
                                ' which point j occupies elements 3j, 3j+1 and 3j+2. For example,
                                ' three points fill nine elements, and after the decrement below
                                ' the last point index is 2.
                                gate.ufSess.Modl.AskCurvePoints(ThisCurveTag(TempindexI), ThisDistTolearnce, 0, MaxSplineDivLengthOfCurve, CurveNumbPoints, ThisCurvePoint)
                                '样条，离散，尽量使得能够生成一条编辑过得样条,实际上表示离散点数而不是传递的数组的维数，比维数小1，所以之类-1
                                CurveNumbPoints = CurveNumbPoints - 1
                                ' MapACS_to_WCS works on points, so the start tangent is turned
                                ' into a point first (the start point plus the tangent). Mapping
                                ' the bare direction would also apply the frame's translation to
                                ' it.
                                ThisStartTangVect(0) = ThisStartTangVect(0) + ThisStartPoint(0)
                                ThisStartTangVect(1) = ThisStartTangVect(1) + ThisStartPoint(1)
                                ThisStartTangVect(2) = ThisStartTangVect(2) + ThisStartPoint(2)
                                Call MapACS_to_WCS(ThisStartTangVect)
                                gate.ufSess.Modl.AskCurveProps(ThisCurveTag(TempindexI), 1, ThisEndPoint, ThisEndTangVect, ThisNormalVect, ThisFaceOutVect, ArcLenth, ThisArcRadius)
                                ThisEndTangVect(0) = ThisEndTangVect(0) + ThisEndPoint(0)
                                ThisEndTangVect(1) = ThisEndTangVect(1) + ThisEndPoint(1)
                                ThisEndTangVect(2) = ThisEndTangVect(2) + ThisEndPoint(2)
                                Call MapACS_to_WCS(ThisEndTangVect)
                                ' Each sampled point is mapped and, if required, flattened in
                                ' place in ThisCurvePoint, which is the array AutoCAD receives.
                                ' The first and last mapped points replace the start and end
                                ' points, so that the tangent tip points can be turned back into
                                ' directions.
                                For TempindexJ = 0 To CurveNumbPoints
                                    ThisTempPoint(0) = ThisCurvePoint(3 * TempindexJ)
                                    ThisTempPoint(1) = ThisCurvePoint(3 * TempindexJ + 1)
                                    ThisTempPoint(2) = ThisCurvePoint(3 * TempindexJ + 2)
                                    Call MapACS_to_WCS(ThisTempPoint)
                                    If CurveObligeToAcadXYPlain = True Then ThisTempPoint(2) = 0
                                    ThisCurvePoint(3 * TempindexJ) = ThisTempPoint(0)
                                    ThisCurvePoint(3 * TempindexJ + 1) = ThisTempPoint(1)
                                    ThisCurvePoint(3 * TempindexJ + 2) = ThisTempPoint(2)
                                    If TempindexJ = 0 Then
                                        ThisStartPoint(0) = ThisTempPoint(0)
                                        ThisStartPoint(1) = ThisTempPoint(1)
                                        ThisStartPoint(2) = ThisTempPoint(2)
                                    End If
                                    If TempindexJ = CurveNumbPoints Then
                                        ThisEndPoint(0) = ThisTempPoint(0)
                                        ThisEndPoint(1) = ThisTempPoint(1)
                                        ThisEndPoint(2) = ThisTempPoint(2)
                                    End If
                                Next
                                ' Subtracting the mapped endpoint from the mapped tip recovers the
                                ' tangent direction in the new frame. For example, with start
                                ' (0,0,0) and tangent (1,0,0), the tip is (1,0,0); if the mapping
                                ' shifts both by (5,5,0), the result (6,5,0) minus (5,5,0) gives
                                ' (1,0,0) again.
                                ThisStartTangVect(0) = ThisStartTangVect(0) - ThisStartPoint(0)
                                ThisStartTangVect(1) = ThisStartTangVect(1) - ThisStartPoint(1)
                                ThisStartTangVect(2) = ThisStartTangVect(2) - ThisStartPoint(2)
                                ThisEndTangVect(0) = ThisEndTangVect(0) - ThisEndPoint(0)
                                ThisEndTangVect(1) = ThisEndTangVect(1) - ThisEndPoint(1)
                                ThisEndTangVect(2) = ThisEndTangVect(2) - ThisEndPoint(2)
                                ' The z component is zeroed before normalising, so each end
                                ' tangent is a unit vector lying in the XY plane. Doing this in
                                ' the reverse order would leave a vector shorter than 1.
                                If CurveObligeToAcadXYPlain = True Then
                                    ThisStartTangVect(2) = 0
                                    ThisEndTangVect(2) = 0
                                End If
                                Call UnitVect(ThisStartTangVect)
                                Call UnitVect(ThisEndTangVect)
                                ' AddSpline fits one spline through the mapped points, using the
                                ' two unit end tangents.
                                TheAcadSpline = MoSpace.AddSpline(ThisCurvePoint, ThisStartTangVect, ThisEndTangVect)
                                TheAcadSpline.Layer = ThisCurveMainName
                                TheAcadSpline.color = GetClosedAcadACIColorByRGB(ThisRed, ThisGreen, ThisBlue)
                                Select Case ufobjTemp.Font
                                    Case 2
                                        TheAcadSpline.Linetype = "DASHED"
                                    Case 4
                                        TheAcadSpline.Linetype = "CENTER"
                                    Case 3
                                        TheAcadSpline.Linetype = "PHANTOM"
                                    Case 6
                                        TheAcadSpline.Linetype = "DASHEDX2"
                                    Case 5
                                        TheAcadSpline.Linetype = "DOT"
                                    Case 7
                                        TheAcadSpline.Linetype = "DASHDOT"
                                End Select
                                TheAcadSpline.LinetypeScale = AcadLineTypeScale
                                If CreateGroup = True Then
                                    TheAcadEntityIndex += 1
                                    ThisAcadEntities(TheAcadEntityIndex) = TheAcadSpline
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            ' ReDim Preserve cuts the array down to the entries actually filled, so that no empty
            ' trailing slots are appended to the group. With nothing stored, the upper bound of -1
            ' gives an empty array.
            If CreateGroup = True Then
                ReDim Preserve ThisAcadEntities(TheAcadEntityIndex)
                ThisAcadGroup.AppendItems(ThisAcadEntities)
            End If
        Catch ex As Exception
            ' Any failure in the export clears AcadStart_ID, so code that checks this flag treats
            ' the AutoCAD session as gone. The full exception text is shown to the user.
            AcadStart_ID = False
            MsgBox("AutoCAD已经关闭，请重新开始！" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.OkOnly)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds one NX curve in ZWCAD. The curve is first split into simplified NX pieces within
    ''' ThisDistTolearnce, and tangent pieces are joined. Each remaining line, arc/circle or spline
    ''' piece is then drawn in MoSpace_ZW on ThisLayerName, with the caller's colour and Font code,
    ''' and each piece is deleted from NX after export. The original curve is left untouched. When
    ''' CreateGroup is True, the entities drawn here are appended to ThisAcadGroup.
    ''' </summary>
    Private Sub SimplyAndOutPutSplineToZWCAD(ByVal ThisSplineTag As NXOpen.Tag, ByVal ThisAngleTolearnce As Double, ByVal ThisDistTolearnce As Double, ByVal ThisLayerName As String, ByVal ThisRed As Integer, ByVal ThisGreen As Integer, ByVal ThisBlue As Integer, ByVal ThisDispAttrib As UF.UFObj.DispProps, ByVal CreateGroup As Boolean, ByVal ThisAcadGroup As ZWCAD.ZcadGroup)
        '基本思想,先化简曲线，再对每一个基本曲线输出，如果是直线或者圆弧自然是出对应的曲线，而样条则自己控制。
        '系统自己输出的样条有BUG，容易出现错误图形。
        Dim TheCurveTag(0 To 0) As Tag
        Dim NumbTagReturn As Integer
        Dim TheReturnTag() As Tag = Nothing
        Dim TempindexI As Integer
        Dim TheCurveType, TheCurvetypeSubtype As Integer
        Dim ThisStartPoint(2), ThisEndPoint(2), ThisArcCenPt(2), ThisTempPoint(2) As Double
        Dim Temp1XRadian, Temp2XRadian As Double
        Dim ThisArcRadius As Double
        Dim ThisLineLength As Double
        Dim TheAcadLine As ZWCAD.ZcadLine
        Dim TheAcadArc As ZWCAD.ZcadArc
        Dim TheAcadCircle As ZWCAD.ZcadCircle
        Dim TheAcadSpline As ZWCAD.ZcadSpline
        Dim ThisStartTangVect(2), ThisEndTangVect(2) As Double
        Dim ThisArcDirVect(2) As Double
        Dim ArcLenth As Double
        Dim UFCurveLine As UF.UFCurve.Line
        UFCurveLine = New UF.UFCurve.Line
        Dim CurveNumbPoints As Integer
        Dim ThisCurvePoint() As Double = Nothing
        Dim ThisNormalVect(2), ThisFaceOutVect(2) As Double

        TheCurveTag(0) = ThisSplineTag
        ' CreateSimplifiedCurve takes a one-element tag array and returns new NX curves in
        ' TheReturnTag, with their count in NumbTagReturn. The count is then turned into the last
        ' index.
        gate.ufSess.Curve.CreateSimplifiedCurve(1, TheCurveTag, ThisDistTolearnce, NumbTagReturn, TheReturnTag)
        ' The piece array and its last index are handed to ConnectTanCurves, with the tangency
        ' angle CurveThinkToTanAngle scaled by PiDivBy180. The loop below reads TheReturnTag(0)
        ' through TheReturnTag(NumbTagReturn) as they stand after that call.
        NumbTagReturn = NumbTagReturn - 1
        '连接所有相切曲线
        Call ConnectTanCurves(TheReturnTag, NumbTagReturn, CurveThinkToTanAngle * PiDivBy180, ThisAngleTolearnce, ThisDistTolearnce, True, TheSpline_Type, False, False)
        ' The array is sized from the last index after joining. At most one entity is stored per
        ' piece, so TheAcadEntityIndex stays within bounds.
        Dim ThisAcadEntities(NumbTagReturn) As ZWCAD.ZcadEntity
        Dim TheAcadEntityIndex As Integer = -1
        For TempindexI = 0 To NumbTagReturn
            ' Each piece is handled by its NX type. A piece of any type other than line, circle or
            ' spline produces no entity, but it is still deleted at the end of the pass.
            gate.ufSess.Obj.AskTypeAndSubtype(TheReturnTag(TempindexI), TheCurveType, TheCurvetypeSubtype)
            If TheCurveType = UFConstants.UF_line_type Then
                '直线
                gate.ufSess.Curve.AskLineData(TheReturnTag(TempindexI), UFCurveLine)
                ' The line's endpoints are copied out, mapped and optionally flattened exactly as
                ' in DrawCurveToAutoCAD, then drawn into MoSpace_ZW.
                ThisStartPoint(0) = UFCurveLine.start_point(0)
                ThisStartPoint(1) = UFCurveLine.start_point(1)
                ThisStartPoint(2) = UFCurveLine.start_point(2)
                ThisEndPoint(0) = UFCurveLine.end_point(0)
                ThisEndPoint(1) = UFCurveLine.end_point(1)
                ThisEndPoint(2) = UFCurveLine.end_point(2)
                Call MapACS_to_WCS(ThisStartPoint)
                Call MapACS_to_WCS(ThisEndPoint)
                If CurveObligeToAcadXYPlain = True Then ThisStartPoint(2) = 0
                If CurveObligeToAcadXYPlain = True Then ThisEndPoint(2) = 0
                '必须强制放在XY平面，否则直线可能显示出错误的投影线，因为角度是矢量
                TheAcadLine = MoSpace_ZW.AddLine(ThisStartPoint, ThisEndPoint)
                TheAcadLine.Layer = ThisLayerName
                TheAcadLine.color = GetClosedAcadACIColorByRGB(ThisRed, ThisGreen, ThisBlue)
                ' The Font code comes from the caller's display properties, so every piece of one
                ' source curve shares the same linetype.
                Select Case ThisDispAttrib.Font
                    Case 2
                        TheAcadLine.Linetype = "DASHED"
                    Case 4
                        TheAcadLine.Linetype = "CENTER"
                    Case 3
                        TheAcadLine.Linetype = "PHANTOM"
                    Case 6
                        TheAcadLine.Linetype = "DASHEDX2"
                    Case 5
                        TheAcadLine.Linetype = "DOT"
                    Case 7
                        TheAcadLine.Linetype = "DASHDOT"
                End Select
                TheAcadLine.LinetypeScale = AcadLineTypeScale
                If CreateGroup = True Then
                    TheAcadEntityIndex += 1
                    ThisAcadEntities(TheAcadEntityIndex) = TheAcadLine
                End If
            End If

            ' The arc is rebuilt the same way as in DrawCurveToAutoCAD. Its start point comes from
            ' parameter 0, its centre is the end point at parameter 1 offset by radius times the
            ' unit principal normal, and a point at parameter 0.25 fixes the turning direction.
            If TheCurveType = UFConstants.UF_circle_type Then
                '圆弧
                gate.ufSess.Modl.AskCurveProps(TheReturnTag(TempindexI), 0, ThisStartPoint, ThisStartTangVect, ThisNormalVect, ThisFaceOutVect, ArcLenth, ThisArcRadius)
                Call MapACS_to_WCS(ThisStartPoint)
                If CurveObligeToAcadXYPlain = True Then ThisStartPoint(2) = 0
                gate.ufSess.Modl.AskCurveProps(TheReturnTag(TempindexI), 1, ThisEndPoint, ThisStartTangVect, ThisNormalVect, ThisFaceOutVect, ArcLenth, ThisArcRadius)
                Call UnitVect(ThisNormalVect)
                ThisArcCenPt(0) = ThisEndPoint(0) + ThisArcRadius * ThisNormalVect(0)
                ThisArcCenPt(1) = ThisEndPoint(1) + ThisArcRadius * ThisNormalVect(1)
                ThisArcCenPt(2) = ThisEndPoint(2) + ThisArcRadius * ThisNormalVect(2)
                Call MapACS_to_WCS(ThisEndPoint)
                If CurveObligeToAcadXYPlain = True Then ThisEndPoint(2) = 0
                Call MapACS_to_WCS(ThisArcCenPt)
                If CurveObligeToAcadXYPlain = True Then ThisArcCenPt(2) = 0
                gate.ufSess.Modl.AskCurveProps(TheReturnTag(TempindexI), 0.25, ThisTempPoint, ThisStartTangVect, ThisNormalVect, ThisFaceOutVect, ArcLenth, ThisArcRadius)
                Call MapACS_to_WCS(ThisTempPoint)
                If CurveObligeToAcadXYPlain = True Then ThisTempPoint(2) = 0
                Call Vect1XtoVect2(ThisStartPoint(0) - ThisArcCenPt(0), ThisStartPoint(1) - ThisArcCenPt(1), ThisStartPoint(2) - ThisArcCenPt(2), ThisTempPoint(0) - ThisArcCenPt(0), ThisTempPoint(1) - ThisArcCenPt(1), ThisTempPoint(2) -
                ThisArcCenPt(2), ThisArcDirVect(0), ThisArcDirVect(1), ThisArcDirVect(2))
                gate.ufSess.Curve.AskArcLength(TheReturnTag(TempindexI), 0, 1, UF.UFConstants.UF_NULLSIGN, ArcLenth)
                ' As in DrawCurveToAutoCAD, a clockwise piece is started from its end point, so
                ' the counterclockwise ZWCAD arc covers the same span.
                If ThisArcDirVect(2) > 0 Then
                    '认为是逆时针
                    Temp1XRadian = (Atan2(ThisStartPoint(1) - ThisArcCenPt(1), ThisStartPoint(0) - ThisArcCenPt(0)) + 2 * PI) Mod (2 * PI)
                Else
                    '是顺时针
                    Temp1XRadian = (Atan2(ThisEndPoint(1) - ThisArcCenPt(1), ThisEndPoint(0) - ThisArcCenPt(0)) + 2 * PI) Mod (2 * PI)
                End If
                Temp2XRadian = Temp1XRadian + ArcLenth / ThisArcRadius
                ' The full-circle test (within π/1800 rad of PI_2) decides between AddCircle and
                ' AddArc for each piece.
                If Temp2XRadian - Temp1XRadian > PI_2 - PI / 1800 Then
                    '认为是整圆
                    TheAcadCircle = MoSpace_ZW.AddCircle(ThisArcCenPt, ThisArcRadius)
                    TheAcadCircle.Layer = ThisLayerName
                    TheAcadCircle.color = GetClosedAcadACIColorByRGB(ThisRed, ThisGreen, ThisBlue)
                    Select Case ThisDispAttrib.Font
                        Case 2
                            TheAcadCircle.Linetype = "DASHED"
                        Case 4
                            TheAcadCircle.Linetype = "CENTER"
                        Case 3
                            TheAcadCircle.Linetype = "PHANTOM"
                        Case 6
                            TheAcadCircle.Linetype = "DASHEDX2"
                        Case 5
                            TheAcadCircle.Linetype = "DOT"
                        Case 7
                            TheAcadCircle.Linetype = "DASHDOT"
                    End Select
                    TheAcadCircle.LinetypeScale = AcadLineTypeScale
                    If CreateGroup = True Then
                        TheAcadEntityIndex += 1
                        ThisAcadEntities(TheAcadEntityIndex) = TheAcadCircle
                    End If
                Else
                    '认为是圆弧
                    TheAcadArc = MoSpace_ZW.AddArc(ThisArcCenPt, ThisArcRadius, Temp1XRadian, Temp2XRadian)
                    TheAcadArc.Layer = ThisLayerName
                    TheAcadArc.color = GetClosedAcadACIColorByRGB(ThisRed, ThisGreen, ThisBlue)
                    Select Case ThisDispAttrib.Font
                        Case 2
                            TheAcadArc.Linetype = "DASHED"
                        Case 4
                            TheAcadArc.Linetype = "CENTER"
                        Case 3
                            TheAcadArc.Linetype = "PHANTOM"
                        Case 6
                            TheAcadArc.Linetype = "DASHEDX2"
                        Case 5
                            TheAcadArc.Linetype = "DOT"
                        Case 7
                            TheAcadArc.Linetype = "DASHDOT"
                    End Select
                    TheAcadArc.LinetypeScale = AcadLineTypeScale
                    If CreateGroup = True Then
                        TheAcadEntityIndex += 1
                        ThisAcadEntities(TheAcadEntityIndex) = TheAcadArc
                    End If
                End If
            End If

            If TheCurveType = UFConstants.UF_spline_type Then
                '样条，离散，尽量使得能够生成一条编辑过得样条
                gate.ufSess.Modl.AskCurveProps(TheReturnTag(TempindexI), 0, ThisStartPoint, ThisStartTangVect, ThisNormalVect, ThisFaceOutVect, ArcLenth, ThisArcRadius)
                gate.ufSess.Modl.AskCurvePoints(TheReturnTag(TempindexI), ThisDistTolearnce, 0, MaxSplineDivLengthOfCurve, CurveNumbPoints, ThisCurvePoint)
                CurveNumbPoints = CurveNumbPoints - 1
                ThisStartTangVect(0) = ThisStartTangVect(0) + ThisStartPoint(0)
                ThisStartTangVect(1) = ThisStartTangVect(1) + ThisStartPoint(1)
                ThisStartTangVect(2) = ThisStartTangVect(2) + ThisStartPoint(2)
                Call MapACS_to_WCS(ThisStartTangVect)
                gate.ufSess.Modl.AskCurveProps(TheReturnTag(TempindexI), 1, ThisEndPoint, ThisEndTangVect, ThisNormalVect, ThisFaceOutVect, ArcLenth, ThisArcRadius)
                ThisEndTangVect(0) = ThisEndTangVect(0) + ThisEndPoint(0)
                ThisEndTangVect(1) = ThisEndTangVect(1) + ThisEndPoint(1)
                ThisEndTangVect(2) = ThisEndTangVect(2) + ThisEndPoint(2)
                Call MapACS_to_WCS(ThisEndTangVect)
                ' The loop runs up to the decremented count, so TempindexJ covers every sampled
                ' point and the last pass sets ThisEndPoint.
                For TempindexJ As Integer = 0 To CurveNumbPoints
                    ThisTempPoint(0) = ThisCurvePoint(3 * TempindexJ)
                    ThisTempPoint(1) = ThisCurvePoint(3 * TempindexJ + 1)
                    ThisTempPoint(2) = ThisCurvePoint(3 * TempindexJ + 2)
                    Call MapACS_to_WCS(ThisTempPoint)
                    If CurveObligeToAcadXYPlain = True Then ThisTempPoint(2) = 0
                    ThisCurvePoint(3 * TempindexJ) = ThisTempPoint(0)
                    ThisCurvePoint(3 * TempindexJ + 1) = ThisTempPoint(1)
                    ThisCurvePoint(3 * TempindexJ + 2) = ThisTempPoint(2)
                    If TempindexJ = 0 Then
                        ThisStartPoint(0) = ThisTempPoint(0)
                        ThisStartPoint(1) = ThisTempPoint(1)
                        ThisStartPoint(2) = ThisTempPoint(2)
                    End If
                    If TempindexJ = CurveNumbPoints Then
                        ThisEndPoint(0) = ThisTempPoint(0)
                        ThisEndPoint(1) = ThisTempPoint(1)
                        ThisEndPoint(2) = ThisTempPoint(2)
                    End If
                Next
                ThisStartTangVect(0) = ThisStartTangVect(0) - ThisStartPoint(0)
                ThisStartTangVect(1) = ThisStartTangVect(1) - ThisStartPoint(1)
                ThisStartTangVect(2) = ThisStartTangVect(2) - ThisStartPoint(2)
                ThisEndTangVect(0) = ThisEndTangVect(0) - ThisEndPoint(0)
                ThisEndTangVect(1) = ThisEndTangVect(1) - ThisEndPoint(1)
                ThisEndTangVect(2) = ThisEndTangVect(2) - ThisEndPoint(2)
                If CurveObligeToAcadXYPlain = True Then
                    ThisStartTangVect(2) = 0
                    ThisEndTangVect(2) = 0
                End If
                ' The tangents are normalised only after any z flattening, so each is a unit
                ' vector in the plane actually used.
                Call UnitVect(ThisStartTangVect)
                Call UnitVect(ThisEndTangVect)
                TheAcadSpline = MoSpace_ZW.AddSpline(ThisCurvePoint, ThisStartTangVect, ThisEndTangVect)
                TheAcadSpline.Layer = ThisLayerName
                TheAcadSpline.color = GetClosedAcadACIColorByRGB(ThisRed, ThisGreen, ThisBlue)
                Select Case ThisDispAttrib.Font
                    Case 2
                        TheAcadSpline.Linetype = "DASHED"
                    Case 4
                        TheAcadSpline.Linetype = "CENTER"
                    Case 3
                        TheAcadSpline.Linetype = "PHANTOM"
                    Case 6
                        TheAcadSpline.Linetype = "DASHEDX2"
                    Case 5
                        TheAcadSpline.Linetype = "DOT"
                    Case 7
                        TheAcadSpline.Linetype = "DASHDOT"
                End Select
                TheAcadSpline.LinetypeScale = AcadLineTypeScale
                If CreateGroup = True Then
                    TheAcadEntityIndex += 1
                    ThisAcadEntities(TheAcadEntityIndex) = TheAcadSpline
                End If
            End If
            ' Each simplified piece is an NX curve created in this method, so it is deleted after
            ' export, whatever its type, to keep these pieces out of the part.
            gate.ufSess.Obj.DeleteObject(TheReturnTag(TempindexI))
        Next
        ' The array is trimmed to the entries used and appended to the caller's group in one call.
        ' It holds only the pieces drawn here.
        If CreateGroup = True Then
            ReDim Preserve ThisAcadEntities(TheAcadEntityIndex)
            ThisAcadGroup.AppendItems(ThisAcadEntities)
        End If
    End Sub
End Module
