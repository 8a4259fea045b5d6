' Generates fill (hatch) curves over a character area in NX and projects curves onto faces.
' CreatCharFillCurve builds parallel lines, concentric arcs or radial lines around a rotation
' centre, or stepped copies of user-picked curves, and returns their tags in CurveTag with
' CurveNum as the last used index. CreateProjectCurveByModel projects curves onto faces through a
' ProjectCurveBuilder feature. The first CreateProjectCurveText overload does this through UF
' CreateProjCurves; both store results in the module-level TheProjCurveTextTag /
' TheProjCurveTextIndex and set each output's colour, name and layer. The second overload returns
' its results to the caller instead. Each projection method reads the layer of ThisCurveTag(0), so
' the input array must not be empty.
Imports NXOpen.UF
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.Features


Partial Module UG_Curve
    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<实体建模方法生成填充曲线<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
    Public Sub CreatCharFillCurve(ByVal CharFillLineType As Integer, ByVal CharHeight As Double, ByVal CharWidth As Double, _
                                                    ByVal CharCenter() As Double, ByVal CharFillLineAngle As Double, ByVal CharFillLineDist As Double, _
                                                    ByVal CharFillLineStartDelat As Double, ByVal CharFillLineStartAngleDelat As Double, _
                                                    ByVal ThisWidthAdd As Double, ByRef CurveTag() As Tag, ByRef CurveNum As Integer, _
                                                    ByVal RotCenPt() As Double, ByVal DrawToArc As Boolean, _
                                                    ByVal ThisFillDistType As Integer, ByVal UserCurve() As NXOpen.NXObject, _
                                                    ByVal UserCurveIndex As Integer, ByVal CharFill_UnitAngle As Double, ByVal UserFillCurveNoTrans As Boolean)

        Dim ThisCurveNum As Integer
        Dim i As Integer
        Dim j As Integer
        Dim ThisPt1(2) As Double
        Dim ThisPt2(2) As Double
        Dim ThisVecx(2) As Double
        Dim ThisVecy(2) As Double
        Dim ThisCurvePt1(2) As Double
        Dim ThisCurvePt2(2) As Double
        Dim ThisMaxX As Double
        Dim ThisStartLine As Tag
        Dim ThisRdius As Double
        Dim ThisAngle As Double

        Dim ThisAngle2 As Double
        Dim ThisAngle1 As Double
        Dim ThisDir(2) As Double
        Dim ThisArcRdius As Double
        Dim ThisDeltaAngle As Double
        Dim ThisRdius1 As Double
        Dim ThisRdius2 As Double

        ' Initial capacity for CurveTag; every branch below re-dimensions the array again, and the
        ' loops grow it past this bound one slot at a time if needed.
        Dim CurveMaxNum As Integer
        CurveMaxNum = 5000
        ReDim CurveTag(CurveMaxNum)
        ' -1 means "no curves"; it is left unchanged for an unknown CharFillLineType.
        CurveNum = -1
        ' The fill angle arrives in degrees and is converted to radians here, so every later use
        ' of CharFillLineAngle is in radians.
        CharFillLineAngle = CharFillLineAngle * PiDivBy180
        ' ThisMaxX is both the half-length of each line and the half-width of the band to cover.
        ' Example: height 10, width 6, CharFillAreaScale 1, spacing 1 gives sqrt(136)=11.66 + 20 +
        ' 4 = 35.66.
        ThisMaxX = CharFillAreaScale * Math.Sqrt(CharHeight * CharHeight + CharWidth * CharWidth) + 2 * CharHeight + 4 * CharFillLineDist

        '------------------------------不逢圆弧----------------
        If (DrawToArc = False) Then
            ' Straight-hatch mode: parallel lines centred on CharCenter, with RotCenPt added as a
            ' plain offset rather than used as a rotation centre.
            ThisStartLine = 0
            ThisCurveNum = 0

            '计算直线的起点
            ThisVecx(0) = Math.Cos(CharFillLineAngle)
            ' ThisVecx is the unit line direction; ThisVecy is ThisVecx turned 90 degrees about Z
            ' and is the step direction between lines.
            ThisVecx(1) = Math.Sin(CharFillLineAngle)
            ThisVecx(2) = 0
            ThisVecy(0) = ThisVecx(0)
            ThisVecy(1) = ThisVecx(1)
            ThisVecy(2) = ThisVecx(2)
            Rot_z(ThisVecy, Math.PI / 2)

            '直线组的数量
            CurveNum = CInt(ThisMaxX / CharFillLineDist) + 1
            '第一条直线的起点
            ThisPt1(0) = CharCenter(0) + ThisMaxX * ThisVecx(0) + RotCenPt(0)
            ' Endpoints sit ThisMaxX either side of the centre along the line direction, so every
            ' line is 2*ThisMaxX long.
            ThisPt1(1) = CharCenter(1) + ThisMaxX * ThisVecx(1) + RotCenPt(1)
            ThisPt1(2) = CharCenter(2) + RotCenPt(2)
            '第一条直线的终点
            ThisPt2(0) = CharCenter(0) - ThisMaxX * ThisVecx(0) + RotCenPt(0)
            ThisPt2(1) = CharCenter(1) - ThisMaxX * ThisVecx(1) + RotCenPt(1)
            ThisPt2(2) = CharCenter(2) + RotCenPt(2)
            '第一条直线的坐标
            ThisCurvePt1(0) = ThisPt1(0) + CharFillLineStartDelat * ThisVecy(0)
            ThisCurvePt1(1) = ThisPt1(1) + CharFillLineStartDelat * ThisVecy(1)
            ThisCurvePt1(2) = ThisPt1(2)
            ThisCurvePt2(0) = ThisPt2(0) + CharFillLineStartDelat * ThisVecy(0)
            ThisCurvePt2(1) = ThisPt2(1) + CharFillLineStartDelat * ThisVecy(1)
            ThisCurvePt2(2) = ThisPt2(2)
            CreateLine_ug_Curve(ThisCurvePt1, ThisCurvePt2, ThisStartLine)

            '布尔求交后得到的一组直线的组数
            ReDim CurveTag(2 * CurveNum)
            j = 0
            CurveTag(j) = ThisStartLine
            ' Each step i places one line at +i*spacing and one at -i*spacing from the first, so
            ' odd indices lie on one side and even indices (above 0) on the other.
            For i = 1 To CurveNum
                ThisCurvePt1(0) = ThisPt1(0) + (CharFillLineStartDelat + i * CharFillLineDist) * ThisVecy(0)
                ThisCurvePt1(1) = ThisPt1(1) + (CharFillLineStartDelat + i * CharFillLineDist) * ThisVecy(1)
                ThisCurvePt1(2) = ThisPt1(2)
                ThisCurvePt2(0) = ThisPt2(0) + (CharFillLineStartDelat + i * CharFillLineDist) * ThisVecy(0)
                ThisCurvePt2(1) = ThisPt2(1) + (CharFillLineStartDelat + i * CharFillLineDist) * ThisVecy(1)
                ThisCurvePt2(2) = ThisPt2(2)
                ThisStartLine = 0
                j = j + 1
                ' Once j passes CurveMaxNum the array is resized to exactly j, which keeps
                ' CurveTag(j) in range before the store below.
                If j > CurveMaxNum Then
                    ReDim Preserve CurveTag(j)
                End If
                CreateLine_ug_Curve(ThisCurvePt1, ThisCurvePt2, ThisStartLine)
                CurveTag(j) = ThisStartLine

                ThisCurvePt1(0) = ThisPt1(0) + (CharFillLineStartDelat - i * CharFillLineDist) * ThisVecy(0)
                ThisCurvePt1(1) = ThisPt1(1) + (CharFillLineStartDelat - i * CharFillLineDist) * ThisVecy(1)
                ThisCurvePt1(2) = ThisPt1(2)
                ThisCurvePt2(0) = ThisPt2(0) + (CharFillLineStartDelat - i * CharFillLineDist) * ThisVecy(0)
                ThisCurvePt2(1) = ThisPt2(1) + (CharFillLineStartDelat - i * CharFillLineDist) * ThisVecy(1)
                ThisCurvePt2(2) = ThisPt2(2)
                ThisStartLine = 0
                j = j + 1
                If j > CurveMaxNum Then
                    ReDim Preserve CurveTag(j)
                End If
                CreateLine_ug_Curve(ThisCurvePt1, ThisCurvePt2, ThisStartLine)
                CurveTag(j) = ThisStartLine
            Next
            ' CurveNum is returned as the last valid index, not a count: 37 steps give 74, which
            ' is 75 lines.
            CurveNum = j
            Exit Sub
        End If

        '-------------------------------------逢到圆弧------------------
        ThisRdius = Math.Sqrt((CharCenter(0) - RotCenPt(0)) * (CharCenter(0) - RotCenPt(0)) + (CharCenter(1) - RotCenPt(1)) * (CharCenter(1) - RotCenPt(1)))
        ThisAngle = Math.Atan2(CharCenter(1) - RotCenPt(1), CharCenter(0) - RotCenPt(0))
        Select Case CharFillLineType
            ' Lines set relative to the local tangent at the character centre. They are placed
            ' about CharCenter itself, without adding RotCenPt.
            Case 0     '-----直线--------------------------------------
                ThisStartLine = 0
                ThisCurveNum = 0
                ' Subtracting 90 degrees turns the radial angle into the tangent angle. For a
                ' character straight above the centre (pi/2) the tangent angle is 0, so the lines
                ' keep CharFillLineAngle unchanged.
                ThisAngle = ThisAngle - Math.PI / 2
                '计算直线的起点
                ThisVecx(0) = Math.Cos(CharFillLineAngle)
                ThisVecx(1) = Math.Sin(CharFillLineAngle)
                ThisVecx(2) = 0
                Rot_z(ThisVecx, ThisAngle)
                ThisVecy(0) = ThisVecx(0)
                ThisVecy(1) = ThisVecx(1)
                ThisVecy(2) = ThisVecx(2)
                Rot_z(ThisVecy, Math.PI / 2)

                '直线组的数量
                CurveNum = CInt(ThisMaxX / CharFillLineDist) + 1
                '第一条直线的起点
                ThisPt1(0) = CharCenter(0) + ThisMaxX * ThisVecx(0)
                ThisPt1(1) = CharCenter(1) + ThisMaxX * ThisVecx(1)
                ThisPt1(2) = CharCenter(2)
                '第一条直线的终点
                ThisPt2(0) = CharCenter(0) - ThisMaxX * ThisVecx(0)
                ThisPt2(1) = CharCenter(1) - ThisMaxX * ThisVecx(1)
                ThisPt2(2) = CharCenter(2)
                '第一条直线的坐标
                ThisCurvePt1(0) = ThisPt1(0) + CharFillLineStartDelat * ThisVecy(0)
                ThisCurvePt1(1) = ThisPt1(1) + CharFillLineStartDelat * ThisVecy(1)
                ThisCurvePt1(2) = ThisPt1(2)
                ThisCurvePt2(0) = ThisPt2(0) + CharFillLineStartDelat * ThisVecy(0)
                ThisCurvePt2(1) = ThisPt2(1) + CharFillLineStartDelat * ThisVecy(1)
                ThisCurvePt2(2) = ThisPt2(2)
                CreateLine_ug_Curve(ThisCurvePt1, ThisCurvePt2, ThisStartLine)

                '布尔求交后得到的一组直线的组数
                ReDim CurveTag(2 * CurveNum)
                j = 0
                CurveTag(j) = ThisStartLine
                For i = 1 To CurveNum
                    ThisCurvePt1(0) = ThisPt1(0) + (CharFillLineStartDelat + i * CharFillLineDist) * ThisVecy(0)
                    ThisCurvePt1(1) = ThisPt1(1) + (CharFillLineStartDelat + i * CharFillLineDist) * ThisVecy(1)
                    ThisCurvePt1(2) = ThisPt1(2)
                    ThisCurvePt2(0) = ThisPt2(0) + (CharFillLineStartDelat + i * CharFillLineDist) * ThisVecy(0)
                    ThisCurvePt2(1) = ThisPt2(1) + (CharFillLineStartDelat + i * CharFillLineDist) * ThisVecy(1)
                    ThisCurvePt2(2) = ThisPt2(2)
                    ThisStartLine = 0
                    j = j + 1
                    If j > CurveMaxNum Then
                        ReDim Preserve CurveTag(j)
                    End If
                    CreateLine_ug_Curve(ThisCurvePt1, ThisCurvePt2, ThisStartLine)
                    CurveTag(j) = ThisStartLine

                    ThisCurvePt1(0) = ThisPt1(0) + (CharFillLineStartDelat - i * CharFillLineDist) * ThisVecy(0)
                    ThisCurvePt1(1) = ThisPt1(1) + (CharFillLineStartDelat - i * CharFillLineDist) * ThisVecy(1)
                    ThisCurvePt1(2) = ThisPt1(2)
                    ThisCurvePt2(0) = ThisPt2(0) + (CharFillLineStartDelat - i * CharFillLineDist) * ThisVecy(0)
                    ThisCurvePt2(1) = ThisPt2(1) + (CharFillLineStartDelat - i * CharFillLineDist) * ThisVecy(1)
                    ThisCurvePt2(2) = ThisPt2(2)
                    ThisStartLine = 0
                    j = j + 1
                    If j > CurveMaxNum Then
                        ReDim Preserve CurveTag(j)
                    End If
                    CreateLine_ug_Curve(ThisCurvePt1, ThisCurvePt2, ThisStartLine)
                    CurveTag(j) = ThisStartLine
                Next
                CurveNum = j
            Case 1    '典型Y型范成法
                ' Concentric arcs about RotCenPt span 2*ThisMaxX radially; the starting radius is
                ' clamped to 0.2 so the first arc keeps a positive radius when the character is
                ' near the centre.
                CurveNum = CInt(2 * ThisMaxX / CharFillLineDist) + 1
                ThisArcRdius = ThisRdius - ThisMaxX
                If ThisArcRdius < 0.2 Then
                    ThisArcRdius = 0.2
                End If
                ' The half sweep angle covers 0.75*ThisMaxX of arc length and is capped at 90
                ' degrees, so an arc never exceeds a half circle. Example: radius 100, ThisMaxX
                ' 35.66 gives 0.267 rad, about 15.3 degrees each side.
                ThisDeltaAngle = 0.75 * ThisMaxX / ThisRdius
                If ThisDeltaAngle > 0.5 * Math.PI Then
                    ThisDeltaAngle = 0.5 * Math.PI
                End If

                ThisAngle1 = ThisAngle - ThisDeltaAngle
                ThisAngle2 = ThisAngle + ThisDeltaAngle
                ' Indices 0..CurveNum are all filled, so CurveNum already equals the last index
                ' and is returned unchanged.
                ReDim CurveTag(CurveNum)
                For i = 0 To CurveNum
                    ' Radii grow by CharFillLineDist from the start offset; the angles are
                    ' converted to degrees for CreateArc_ug_Curve.
                    CreateArc_ug_Curve(RotCenPt, ThisArcRdius + (CharFillLineStartDelat + i * CharFillLineDist), ThisAngle1 * RadianToDegree, ThisAngle2 * RadianToDegree, CurveTag(i))
                Next
            Case 2      '----------极坐标放射范成法------------------调整了角度、在原来曲线基础上2011.3.6
                ' Radial lines rotated about RotCenPt. Points are built relative to the rotation
                ' centre and translated by RotCenPt only after each rotation.
                j = 0
                ThisStartLine = 0
                ReDim ThisDir(2)
                ' Chooses the radius at which the angular spacing is measured: 1 uses the inner
                ' edge (minus half the height), 2 the outer edge, 3 a value read from the
                ' TheDistSpecifyRadStr expression, and any other value the character centre.
                Select Case ThisFillDistType
                    Case 1
                        ThisRdius = ThisRdius - 0.5 * CharHeight
                    Case 2
                        ThisRdius = ThisRdius + 0.5 * CharHeight
                    Case 3
                        ThisRdius = GetValueFromExpression(TheDistSpecifyRadStr, 235)
                    Case Else
                        ThisRdius = ThisRdius
                End Select

                ' The angle step equals arc length divided by radius, so neighbouring lines are
                ' CharFillLineDist apart along the chosen radius. For spacing 1 at radius 50 the
                ' step is 0.02 rad.
                ThisAngle1 = CharFillLineDist / ThisRdius
                ' When FillCurveUnitDistType is 1, the spacing is given directly as an angle in
                ' degrees instead.
                If FillCurveUnitDistType = 1 Then
                    ThisAngle1 = PiDivBy180 * CharFill_UnitAngle
                End If

                ' The band is widened by a further 2*CharHeight before counting, so this case
                ' produces more lines than case 0 for the same inputs.
                ThisMaxX = ThisMaxX + 2 * CharHeight
                '直线组的数量
                CurveNum = CInt(ThisMaxX / CharFillLineDist) + 1
                ' Each radial line runs from 1.75*ThisMaxX inside to 1.75*ThisMaxX outside the
                ' reference radius; the inner end is clamped to 0.2 so it never crosses the
                ' centre.
                ThisRdius1 = ThisRdius - 1.75 * ThisMaxX
                If ThisRdius1 < 0.2 Then
                    ThisRdius1 = 0.2
                End If
                ThisRdius2 = ThisRdius + 1.75 * ThisMaxX

                '第一条直线1
                ThisPt1(0) = ThisRdius1 * Math.Cos(ThisAngle)
                ThisPt1(1) = ThisRdius1 * Math.Sin(ThisAngle)
                ThisPt1(2) = 0
                '第一条直线2
                ThisPt2(0) = ThisRdius2 * Math.Cos(ThisAngle)
                ThisPt2(1) = ThisRdius2 * Math.Sin(ThisAngle)
                ThisPt2(2) = 0
                ' ThisDir is the midpoint of the radial segment. Both endpoints are rotated about
                ' it by -CharFillLineAngle, tilting the line away from the pure radial direction
                ' while keeping its midpoint fixed.
                ThisDir(0) = 0.5 * (ThisPt1(0) + ThisPt2(0))
                ThisDir(1) = 0.5 * (ThisPt1(1) + ThisPt2(1))
                ThisDir(2) = 0.5 * (ThisPt1(2) + ThisPt2(2))

                ThisPt1(0) = ThisPt1(0) - ThisDir(0)
                ThisPt1(1) = ThisPt1(1) - ThisDir(1)
                ThisPt1(2) = ThisPt1(2) - ThisDir(2)
                Rot_z(ThisPt1, -CharFillLineAngle)
                ThisPt1(0) = ThisPt1(0) + ThisDir(0)
                ThisPt1(1) = ThisPt1(1) + ThisDir(1)
                ThisPt1(2) = ThisPt1(2) + ThisDir(2)

                ThisPt2(0) = ThisPt2(0) - ThisDir(0)
                ThisPt2(1) = ThisPt2(1) - ThisDir(1)
                ThisPt2(2) = ThisPt2(2) - ThisDir(2)
                Rot_z(ThisPt2, -CharFillLineAngle)
                ThisPt2(0) = ThisPt2(0) + ThisDir(0)
                ThisPt2(1) = ThisPt2(1) + ThisDir(1)
                ThisPt2(2) = ThisPt2(2) + ThisDir(2)

                '第一条直线的坐标
                ThisCurvePt1(0) = ThisPt1(0)
                ThisCurvePt1(1) = ThisPt1(1)
                ThisCurvePt1(2) = ThisPt1(2)
                Rot_z(ThisCurvePt1, CharFillLineStartAngleDelat * PiDivBy180)
                ThisCurvePt1(0) = ThisCurvePt1(0) + RotCenPt(0)
                ThisCurvePt1(1) = ThisCurvePt1(1) + RotCenPt(1)
                ThisCurvePt1(2) = ThisCurvePt1(2) + RotCenPt(2)

                ThisCurvePt2(0) = ThisPt2(0)
                ThisCurvePt2(1) = ThisPt2(1)
                ThisCurvePt2(2) = ThisPt2(2)
                Rot_z(ThisCurvePt2, CharFillLineStartAngleDelat * PiDivBy180)
                ThisCurvePt2(0) = ThisCurvePt2(0) + RotCenPt(0)
                ThisCurvePt2(1) = ThisCurvePt2(1) + RotCenPt(1)
                ThisCurvePt2(2) = ThisCurvePt2(2) + RotCenPt(2)

                CreateLine_ug_Curve(ThisCurvePt1, ThisCurvePt2, ThisStartLine)


                '布尔求交后得到的一组直线的组数
                ReDim CurveTag(2 * CurveNum)
                j = 0
                CurveTag(j) = ThisStartLine
                ' Each step rotates the same tilted base line a further +i and -i angle steps,
                ' alternating sides as in the straight cases.
                For i = 1 To CurveNum
                    '第一条直线的坐标
                    ThisCurvePt1(0) = ThisPt1(0)
                    ThisCurvePt1(1) = ThisPt1(1)
                    ThisCurvePt1(2) = ThisPt1(2)
                    Rot_z(ThisCurvePt1, CharFillLineStartAngleDelat * PiDivBy180 _
                         + i * ThisAngle1)
                    ThisCurvePt1(0) = ThisCurvePt1(0) + RotCenPt(0)
                    ThisCurvePt1(1) = ThisCurvePt1(1) + RotCenPt(1)
                    ThisCurvePt1(2) = ThisCurvePt1(2) + RotCenPt(2)

                    ThisCurvePt2(0) = ThisPt2(0)
                    ThisCurvePt2(1) = ThisPt2(1)
                    ThisCurvePt2(2) = ThisPt2(2)
                    Rot_z(ThisCurvePt2, CharFillLineStartAngleDelat * PiDivBy180 _
                         + i * ThisAngle1)
                    ThisCurvePt2(0) = ThisCurvePt2(0) + RotCenPt(0)
                    ThisCurvePt2(1) = ThisCurvePt2(1) + RotCenPt(1)
                    ThisCurvePt2(2) = ThisCurvePt2(2) + RotCenPt(2)

                    ThisStartLine = 0
                    j = j + 1
                    If j > CurveMaxNum Then
                        ReDim Preserve CurveTag(j)
                    End If
                    CreateLine_ug_Curve(ThisCurvePt1, ThisCurvePt2, ThisStartLine)
                    CurveTag(j) = ThisStartLine
                    '第一条直线的坐标
                    ThisCurvePt1(0) = ThisPt1(0)
                    ThisCurvePt1(1) = ThisPt1(1)
                    ThisCurvePt1(2) = ThisPt1(2)
                    Rot_z(ThisCurvePt1, CharFillLineStartAngleDelat * PiDivBy180 _
                         - i * ThisAngle1)
                    ThisCurvePt1(0) = ThisCurvePt1(0) + RotCenPt(0)
                    ThisCurvePt1(1) = ThisCurvePt1(1) + RotCenPt(1)
                    ThisCurvePt1(2) = ThisCurvePt1(2) + RotCenPt(2)

                    ThisCurvePt2(0) = ThisPt2(0)
                    ThisCurvePt2(1) = ThisPt2(1)
                    ThisCurvePt2(2) = ThisPt2(2)
                    Rot_z(ThisCurvePt2, CharFillLineStartAngleDelat * PiDivBy180 _
                         - i * ThisAngle1)
                    ThisCurvePt2(0) = ThisCurvePt2(0) + RotCenPt(0)
                    ThisCurvePt2(1) = ThisCurvePt2(1) + RotCenPt(1)
                    ThisCurvePt2(2) = ThisCurvePt2(2) + RotCenPt(2)

                    ThisStartLine = 0

                    j = j + 1
                    If j > CurveMaxNum Then
                        ReDim Preserve CurveTag(j)
                    End If
                    CreateLine_ug_Curve(ThisCurvePt1, ThisCurvePt2, ThisStartLine)
                    CurveTag(j) = ThisStartLine
                Next

                ' As in the other line cases, CurveNum becomes the last index 2*CurveNum, which
                ' counts 2*CurveNum+1 lines.
                CurveNum = j
            Case 3
                Dim TheDir(2) As Double
                Dim ThisPt0(2) As Double
                Dim A_V(2) As Double
                Dim ThisCurveTag() As Tag
                Dim NewCurveTag() As Tag
                Dim ThisDistance As Double
                Dim ThisAngle0 As Double
                Dim ThisAngle01 As Double
                Dim ThisLabelLoc() As Double
                Dim ThisScale As Double
                Dim ThisLabelIndex As Integer

                Dim ThisCurveNum11 As Integer
                ' Work arrays are sized to the user curve count; UserCurveIndex is a last index,
                ' so there are UserCurveIndex+1 curves.
                ReDim ThisCurveTag(UserCurveIndex)
                ReDim NewCurveTag(UserCurveIndex)


                ThisLabelIndex = -1
                ReDim ThisLabelLoc(2)

                ' Aborts with a message and CurveNum -1 when no user curves were supplied.
                If UserCurve Is Nothing Or UserCurveIndex < 0 Then
                    MsgBox("还没有选择自定义曲线！")
                    CurveNum = -1
                    Exit Sub
                End If
                Dim TheCurveTag() As Tag

                ' The module-level boundary curves are copied into a local array sized to
                ' TheFinallyFillBoundaryCurveIndex.
                ReDim TheCurveTag(TheFinallyFillBoundaryCurveIndex)
                For i = 0 To TheFinallyFillBoundaryCurveIndex
                    TheCurveTag(i) = TheFinallyFillBoundaryCurveTag(i)
                Next

                ' ThisAngle0 (from the boundary) is used for the rotation below. ThisDistance and
                ' ThisLabelLoc are then used as the span to fill and the direction in which copies
                ' are stepped.
                GetBoundaryCurvesCenterAngleByCenPt(TheCurveTag, TheFinallyFillBoundaryCurveIndex, 3.0, RotCenPt, ThisAngle0, A_V)
                GetCharCurveLenByCenPt(TheCurveTag, TheFinallyFillBoundaryCurveIndex, 7, RotCenPt, A_V, ThisDistance, ThisLabelLoc)
                For i = 0 To UserCurveIndex
                    ThisCurveTag(i) = UserCurve(i).Tag
                Next
                GetCurvesCenterAngleByCenPt(ThisCurveTag, UserCurveIndex, 3.0, RotCenPt, ThisAngle01, A_V)
                ' The rotation angle is the boundary angle minus the user curves' angle, plus the
                ' start angle offset converted to radians.
                ThisAngle01 = ThisAngle0 - ThisAngle01
                ThisAngle01 = ThisAngle01 + CharFillLineStartAngleDelat * PiDivBy180

                ' The rotation axis is the WCS Z axis through RotCenPt: both points are mapped to
                ' absolute coordinates and their normalised difference becomes the axis vector.
                TheDir(0) = RotCenPt(0)
                TheDir(1) = RotCenPt(1)
                TheDir(2) = RotCenPt(2)

                ThisPt0(0) = 0
                ThisPt0(1) = 0
                ThisPt0(2) = 1

                ThisPt0(0) = RotCenPt(0)
                ThisPt0(1) = RotCenPt(1)
                ThisPt0(2) = RotCenPt(2) + 100

                MapWCS_to_ACS(TheDir)
                MapWCS_to_ACS(ThisPt0)

                ThisPt0(0) = ThisPt0(0) - TheDir(0)
                ThisPt0(1) = ThisPt0(1) - TheDir(1)
                ThisPt0(2) = ThisPt0(2) - TheDir(2)
                UnitVect(ThisPt0)
                ' With UserFillCurveNoTrans the picked curves are used in place. Otherwise rotated
                ' copies are made into NewCurveTag, and those temporary copies are deleted after
                ' stepping.
                If UserFillCurveNoTrans = True Then
                    For i = 0 To UserCurveIndex
                        NewCurveTag(i) = ThisCurveTag(i)
                    Next
                Else
                    RotObjByVect(TheDir, ThisPt0, RadianToDegree * ThisAngle01, ThisCurveTag, 2, NewCurveTag)
                End If
                ThisScale = CharFillLineDist
                ' For a single straight line the step is stretched so the perpendicular gap
                ' between copies equals CharFillLineDist. Example: a line at 60 degrees to
                ' ThisLabelLoc gives a 30-degree deviation, so step = 1/cos 30 = 1.155 and the gap
                ' is 1.155*sin 60 = 1.
                If UserCurveIndex = 0 Then
                    Dim ThisType11 As Integer
                    Dim ThisSubType As Integer
                    ufSess.Obj.AskTypeAndSubtype(NewCurveTag(0), ThisType11, ThisSubType)
                    If ThisType11 = UFConstants.UF_line_type Then
                        Dim TheDir1(2) As Double
                        Dim ThisPt3(2) As Double
                        Dim ThisAngle11 As Double
                        AskCurvePt(NewCurveTag(0), 0, ThisPt3, TheDir1)
                        ThisAngle11 = VectAngle(ThisLabelLoc, TheDir1)
                        ' Folds the angle into 0..90 degrees so the line's orientation sign does
                        ' not matter.
                        If ThisAngle11 > 0.5 * Math.PI Then
                            ThisAngle11 = Math.PI - ThisAngle11
                        End If
                        ThisAngle11 = 0.5 * Math.PI - ThisAngle11
                        ThisScale = CharFillLineDist / Math.Cos(ThisAngle11)
                    End If
                End If

                ' The copy count is the widened span divided by the step, at least 2, then reduced
                ' by one because the loop below runs from 0 to this value inclusive.
                ThisDistance = ThisDistance + ThisWidthAdd
                ThisCurveNum11 = CInt(ThisDistance / ThisScale)
                If ThisCurveNum11 < 2 Then ThisCurveNum11 = 2

                ThisCurveNum11 = ThisCurveNum11 - 1
                ' Capacity is one slot per copy of each user curve, plus six spare slots; the
                ' array is trimmed to the real count at the end.
                ReDim CurveTag((ThisCurveNum11 + 1) * (UserCurveIndex + 1) + 6)

                Dim ThisD1 As Double
                ' ThisD1 centres the copies on the original. Span 10 and step 1 give count 9,
                ' ThisD1 = CInt(4.5)+1 = 5 (CInt rounds half to even), so the offsets run from -5
                ' to 4.
                ThisD1 = ThisScale * (CInt(0.5 * ThisCurveNum11) + 1)

                Try
                    '#############将结构曲线补全##############################
                    ThisLabelIndex = -1
                    Dim TheCopyCurveTag() As Tag
                    ReDim TheCopyCurveTag(UserCurveIndex)
                    ' Each round copies every transformed curve along ThisLabelLoc by its offset
                    ' plus CharFillLineStartDelat, and puts each copy on FillCurveLayer.
                    For i = 0 To ThisCurveNum11
                        CopyObjByDirection((i * ThisScale - ThisD1) _
                                              + CharFillLineStartDelat, ThisLabelLoc, 2, NewCurveTag, UserCurveIndex, TheCopyCurveTag)
                        For j = 0 To UserCurveIndex
                            ThisLabelIndex = ThisLabelIndex + 1
                            CurveTag(ThisLabelIndex) = TheCopyCurveTag(j)
                            ufSess.Obj.SetLayer(CurveTag(ThisLabelIndex), FillCurveLayer)
                        Next
                    Next

                    ' Only the temporary rotated curves are deleted; when the originals were used
                    ' directly they are kept.
                    For i = 0 To UserCurveIndex
                        If UserFillCurveNoTrans = False Then
                            ufSess.Obj.DeleteObject(NewCurveTag(i))
                        End If

                    Next


                Catch ex As Exception
                    MsgBox(ex.ToString)
                    CurveNum = -1
                End Try

                '############################################################
                CurveNum = ThisLabelIndex
                ReDim Preserve CurveTag(CurveNum)
            Case Else
                ' Unrecognised fill types produce no curves.
                CurveNum = -1
        End Select
    End Sub


    '#########################################################################
    Public Sub CreateProjectCurveByModel(ByRef ThisCurveTag() As Tag, _
                                            ByVal DistanceTolerance As Double, _
                                            ByVal ThisTireFace() As Face)
        ' Resolves each tag to an NXOpen Curve for the selection rule below.
        Dim ThisIndex As Integer
        Dim i As Integer
        ThisIndex = ThisCurveTag.Length - 1
        Dim ThisCurve(ThisIndex) As Curve
        For i = 0 To ThisIndex
            ThisCurve(i) = CType(NXObjectManager.Get(ThisCurveTag(i)), Curve)
        Next

        ' The builder is held in a module-level field and is destroyed in the Finally block after
        ' the commit.
        projectCurveBuilderPublic = TheWorkPart.Features.CreateProjectCurveBuilder(nullNXOpen_Features_Feature)

        ' The projection direction is WCS -Z in absolute coordinates: the WCS origin and the point
        ' (0,0,-1) are mapped, subtracted and normalised.
        Dim point2(2) As Double
        point2(0) = 0
        point2(1) = 0
        point2(2) = 0
        MapWCS_to_ACS(point2)
        Dim point3d1 As NXOpen.Point3d = New NXOpen.Point3d(point2(0), point2(1), point2(2))

        Dim direction1(2) As Double
        direction1(0) = 0
        direction1(1) = 0
        direction1(2) = -1
        MapWCS_to_ACS(direction1)
        direction1(0) = direction1(0) - point2(0)
        direction1(1) = direction1(1) - point2(1)
        direction1(2) = direction1(2) - point2(2)
        UnitVect(direction1)

        Dim vector3d1 As NXOpen.Vector3d = New NXOpen.Vector3d(direction1(0), direction1(1), direction1(2))
        ' The projection is non-associative and keeps the input curves, so the result curves do
        ' not update when the sources change. Chaining tolerance is set to 95% of the distance
        ' tolerance.
        projectCurveBuilderPublic.Tolerance = DistanceTolerance

        projectCurveBuilderPublic.InputCurvesOption.Associative = False

        projectCurveBuilderPublic.InputCurvesOption.InputCurveOption = NXOpen.GeometricUtilities.CurveOptions.InputCurve.Retain
        projectCurveBuilderPublic.CurveFitData.CurveJoinMethod = NXOpen.GeometricUtilities.CurveFitData.Join.No
        projectCurveBuilderPublic.CurveFitData.FitMethod = CType(3, NXOpen.GeometricUtilities.CurveFitData.Method)
        projectCurveBuilderPublic.NearestPointOption = False
        projectCurveBuilderPublic.ProjectionOption = CType(1, NXOpen.Features.ProjectCurveBuilder.ProjectionOptionType)
        projectCurveBuilderPublic.CurveFitData.IsAlignShape = True
        projectCurveBuilderPublic.GapOption = False
        projectCurveBuilderPublic.PatchSolutionFlag = False
        projectCurveBuilderPublic.SectionToProject.DistanceTolerance = DistanceTolerance
        projectCurveBuilderPublic.SectionToProject.ChainingTolerance = 0.95 * DistanceTolerance
        projectCurveBuilderPublic.ProjectionDirectionMethod = CType(3, NXOpen.Features.ProjectCurveBuilder.DirectionType)

        projectCurveBuilderPublic.SectionToProject.AngleTolerance = 0.5

        projectCurveBuilderPublic.SectionToProject.SetAllowedEntityTypes(CType(1, NXOpen.Section.AllowTypes))
        projectCurveBuilderPublic.CurveFitData.AngleTolerance = 0.5

        projectCurveBuilderPublic.CurveFitData.Tolerance = DistanceTolerance
        projectCurveBuilderPublic.ParentFeatureInternal = True

        projectCurveBuilderPublic.PlaneToProjectTo = Nothing
        ' The direction object is anchored at the mapped WCS origin.
        projectCurveBuilderPublic.ProjectionVector = TheWorkPart.Directions.CreateDirection(point3d1, vector3d1, CType(1, NXOpen.SmartObject.UpdateOption))

        ' A dumb curve rule selects exactly the given curves with no chaining; it is also kept in
        ' a module-level field.
        curveDumbRulePublic = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(ThisCurve)

        projectCurveBuilderPublic.SectionToProject.AllowSelfIntersection(True)

        Dim rules2(0) As NXOpen.SelectionIntentRule
        rules2(0) = curveDumbRulePublic

        Dim nullNXOpen_NXObject As NXOpen.NXObject = Nothing

        Dim point4(2) As Double
        point4(0) = 0
        point4(1) = 0
        point4(2) = 0
        MapWCS_to_ACS(point4)
        Dim point4d1 As NXOpen.Point3d = New NXOpen.Point3d(point4(0), point4(1), point4(2))

        Dim added1 As Boolean
        ' The help point for the section is the WCS origin in absolute coordinates.
        added1 = projectCurveBuilderPublic.SectionToProject.AddToSection(rules2, nullNXOpen_NXObject, nullNXOpen_NXObject, nullNXOpen_NXObject, point4d1, NXOpen.Section.Mode.Create, False)

        Dim scCollector1 As NXOpen.ScCollector
        scCollector1 = TheWorkPart.ScCollectors.CreateCollector()

        Dim faceDumbRule1 As NXOpen.FaceDumbRule
        ' Target faces are collected through a dumb face rule, so only the listed faces receive
        ' the projection.
        faceDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(ThisTireFace)

        Dim rules3(0) As NXOpen.SelectionIntentRule
        rules3(0) = faceDumbRule1
        scCollector1.ReplaceRules(rules3, False)

        projectCurveBuilderPublic.FaceToProjectTo.Add(scCollector1)

        Dim nXObject1 As NXOpen.NXObject
        nXObject1 = Nothing

        Dim nXObject2(0) As NXOpen.NXObject
        nXObject2 = Nothing

        ' If Commit throws, the builder is still destroyed and the exception leaves this method
        ' before the styling block runs.
        Try
            nXObject1 = projectCurveBuilderPublic.Commit()

            nXObject2 = projectCurveBuilderPublic.GetCommittedObjects()
            projectCurveBuilderPublic.SectionToProject.CleanMappingData()
        Finally
            projectCurveBuilderPublic.Destroy()
        End Try

        Try
            ' The result tags go into module-level state, with TheProjCurveTextIndex as the last
            ' index. The layer is taken from the first input curve, so every output lands on that
            ' layer.
            TheProjCurveTextIndex = nXObject2.Length - 1
            ReDim TheProjCurveTextTag(TheProjCurveTextIndex)
            Dim DispProps012 As NXOpen.UF.UFObj.DispProps
            ufSess.Obj.AskDisplayProperties(ThisCurveTag(0), DispProps012)
            Dim ThisLayerNOK As Integer
            ThisLayerNOK = DispProps012.layer
            For i = 0 To TheProjCurveTextIndex
                TheProjCurveTextTag(i) = nXObject2(i).Tag
                ' Text3DColorUseParent chooses between TheTextColor and The3DFaceTextColor for
                ' every output curve.
                If Text3DColorUseParent = True Then
                    ufSess.Obj.SetColor(TheProjCurveTextTag(i), TheTextColor)
                Else
                    ufSess.Obj.SetColor(TheProjCurveTextTag(i), The3DFaceTextColor)
                End If

                ufSess.Obj.SetName(TheProjCurveTextTag(i), "ProjTextCurve")

                ufSess.Obj.SetLayer(TheProjCurveTextTag(i), ThisLayerNOK)
            Next
        Catch ex As Exception
            ' On any styling failure the index is reset to -1 and all committed outputs are
            ' deleted, so no partly styled curves remain.
            TheProjCurveTextIndex = -1
            MsgBox(ex.ToString)
            If nXObject2 IsNot Nothing Then
                For i = 0 To nXObject2.Length - 1
                    ufSess.Obj.DeleteObject(nXObject2(i).Tag)
                Next
            End If
        End Try
    End Sub

    Public Sub CreateProjectCurveText(ByRef ThisCurveTag() As Tag, _
                                           ByVal ProjFaceTag() As Tag)

        ' CreateProjCurves returns its results in a group whose tag is written to GroupID.
        Dim GroupID As Tag
        GroupID = 0
        Dim ThisDir(2) As Double
        Dim ThisCurveNum As Integer
        Dim ThisFaceNum As Integer

        ThisCurveNum = ThisCurveTag.Length
        ThisFaceNum = ProjFaceTag.Length
        Dim DispProps10 As NXOpen.UF.UFObj.DispProps
        DispProps10 = Nothing
        ThisDir(0) = 0
        ThisDir(1) = 0
        ThisDir(2) = -1
        ' The vector form of the mapping is used, so WCS -Z becomes a direction in absolute
        ' coordinates without the origin subtraction used above.
        MapVectWCS_to_ACS(ThisDir)

        Dim TheProj1 As NXOpen.UF.UFCurve.Proj
        TheProj1 = Nothing
        ReDim TheProj1.proj_vec(2)
        ' The projection settings are passed to UF as given: a type code, the -Z vector and a
        ' multiplicity value; ref_pnt and x_vector are allocated but left at zero.
        TheProj1.proj_type = 3
        TheProj1.proj_vec(0) = ThisDir(0)
        TheProj1.proj_vec(1) = ThisDir(1)
        TheProj1.proj_vec(2) = ThisDir(2)
        TheProj1.multiplicity = 2
        ReDim TheProj1.ref_pnt(2)
        ReDim TheProj1.x_vector(2)

        Try
            ufSess.Curve.CreateProjCurves(ThisCurveNum, ThisCurveTag, _
                                      ThisFaceNum, ProjFaceTag, _
                                      1, TheProj1, _
                                      GroupID)
            TheProjCurveTextIndex = -1
            ' The group members are read into the module-level tag array along with their count.
            ' UngroupAll then dissolves the group and leaves the curves in place.
            ufSess.Group.AskGroupData(GroupID, TheProjCurveTextTag, TheProjCurveTextIndex)

            ufSess.Group.UngroupAll(GroupID)
            ' The count is turned into a last index, matching how TheProjCurveTextIndex is used
            ' elsewhere.
            TheProjCurveTextIndex = TheProjCurveTextIndex - 1
            ' As in CreateProjectCurveByModel, each output takes the first input curve's layer,
            ' the chosen text colour and the name "ProjTextCurve".
            ufSess.Obj.AskDisplayProperties(ThisCurveTag(0), DispProps10)
            Dim ThisLayer As Integer
            ThisLayer = DispProps10.layer
            For i As Integer = 0 To TheProjCurveTextIndex
                If Text3DColorUseParent = True Then
                    ufSess.Obj.SetColor(TheProjCurveTextTag(i), TheTextColor)
                Else
                    ufSess.Obj.SetColor(TheProjCurveTextTag(i), The3DFaceTextColor)
                End If

                ufSess.Obj.SetName(TheProjCurveTextTag(i), "ProjTextCurve")

                ufSess.Obj.SetLayer(TheProjCurveTextTag(i), ThisLayer)
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
            ' A failure leaves -1 so callers see no projected curves.
            TheProjCurveTextIndex = -1
        End Try

    End Sub
    ''' <summary>
    ''' Same UF projection along WCS -Z, but the results go to the caller's OutPutCurve array
    ''' instead of module state, and no colour, name or layer is set.
    ''' </summary>
    Public Sub CreateProjectCurveText(ByRef ThisCurveTag() As Tag, _
                                           ByVal ProjFaceTag() As Tag, _
                                           ByRef OutPutCurve() As Tag, _
                                           ByRef OutPuCurveNum As Integer)

        Dim GroupID As Tag
        GroupID = 0
        Dim ThisDir(2) As Double
        Dim ThisCurveNum As Integer
        Dim ThisFaceNum As Integer
        ThisCurveNum = ThisCurveTag.Length
        ThisFaceNum = ProjFaceTag.Length
        ThisDir(0) = 0
        ThisDir(1) = 0
        ThisDir(2) = -1
        MapVectWCS_to_ACS(ThisDir)
        OutPuCurveNum = 0

        Dim TheProj1 As NXOpen.UF.UFCurve.Proj
        TheProj1 = Nothing
        ReDim TheProj1.proj_vec(2)
        TheProj1.proj_type = 3
        TheProj1.proj_vec(0) = ThisDir(0)
        TheProj1.proj_vec(1) = ThisDir(1)
        TheProj1.proj_vec(2) = ThisDir(2)
        TheProj1.multiplicity = 2

        Try
            ufSess.Curve.CreateProjCurves(ThisCurveNum, ThisCurveTag, _
                                      ThisFaceNum, ProjFaceTag, _
                                      1, TheProj1, _
                                      GroupID)

            ' OutPuCurveNum stays a count here (no minus one), unlike TheProjCurveTextIndex in the
            ' other overload.
            ufSess.Group.AskGroupData(GroupID, OutPutCurve, OutPuCurveNum)

            ufSess.Group.UngroupAll(GroupID)
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' On failure the count is 0 and OutPutCurve keeps whatever it already held.
            OutPuCurveNum = 0

        End Try

    End Sub


End Module
