' Lays out the mounting holes along the bottom of a straight slot, draws each as circles through
' CreateCircleFromWcsPt, and records the layout as user attributes on The_Top_Hzk_Arc. First it
' picks a bolt size, from a manual index or from the slot width, and writes the diameters and bolt
' data back into the ByRef ThisHzk. The rounded slot length then selects one of eight brackets,
' which set the hole count and decide whether extra R1 circles go between or beside the bolt
' holes. Each circle tag goes to SaveHzkHoleLinkData under an HZK_HOLE_ link name, and the last
' tag drawn goes to SaveHzkHoleAllIndexLinkDate. The module-level TheHzkAttribInfo is shared by
' every attribute write, so its Title and StringValue are set as a pair just before each
' SetUserAttribute call.
Imports System.Math
Imports NXOpen
Partial Module Module_CreatCurve
    ''' <summary>
    ''' 绘制直线槽底端的安装孔
    ''' </summary>
    ''' <param name="mPt">直线槽底端孔的圆心位置</param>
    ''' <param name="ThisVect_L_to_R">直线槽左边到右边的方向向量,单位方向向量</param>
    ''' <param name="ThisHzk">直线槽的数据结构</param>
    ''' <param name="ThisMidAngle">中心线的角度：度数,没有处理，按照水平的情况</param>
    Private Sub DrawLineHzkBottomHole(ByVal mPt() As Double, ByVal ThisVect_L_to_R() As Double, ByRef ThisHzk As Comput.HZK_Struct, ByVal ThisMidAngle As Double)
        ' The layout length is the centre-line arc length for an automatic slot and the fixed
        ' length otherwise. TmpArcLen keeps the signed value because the added-hole placement
        ' further down uses it, while RealArcLength is made non-negative because every span below
        ' is derived from it.
        Dim RealArcLength As Double
        If ThisHzk.AutoHZK Then
            RealArcLength = ThisHzk.ArcLengthOfCenLine
        Else
            RealArcLength = ThisHzk.FixedLength
        End If
        Dim TmpArcLen As Double = RealArcLength
        RealArcLength = Abs(RealArcLength)
        ' Bracket selection reads this copy rounded to one decimal. A length of 37.96 therefore
        ' rounds to 38.0 and falls in the 38 to 46 bracket instead of the one-hole bracket. The
        ' spans are still computed from the unrounded RealArcLength.
        Dim Tmp_ArcLen_float As Double = Math.Round(RealArcLength, 1)
        '以 R1 绘制一个沉孔
        Dim ThisP(2) As Double
        Dim R1 As Double
        Dim R2 As Double
        Dim RealLinkHoleSinkDist As Double
        Dim TmpHoleDist As Double
        Dim HzkMoveLinkHolePointIndex As Integer
        Dim HzkMoveBasePointIndex As Integer
        Dim HzkLineMovePosDist As Double
        Dim BoltMRad As Double
        Dim HzkHoleIndex As Integer
        Dim HzkBoltHoleIndex As Integer
        ' ThisBoltName stays "M8" only when the manual HoleBoltIndex is outside 0 to 5. Every
        ' matching manual Case replaces it, and the width-based path always does.
        Dim ThisBoltName As String = "M8"
        Dim ThisBoltIndex As Integer = 2
        Dim ThisHoleMoveLinkLen As Double
        Dim HzkAddHoleID As Integer
        ' Counts the hole centres stored in mPoint. Starting at -1 makes the first increment land
        ' on index 0. A value still at -1 at the end means no centre was stored, so the point loop
        ' at the end writes nothing.
        Dim HzkLinkMoveTotalIndex As Integer = -1
        ' Holds the bolt-hole centres and is resized in each bracket to the bolt-hole count. It
        ' stays Nothing in the 38 to 46 bracket when the diagonal pair replaces the two in-line
        ' holes.
        Dim mPoint() As PointCoordStructure = Nothing
        ' Receives the tag of each new circle. After a loop it still holds the last circle drawn,
        ' and that tag is what the SaveHzkHoleAllIndexLinkDate calls receive.
        Dim tTag As Tag = Tag.Null

        ' Circle tags are recorded under these names. R1 circles use HZK_HOLE_0, R2 circles
        ' HZK_HOLE_1, and the extra R1 circles beside or between bolt holes HZK_HOLE_2. BoltMRad
        ' circles use HZK_HOLE_3, and the midpoint circle of the 38 to 46 bracket uses HZK_HOLE_4.
        Dim HzkSinkCenLinkName As String = "HZK_HOLE_0"
        Dim HzkHoleCenLinkName As String = "HZK_HOLE_1"
        Dim HzkHoleCenLinkName2 As String = "HZK_HOLE_2"
        Dim HzkMholeCenLinkName As String = "HZK_HOLE_3"
        Dim HzkDPPointLinkName As String = "HZK_HOLE_4"

        ' Only Type 0 slots use the left-right angle; any other type is laid out as if the angle
        ' were 0. RealEndDist widens the end clearance by half the width times the sine of that
        ' angle, scaled by PiDivBy180. At angle 0, or for any Type other than 0, it equals
        ' HoleEndDist exactly, so HoleEndDist 6 gives 6.
        Dim Dleft_Right_Angle As Double = ThisHzk.Left_Right_Angle
        If ThisHzk.Type <> 0 Then Dleft_Right_Angle = 0
        Dim RealEndDist As Double = ThisHzk.HoleEndDist + 0.5 * ThisHzk.Width * Sin(Dleft_Right_Angle * PiDivBy180)

        Try
            Dim TapHoleRadMoveDist As Double = 0
            ' In manual diameter mode, R1, R2 and BoltMRad start from the typed HoleDia and
            ' HoleSinkDia, with the tapped radius half a unit under R1. For example, HoleDia 9
            ' gives R1 4.5 and BoltMRad 4.0. These values survive only when HoleBoltIndex is
            ' outside 0 to 5, because a matching Case replaces them with a table row.
            If ThisHzk.HoleDiaManu Then
                R1 = 0.5 * ThisHzk.HoleDia
                R2 = 0.5 * ThisHzk.HoleSinkDia
                BoltMRad = 0.5 * ThisHzk.HoleDia - 0.5
                ThisBoltIndex = ThisHzk.HoleBoltIndex
                ' Case N reads row N of HzkBottomHoleDia, HzkBottomSinkDia, HzkBottomMholeDia,
                ' HzkBottomBoltHeadHeigth and HzkBottomBoltMateLen, and fills the bolt fields of
                ' ThisHzk with fixed values. In every row the head chamfer radius is one tenth of
                ' the head diameter, so 6.78 gives 0.678 and 23.67 gives 2.367.
                Select Case ThisBoltIndex
                    Case 0
                        R1 = 0.5 * HzkBottomHoleDia(0)
                        R2 = 0.5 * HzkBottomSinkDia(0)
                        BoltMRad = 0.5 * HzkBottomMholeDia(0)
                        ThisBoltName = "M4"
                        '机加孔的默认参数数据
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(0)
                        ThisHzk.BoltDia = 4.0R
                        ThisHzk.BoltHeadDia = 6.78R
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(0)
                        ThisHzk.BoltHead_chmR = 0.678R
                        ThisHzk.Bolt_sLen = 1.4
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(0)
                    Case 1
                        R1 = 0.5 * HzkBottomHoleDia(1)
                        R2 = 0.5 * HzkBottomSinkDia(1)
                        BoltMRad = 0.5 * HzkBottomMholeDia(1)
                        ThisBoltName = "M6"
                        '机加孔的默认参数数据
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(1)
                        ThisHzk.BoltDia = 6
                        ThisHzk.BoltHeadDia = 9.78R
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(1)
                        ThisHzk.BoltHead_chmR = 0.978R
                        ThisHzk.Bolt_sLen = 2.0
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(1)
                    Case 2
                        R1 = 0.5 * HzkBottomHoleDia(2)
                        R2 = 0.5 * HzkBottomSinkDia(2)
                        BoltMRad = 0.5 * HzkBottomMholeDia(2)
                        ThisBoltName = "M8"
                        '机加孔的默认参数数据
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(2)
                        ThisHzk.BoltDia = 8
                        ThisHzk.BoltHeadDia = 12.73R
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(2)
                        ThisHzk.BoltHead_chmR = 1.273R
                        ThisHzk.Bolt_sLen = 2.5
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(2)
                    Case 3
                        R1 = 0.5 * HzkBottomHoleDia(3)
                        R2 = 0.5 * HzkBottomSinkDia(3)
                        BoltMRad = 0.5 * HzkBottomMholeDia(3)
                        ThisBoltName = "M10"
                        '机加孔的默认参数数据
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(3)
                        ThisHzk.BoltDia = 10
                        ThisHzk.BoltHeadDia = 15.73R
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(3)
                        ThisHzk.BoltHead_chmR = 1.573R
                        ThisHzk.Bolt_sLen = 3
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(3)
                    Case 4
                        R1 = 0.5 * HzkBottomHoleDia(4)
                        R2 = 0.5 * HzkBottomSinkDia(4)
                        BoltMRad = 0.5 * HzkBottomMholeDia(4)
                        ThisBoltName = "M12"
                        '机加孔的默认参数数据
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(4)
                        ThisHzk.BoltDia = 12
                        ThisHzk.BoltHeadDia = 17.73R
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(4)
                        ThisHzk.BoltHead_chmR = 1.773R
                        ThisHzk.Bolt_sLen = 3.5
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(4)
                    Case 5
                        R1 = 0.5 * HzkBottomHoleDia(5)
                        R2 = 0.5 * HzkBottomSinkDia(5)
                        BoltMRad = 0.5 * HzkBottomMholeDia(5)
                        ThisBoltName = "M16"
                        '机加孔的默认参数数据
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(5)
                        ThisHzk.BoltDia = 16
                        ThisHzk.BoltHeadDia = 23.67R
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(5)
                        ThisHzk.BoltHead_chmR = 2.367R
                        ThisHzk.Bolt_sLen = 4
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(5)
                End Select
            Else
                ' In width-based mode, Select Case True runs the first Case that is true, so
                ' Hzk_Width_Div(0) to (4) act as exclusive upper limits checked in order. A width
                ' below Hzk_Width_Div(0) gets row 0, and a width exactly on a limit moves to the
                ' next row. ThisBoltIndex is set in each Case so the row written back matches the
                ' row used.
                Select Case True
                    Case ThisHzk.Width < Hzk_Width_Div(0)
                        R1 = 0.5 * HzkBottomHoleDia(0)
                        R2 = 0.5 * HzkBottomSinkDia(0)
                        BoltMRad = 0.5 * HzkBottomMholeDia(0)
                        ThisBoltName = "M4"
                        ThisBoltIndex = 0
                        '机加孔的默认参数数据
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(0)
                        ThisHzk.BoltDia = 4.0R
                        ThisHzk.BoltHeadDia = 6.78R
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(0)
                        ThisHzk.BoltHead_chmR = 0.678R
                        ThisHzk.Bolt_sLen = 1.4
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(0)
                    Case (ThisHzk.Width >= Hzk_Width_Div(0)) And (ThisHzk.Width < Hzk_Width_Div(1))
                        R1 = 0.5 * HzkBottomHoleDia(1)
                        R2 = 0.5 * HzkBottomSinkDia(1)
                        BoltMRad = 0.5 * HzkBottomMholeDia(1)
                        ThisBoltName = "M6"
                        ThisBoltIndex = 1
                        '机加孔的默认参数数据
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(1)
                        ThisHzk.BoltDia = 6
                        ThisHzk.BoltHeadDia = 9.78R
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(1)
                        ThisHzk.BoltHead_chmR = 0.978R
                        ThisHzk.Bolt_sLen = 2.0
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(1)
                    Case (ThisHzk.Width >= Hzk_Width_Div(1)) And (ThisHzk.Width < Hzk_Width_Div(2))
                        R1 = 0.5 * HzkBottomHoleDia(2)
                        R2 = 0.5 * HzkBottomSinkDia(2)
                        BoltMRad = 0.5 * HzkBottomMholeDia(2)
                        ThisBoltName = "M8"
                        ThisBoltIndex = 2
                        '机加孔的默认参数数据
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(2)
                        ThisHzk.BoltDia = 8
                        ThisHzk.BoltHeadDia = 12.73R
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(2)
                        ThisHzk.BoltHead_chmR = 1.273R
                        ThisHzk.Bolt_sLen = 2.5
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(2)
                    Case (ThisHzk.Width >= Hzk_Width_Div(2)) And (ThisHzk.Width < Hzk_Width_Div(3))
                        R1 = 0.5 * HzkBottomHoleDia(3)
                        R2 = 0.5 * HzkBottomSinkDia(3)
                        BoltMRad = 0.5 * HzkBottomMholeDia(3)
                        ThisBoltName = "M10"
                        ThisBoltIndex = 3
                        '机加孔的默认参数数据
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(3)
                        ThisHzk.BoltDia = 10
                        ThisHzk.BoltHeadDia = 15.73R
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(3)
                        ThisHzk.BoltHead_chmR = 1.573R
                        ThisHzk.Bolt_sLen = 3
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(3)
                    Case (ThisHzk.Width >= Hzk_Width_Div(3)) And (ThisHzk.Width < Hzk_Width_Div(4))
                        R1 = 0.5 * HzkBottomHoleDia(4)
                        R2 = 0.5 * HzkBottomSinkDia(4)
                        BoltMRad = 0.5 * HzkBottomMholeDia(4)
                        ThisBoltName = "M12"
                        ThisBoltIndex = 4
                        '机加孔的默认参数数据
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(4)
                        ThisHzk.BoltDia = 12
                        ThisHzk.BoltHeadDia = 17.73R
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(4)
                        ThisHzk.BoltHead_chmR = 1.773R
                        ThisHzk.Bolt_sLen = 3.5
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(4)
                    ' Case Else catches every width that no earlier Case accepted, including
                    ' widths at or above Hzk_Width_Div(4), and uses the largest row.
                    Case Else
                        R1 = 0.5 * HzkBottomHoleDia(5)
                        R2 = 0.5 * HzkBottomSinkDia(5)
                        BoltMRad = 0.5 * HzkBottomMholeDia(5)
                        ThisBoltName = "M16"
                        ThisBoltIndex = 5
                        '机加孔的默认参数数据
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(5)
                        ThisHzk.BoltDia = 16
                        ThisHzk.BoltHeadDia = 23.67R
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(5)
                        ThisHzk.BoltHead_chmR = 2.367R
                        ThisHzk.Bolt_sLen = 4
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(5)
                End Select
            End If

            ' Writes the result back through the ByRef ThisHzk. After the call, HoleDia and
            ' HoleSinkDia hold twice R1 and twice R2, even when manual values were replaced by a
            ' table row.
            ThisHzk.HoleDia = 2 * R1
            ThisHzk.HoleSinkDia = 2 * R2
            ThisHzk.HoleBoltIndex = ThisBoltIndex

            ' RealLinkHoleSinkDist is the distance from the slot end to the first hole centre: the
            ' end clearance plus one R1. RealEndDist 6 and R1 4.5 give 10.5. HzkLineMovePosDist is
            ' the distance used when the first or last in-between circle is pulled toward an outer
            ' bolt hole in the brackets from 46 up.
            RealLinkHoleSinkDist = RealEndDist + R1
            HzkLineMovePosDist = R1 + R2 + Hzk_Hole_Distance_Sink '两个沉孔之间的圆弧条跳转的距离

            ' A manual count below 1 is raised to 1 and written back to ThisHzk. The brackets take
            ' HoleNumCount - 1 as the last index, so the smallest possible last index is 0, which
            ' the <= 0 checks catch before any division.
            If ThisHzk.HoleNumManu = True Then
                If ThisHzk.HoleNumCount <= 1 Then
                    ThisHzk.HoleNumCount = 1
                End If
            End If

            ' The final value becomes the AddStickHoleCount attribute. It is 2 after the one-hole
            ' bracket draws its two side circles, 1 after the 38 to 46 bracket adds its midpoint
            ' circle, and 0 in every other case.
            HzkMoveBasePointIndex = 0 '第一个点
            Select Case True
                ' Lengths under 38 normally get a single hole at mPt. With a manual count they get
                ' HoleNumCount holes spread evenly over the span between the two end clearances.
                Case Tmp_ArcLen_float < 38.0 '一个孔的情况
                    If ThisHzk.HoleNumManu Then '手动调整过孔的数量
                        RealLinkHoleSinkDist = RealEndDist + R1 '第一个孔与端头的距离
                        ' The span is the length less the end distance at both ends. Length 36,
                        ' RealEndDist 5 and R1 4 give RealLinkHoleSinkDist 9 and a span of 18. A
                        ' count of 3 then gives last index 2 and a spacing of 9 before
                        ' RoundLineHzkHoleDist is called.
                        RealArcLength = RealArcLength - 2.0 * RealLinkHoleSinkDist
                        HzkMoveLinkHolePointIndex = ThisHzk.HoleNumCount - 1
                        If HzkMoveLinkHolePointIndex <= 0 Then
                            TmpHoleDist = 0.0
                        Else
                            TmpHoleDist = RealArcLength / HzkMoveLinkHolePointIndex
                        End If
                        HzkAddHoleID = 0
                        ' Mode 1 is passed in the brackets where every loop position is a bolt
                        ' hole, and mode 2 where bolt holes alternate with in-between circles. The
                        ' loop then reads RealArcLength and TmpHoleDist as they stand after this
                        ' call.
                        RoundLineHzkHoleDist(1, HzkMoveLinkHolePointIndex, RealArcLength, TmpHoleDist)
                        ReDim mPoint(HzkMoveLinkHolePointIndex)
                        ' Centres start half a span before mPt and step TmpHoleDist along
                        ' ThisVect_L_to_R, and z is taken from mPt. Span 18 with spacing 9 puts
                        ' the holes at -9, 0 and +9 from mPt. A count of 1 gives spacing 0, so the
                        ' only hole sits half a span before mPt.
                        For HzkHoleIndex = 0 To HzkMoveLinkHolePointIndex
                            ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                            ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                            ThisP(2) = mPt(2)
                            ' HzkLinkMoveTotalIndex advances with the hole index, so it ends equal
                            ' to the last index, which matches the size ReDim gave to mPoint.
                            HzkLinkMoveTotalIndex += 1
                            mPoint(HzkLinkMoveTotalIndex).x = ThisP(0)
                            mPoint(HzkLinkMoveTotalIndex).y = ThisP(1)
                            mPoint(HzkLinkMoveTotalIndex).z = ThisP(2)
                            ' Each bolt hole is three concentric circles at one centre: R1 as kind
                            ' 0, R2 as kind 1 and BoltMRad as kind 3. Each circle's tag is saved
                            ' under its own link name with the hole index.
                            CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 0, HzkHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkSinkCenLinkName, HzkHoleIndex)
                            CreateCircleFromWcsPt(ThisP, R2, ThisHzk.HzkLayer, 1, HzkHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName, HzkHoleIndex)
                            CreateCircleFromWcsPt(ThisP, BoltMRad, ThisHzk.HzkLayer, 3, HzkHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkMholeCenLinkName, HzkHoleIndex)
                            ' The centre is also stored as three attributes named
                            ' AttribLocalCptStr_X, _Y or _Z plus the hole index, formatted with
                            ' the current culture. Update.Option.Later defers the model update.
                            TheHzkAttribInfo.Title = AttribLocalCptStr_X & HzkHoleIndex.ToString
                            TheHzkAttribInfo.StringValue = ThisP(0).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Y & HzkHoleIndex.ToString
                            TheHzkAttribInfo.StringValue = ThisP(1).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Z & HzkHoleIndex.ToString
                            TheHzkAttribInfo.StringValue = ThisP(2).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        Next
                        ' When a For loop completes, VB leaves the counter one past its end value,
                        ' so HzkHoleIndex - 1 is the last hole index: 2 for three holes. In this
                        ' branch all four link names receive that index, HZK_HOLE_2 included.
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkSinkCenLinkName, HzkHoleIndex - 1)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName, HzkHoleIndex - 1)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName2, HzkHoleIndex - 1)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkMholeCenLinkName, HzkHoleIndex - 1)
                    Else '生成一个普通孔
                        ' Without a manual count, the single hole is drawn at mPt itself. The span
                        ' is still computed and kept in TmpHoleDist, but HzkMoveLinkHolePointIndex
                        ' 0 makes the TwoHoleDist attribute "0.0".
                        RealLinkHoleSinkDist = RealEndDist + R1  '第一个孔与端头的距离
                        RealArcLength = RealArcLength - 2.0 * RealLinkHoleSinkDist
                        TmpHoleDist = RealArcLength
                        HzkMoveLinkHolePointIndex = 0
                        HzkAddHoleID = 0
                        ' mPoint gets one slot, so the stored point list holds mPt alone.
                        ReDim mPoint(HzkMoveLinkHolePointIndex)
                        ThisP(0) = mPt(0)
                        ThisP(1) = mPt(1)
                        ThisP(2) = mPt(2)
                        HzkLinkMoveTotalIndex += 1
                        mPoint(HzkLinkMoveTotalIndex).x = ThisP(0)
                        mPoint(HzkLinkMoveTotalIndex).y = ThisP(1)
                        mPoint(HzkLinkMoveTotalIndex).z = ThisP(2)
                        '创建 R1 R2 R3 三个孔，并记录绑定信息，后续移动不在方便求，不予处理
                        CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 0, 0, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkSinkCenLinkName, 0)
                        CreateCircleFromWcsPt(ThisP, R2, ThisHzk.HzkLayer, 1, 0, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName, 0)
                        CreateCircleFromWcsPt(ThisP, BoltMRad, ThisHzk.HzkLayer, 3, 0, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkMholeCenLinkName, 0)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_X & "0"
                        TheHzkAttribInfo.StringValue = ThisP(0).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_Y & "0"
                        TheHzkAttribInfo.StringValue = ThisP(1).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_Z & "0"
                        TheHzkAttribInfo.StringValue = ThisP(2).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        ' The all-index record for the single-hole case is written with 0.
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkSinkCenLinkName, 0)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName, 0)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkMholeCenLinkName, 0)
                    End If

                    '追加一个孔，默认整圆
                    If ThisHzk.HoleAddUsed And (HZK_Data_Index = 0) Then '第一排这种圆弧槽有一个值为孔的特殊情况，需要追加一个孔
                        HzkMoveBasePointIndex = 1

                        ' ThisHoleMoveLinkLen is the sideways shift from the centre line that
                        ' leaves HoleAddDist between the circle and the slot edge. It is clamped
                        ' at 0, so narrow slots keep these circles on the centre line. Width 20,
                        ' R1 4 and HoleAddDist 3 give 3.
                        ThisHoleMoveLinkLen = 0.5 * ThisHzk.Width - R1 - ThisHzk.HoleAddDist
                        If ThisHoleMoveLinkLen < 0 Then ThisHoleMoveLinkLen = 0

                        ' TmpArcLen is the signed length taken before Abs, corrected for the end
                        ' angle. It loses (R1 + HoleAddDist) times the tangent and gains
                        ' CornerRadius times the sine. At angle 0 both terms vanish and the length
                        ' is unchanged. A negative original length reverses the along-slot offsets
                        ' below.
                        TmpArcLen = TmpArcLen - (R1 + ThisHzk.HoleAddDist) * Tan(Dleft_Right_Angle * PiDivBy180) +
                                    ThisHzk.CornerRadius * Sin(Dleft_Right_Angle * PiDivBy180)
                        ' vAdd is a copy so that Rot_z can turn it in place without touching
                        ' ThisVect_L_to_R. After the half-pi turn it is the direction the sideways
                        ' shift follows.
                        Dim vAdd(2) As Double
                        vAdd(0) = ThisVect_L_to_R(0)
                        vAdd(1) = ThisVect_L_to_R(1)
                        vAdd(2) = ThisVect_L_to_R(2)
                        ' The first extra centre lies half of (TmpArcLen - 2 × (R1 + HoleAddDist))
                        ' toward the right end, then ThisHoleMoveLinkLen along vAdd. At angle 0,
                        ' TmpArcLen 30, R1 4, HoleAddDist 3 and Width 20 place it 8 along and 3
                        ' across from mPt.
                        ThisP(0) = mPt(0) + 0.5 * (TmpArcLen - 2.0 * (R1 + ThisHzk.HoleAddDist)) * ThisVect_L_to_R(0)
                        ThisP(1) = mPt(1) + 0.5 * (TmpArcLen - 2.0 * (R1 + ThisHzk.HoleAddDist)) * ThisVect_L_to_R(1)
                        ThisP(2) = mPt(2)
                        Rot_z(vAdd, 0.5 * PI)
                        ThisP(0) = ThisP(0) + ThisHoleMoveLinkLen * vAdd(0)
                        ThisP(1) = ThisP(1) + ThisHoleMoveLinkLen * vAdd(1)
                        ThisP(2) = ThisP(2)
                        CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, 0, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, 0)

                        ' Before the second centre is placed, the length shrinks by four times the
                        ' sideways shift times the tangent, so on angled ends the left circle
                        ' moves further inward. At angle 0 nothing changes and the second circle
                        ' mirrors the first through mPt: 8 back and 3 to the other side.
                        TmpArcLen = TmpArcLen - 4.0 * ThisHoleMoveLinkLen * Tan(Dleft_Right_Angle * PiDivBy180)

                        HzkMoveBasePointIndex = 2
                        ThisP(0) = mPt(0) - 0.5 * (TmpArcLen - 2.0 * (R1 + ThisHzk.HoleAddDist)) * ThisVect_L_to_R(0)
                        ThisP(1) = mPt(1) - 0.5 * (TmpArcLen - 2.0 * (R1 + ThisHzk.HoleAddDist)) * ThisVect_L_to_R(1)
                        ThisP(2) = mPt(2)
                        ThisP(0) = ThisP(0) - ThisHoleMoveLinkLen * vAdd(0)
                        ThisP(1) = ThisP(1) - ThisHoleMoveLinkLen * vAdd(1)
                        ThisP(2) = ThisP(2)
                        CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, 1, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, 1)
                        ' Only the second extra circle's tag is recorded as the HZK_HOLE_2
                        ' all-index entry, with last index 1.
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName2, 1)

                    End If
                ' Lengths from 38 up to 46 get two bolt holes. DbStickPt1 and DbStickPt2 start at
                ' mPt and only the automatic diagonal path moves them, so in the manual path the
                ' midpoint circle drawn at the end of this bracket sits on mPt.
                Case (Tmp_ArcLen_float >= 38.0) And (Tmp_ArcLen_float < 46.0)
                    Dim DbStickPt1(2) As Double
                    Dim DbStickPt2(2) As Double
                    ' The manual count uses the same evenly spread, bolt-holes-only layout as the
                    ' one-hole bracket.
                    If ThisHzk.HoleNumManu Then
                        DbStickPt1(0) = mPt(0)
                        DbStickPt1(1) = mPt(1)
                        DbStickPt1(2) = mPt(2)
                        DbStickPt2(0) = mPt(0)
                        DbStickPt2(1) = mPt(1)
                        DbStickPt2(2) = mPt(2)
                        RealLinkHoleSinkDist = RealEndDist + R1 '第一个孔与端头的距离
                        RealArcLength = RealArcLength - 2.0 * RealLinkHoleSinkDist
                        HzkMoveLinkHolePointIndex = ThisHzk.HoleNumCount - 1
                        If HzkMoveLinkHolePointIndex <= 0 Then
                            TmpHoleDist = 0.0
                        Else
                            TmpHoleDist = RealArcLength / HzkMoveLinkHolePointIndex
                        End If
                        HzkAddHoleID = 0
                        RoundLineHzkHoleDist(1, HzkMoveLinkHolePointIndex, RealArcLength, TmpHoleDist)
                        ReDim mPoint(HzkMoveLinkHolePointIndex)
                        ' Every position is a bolt hole here, so the attribute titles and the link
                        ' indices both use HzkHoleIndex.
                        For HzkHoleIndex = 0 To HzkMoveLinkHolePointIndex
                            ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                            ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                            ThisP(2) = mPt(2)
                            HzkLinkMoveTotalIndex += 1
                            mPoint(HzkLinkMoveTotalIndex).x = ThisP(0)
                            mPoint(HzkLinkMoveTotalIndex).y = ThisP(1)
                            mPoint(HzkLinkMoveTotalIndex).z = ThisP(2)
                            CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 0, HzkHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkSinkCenLinkName, HzkHoleIndex)
                            CreateCircleFromWcsPt(ThisP, R2, ThisHzk.HzkLayer, 1, HzkHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName, HzkHoleIndex)
                            CreateCircleFromWcsPt(ThisP, BoltMRad, ThisHzk.HzkLayer, 3, HzkHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkMholeCenLinkName, HzkHoleIndex)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_X & HzkHoleIndex.ToString
                            TheHzkAttribInfo.StringValue = ThisP(0).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Y & HzkHoleIndex.ToString
                            TheHzkAttribInfo.StringValue = ThisP(1).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Z & HzkHoleIndex.ToString
                            TheHzkAttribInfo.StringValue = ThisP(2).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        Next
                        ' HzkHoleIndex - 1 is again the last hole index. Only HZK_HOLE_0, _1 and
                        ' _3 get a record in this branch, since no kind 2 circle is drawn.
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkSinkCenLinkName, HzkHoleIndex - 1)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName, HzkHoleIndex - 1)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkMholeCenLinkName, HzkHoleIndex - 1)
                    Else
                        ' The automatic layout fixes last index 1, which means two holes.
                        ' TmpHoleDist is the whole span, so the in-line pair sits at both ends of
                        ' it: span 20 gives -10 and +10 from mPt.
                        RealLinkHoleSinkDist = RealEndDist + R1 '第一个孔与端头的距离
                        RealArcLength = RealArcLength - 2.0 * RealLinkHoleSinkDist
                        TmpHoleDist = RealArcLength
                        HzkMoveLinkHolePointIndex = 1 '两个孔
                        HzkAddHoleID = 0

                        ' RoundLineHzkHoleDist runs before either sub-path. Only the in-line loop
                        ' places holes from RealArcLength and TmpHoleDist, but TmpHoleDist also
                        ' feeds the TwoHoleDist attribute in both sub-paths.
                        RoundLineHzkHoleDist(1, HzkMoveLinkHolePointIndex, RealArcLength, TmpHoleDist)

                        ' This is the room left across the slot beside a hole. For example,
                        ' Width 30, R1 4.5 and RealEndDist 10 give 0.5. It is clamped at 0 and
                        ' is only computed in this bracket, so every other bracket writes 0 to
                        ' DranoTix_HzkTapHoleRadMoveDist.
                        TapHoleRadMoveDist = 0.5 * ThisHzk.Width - R1 - RealEndDist
                        If TapHoleRadMoveDist < 0.0 Then '平板的宽度太小，采用尽可能大的螺栓
                            TapHoleRadMoveDist = 0.0
                        End If

                        ' tVecL2R is a turned copy of ThisVect_L_to_R. The diagonal path below
                        ' resets it and turns it again, so its shift direction comes from a single
                        ' Rot_z turn, not two.
                        Dim tVecL2R(2) As Double
                        tVecL2R(0) = ThisVect_L_to_R(0)
                        tVecL2R(1) = ThisVect_L_to_R(1)
                        tVecL2R(2) = ThisVect_L_to_R(2)
                        Rot_z(tVecL2R, 0.5 * PI)

                        ' With HoleAddUsed on the first row, the two bolt holes are not placed in
                        ' line. They go to the same diagonal spots as the one-hole bracket's extra
                        ' circles, but with HoleEndDist in place of HoleAddDist, and each gets the
                        ' full R1, R2 and BoltMRad set as indices 0 and 1. Their centres go to
                        ' DbStickPt1 and DbStickPt2, not to mPoint, so HzkLinkMoveTotalIndex stays
                        ' -1.
                        If ThisHzk.HoleAddUsed And (HZK_Data_Index = 0) Then
                            HzkMoveBasePointIndex = 1 '第一个点
                            ' This sideways shift keeps HoleEndDist between the circle and the
                            ' slot edge and is clamped at 0. Width 30, R1 4.5 and HoleEndDist 8
                            ' give 2.5.
                            ThisHoleMoveLinkLen = 0.5 * ThisHzk.Width - R1 - ThisHzk.HoleEndDist
                            If ThisHoleMoveLinkLen < 0 Then ThisHoleMoveLinkLen = 0.0

                            TmpArcLen = TmpArcLen - (R1 + ThisHzk.HoleEndDist) * Tan(Dleft_Right_Angle * PiDivBy180) +
                                        ThisHzk.CornerRadius * Sin(Dleft_Right_Angle * PiDivBy180)
                            tVecL2R(0) = ThisVect_L_to_R(0)
                            tVecL2R(1) = ThisVect_L_to_R(1)
                            tVecL2R(2) = ThisVect_L_to_R(2)
                            ' The along-slot offset is half of (TmpArcLen - 2 × (R1 +
                            ' HoleEndDist)). At angle 0, TmpArcLen 42, R1 4.5 and HoleEndDist 8
                            ' give 8.5, so this hole sits 8.5 right of and 2.5 across from mPt.
                            ThisP(0) = mPt(0) + 0.5 * (TmpArcLen - 2.0 * (R1 + ThisHzk.HoleEndDist)) * ThisVect_L_to_R(0)
                            ThisP(1) = mPt(1) + 0.5 * (TmpArcLen - 2.0 * (R1 + ThisHzk.HoleEndDist)) * ThisVect_L_to_R(1)
                            ThisP(2) = mPt(2)
                            Rot_z(tVecL2R, 0.5 * PI)
                            ThisP(0) = ThisP(0) + ThisHoleMoveLinkLen * tVecL2R(0)
                            ThisP(1) = ThisP(1) + ThisHoleMoveLinkLen * tVecL2R(1)
                            ThisP(2) = ThisP(2)
                            ' The centre is saved for the midpoint circle that is drawn after both
                            ' sub-paths of this bracket.
                            DbStickPt1(0) = ThisP(0)
                            DbStickPt1(1) = ThisP(1)
                            DbStickPt1(2) = ThisP(2)
                            CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 0, 0, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkSinkCenLinkName, 0)
                            CreateCircleFromWcsPt(ThisP, R2, ThisHzk.HzkLayer, 1, 0, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName, 0)
                            CreateCircleFromWcsPt(ThisP, BoltMRad, ThisHzk.HzkLayer, 3, 0, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkMholeCenLinkName, 0)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_X & "0"
                            TheHzkAttribInfo.StringValue = ThisP(0).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Y & "0"
                            TheHzkAttribInfo.StringValue = ThisP(1).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Z & "0"
                            TheHzkAttribInfo.StringValue = ThisP(2).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)

                            ' The second hole mirrors the first through mPt at angle 0. On angled
                            ' ends, TmpArcLen first shrinks by four times the shift times the
                            ' tangent.
                            TmpArcLen = TmpArcLen - 4.0 * ThisHoleMoveLinkLen * Tan(Dleft_Right_Angle * PiDivBy180)

                            HzkMoveBasePointIndex = 2
                            ThisP(0) = mPt(0) - 0.5 * (TmpArcLen - 2.0 * (R1 + ThisHzk.HoleEndDist)) * ThisVect_L_to_R(0)
                            ThisP(1) = mPt(1) - 0.5 * (TmpArcLen - 2.0 * (R1 + ThisHzk.HoleEndDist)) * ThisVect_L_to_R(1)
                            ThisP(2) = mPt(2)
                            ThisP(0) = ThisP(0) - ThisHoleMoveLinkLen * tVecL2R(0)
                            ThisP(1) = ThisP(1) - ThisHoleMoveLinkLen * tVecL2R(1)
                            ThisP(2) = ThisP(2)
                            DbStickPt2(0) = ThisP(0)
                            DbStickPt2(1) = ThisP(1)
                            DbStickPt2(2) = ThisP(2)
                            CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 0, 1, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkSinkCenLinkName, 1)
                            CreateCircleFromWcsPt(ThisP, R2, ThisHzk.HzkLayer, 1, 1, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName, 1)
                            CreateCircleFromWcsPt(ThisP, BoltMRad, ThisHzk.HzkLayer, 3, 1, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkMholeCenLinkName, 1)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_X & "1"
                            TheHzkAttribInfo.StringValue = ThisP(0).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Y & "1"
                            TheHzkAttribInfo.StringValue = ThisP(1).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Z & "1"
                            TheHzkAttribInfo.StringValue = ThisP(2).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)

                        Else
                            ' This is the plain in-line pair. Positions 0 and 1 sit at the span
                            ' ends, each gets three circles and X/Y/Z attributes, and both centres
                            ' are stored in mPoint.
                            ReDim mPoint(HzkMoveLinkHolePointIndex)
                            For HzkHoleIndex = 0 To HzkMoveLinkHolePointIndex
                                ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                HzkLinkMoveTotalIndex += 1
                                mPoint(HzkLinkMoveTotalIndex).x = ThisP(0)
                                mPoint(HzkLinkMoveTotalIndex).y = ThisP(1)
                                mPoint(HzkLinkMoveTotalIndex).z = ThisP(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 0, HzkHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkSinkCenLinkName, HzkHoleIndex)
                                CreateCircleFromWcsPt(ThisP, R2, ThisHzk.HzkLayer, 1, HzkHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName, HzkHoleIndex)
                                CreateCircleFromWcsPt(ThisP, BoltMRad, ThisHzk.HzkLayer, 3, HzkHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkMholeCenLinkName, HzkHoleIndex)
                                TheHzkAttribInfo.Title = AttribLocalCptStr_X & HzkHoleIndex.ToString
                                TheHzkAttribInfo.StringValue = ThisP(0).ToString
                                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                                TheHzkAttribInfo.Title = AttribLocalCptStr_Y & HzkHoleIndex.ToString
                                TheHzkAttribInfo.StringValue = ThisP(1).ToString
                                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                                TheHzkAttribInfo.Title = AttribLocalCptStr_Z & HzkHoleIndex.ToString
                                TheHzkAttribInfo.StringValue = ThisP(2).ToString
                                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            Next
                        End If
                        ' Both automatic sub-paths record index 1 as the last hole for HZK_HOLE_0,
                        ' _1 and _3. In either case tTag is the BoltMRad circle of the second
                        ' hole.
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkSinkCenLinkName, 1)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName, 1)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkMholeCenLinkName, 1)

                    End If

                    '追加一个孔，默认整圆
                    If ThisHzk.HoleAddUsed And (HZK_Data_Index = 0) Then '第一排这种圆弧槽有一个值为孔的特殊情况，需要追加一个孔

                        HzkMoveBasePointIndex = 1
                        ThisP(0) = 0.5 * (DbStickPt1(0) + DbStickPt2(0))
                        ThisP(1) = 0.5 * (DbStickPt1(1) + DbStickPt2(1))
                        ThisP(2) = 0.5 * (DbStickPt1(2) + DbStickPt2(2))
                        CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 4, 0, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkDPPointLinkName, 0)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkDPPointLinkName, 0)
                    End If
                ' From 46 up to Hzk_Hole_Distance_Delat, the layout alternates over 2 × last index
                ' + 1 positions spaced TmpHoleDist apart. Bolt holes take the even positions and a
                ' kind 2 R1 circle takes each odd position between them.
                Case (Tmp_ArcLen_float >= 46.0) And (Tmp_ArcLen_float < Hzk_Hole_Distance_Delat) '2个孔的情况
                    If ThisHzk.HoleNumManu Then
                        ' RealLinkHoleSinkDist is not recomputed here; the value set after the
                        ' bolt row was chosen is used. Dividing the span by 2 × last index gives
                        ' the step from a bolt hole to its neighbour. Span 100 with a count of 3
                        ' gives last index 2 and step 25: bolt holes at -50, 0 and 50 and
                        ' in-between circles at -25 and 25, before rounding.
                        RealArcLength = RealArcLength - 2.0 * RealLinkHoleSinkDist
                        HzkMoveLinkHolePointIndex = ThisHzk.HoleNumCount - 1
                        If HzkMoveLinkHolePointIndex <= 0 Then
                            TmpHoleDist = 0.0
                        Else
                            TmpHoleDist = RealArcLength / (2 * HzkMoveLinkHolePointIndex)
                        End If
                        ' HzkAddHoleID equals the last index, which is also the number of
                        ' in-between circles drawn. It becomes the StickHoleCount attribute, and
                        ' when it is 1 or more it doubles TmpHoleDist for the TwoHoleDist
                        ' attribute.
                        HzkAddHoleID = HzkMoveLinkHolePointIndex
                        RoundLineHzkHoleDist(2, HzkMoveLinkHolePointIndex, RealArcLength, TmpHoleDist)
                        ReDim mPoint(HzkMoveLinkHolePointIndex)
                        ' HzkBoltHoleIndex counts positions, not bolt holes. It steps once for
                        ' each bolt hole and once more for each in-between circle, so in the link
                        ' data bolt holes get even indices and the circles odd ones. The X/Y/Z
                        ' attributes use the bolt-hole number HzkHoleIndex instead.
                        HzkBoltHoleIndex = -1
                        For HzkHoleIndex = 0 To HzkMoveLinkHolePointIndex
                            HzkBoltHoleIndex += 1
                            ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                            ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                            ThisP(2) = mPt(2)
                            ' mPoint receives only bolt-hole centres, not the in-between circles,
                            ' so it ends with last index + 1 entries.
                            HzkLinkMoveTotalIndex += 1
                            mPoint(HzkLinkMoveTotalIndex).x = ThisP(0)
                            mPoint(HzkLinkMoveTotalIndex).y = ThisP(1)
                            mPoint(HzkLinkMoveTotalIndex).z = ThisP(2)
                            CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 0, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                            CreateCircleFromWcsPt(ThisP, R2, ThisHzk.HzkLayer, 1, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                            CreateCircleFromWcsPt(ThisP, BoltMRad, ThisHzk.HzkLayer, 3, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_X & HzkHoleIndex.ToString
                            TheHzkAttribInfo.StringValue = ThisP(0).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Y & HzkHoleIndex.ToString
                            TheHzkAttribInfo.StringValue = ThisP(1).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Z & HzkHoleIndex.ToString
                            TheHzkAttribInfo.StringValue = ThisP(2).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            ' No in-between circle follows the last bolt hole. After the loop,
                            ' HzkBoltHoleIndex therefore equals 2 × last index, the value recorded
                            ' as the last index for all four link names.
                            If HzkHoleIndex < HzkMoveLinkHolePointIndex Then
                                HzkBoltHoleIndex += 1
                                ' When there are at least two gaps and the end distance is under
                                ' half a step, the first in-between circle is pulled to a fixed
                                ' distance from the first bolt hole instead of sitting half a gap
                                ' away. The ElseIf does the same just before the last bolt hole.
                                ' Only these two circles can move; the middle ones keep their odd
                                ' positions.
                                If (HzkHoleIndex = 0) And (HzkMoveLinkHolePointIndex <> 1) And (RealLinkHoleSinkDist < 0.5 * TmpHoleDist) Then
                                    ' The first bolt hole sits at minus half the span, so this
                                    ' centre lies HzkLineMovePosDist beyond it. With span 100 and
                                    ' HzkLineMovePosDist 14, it lands at -36 instead of -25.
                                    ThisP(0) = mPt(0) + (HzkLineMovePosDist - 0.5 * RealArcLength) * ThisVect_L_to_R(0)
                                    ThisP(1) = mPt(1) + (HzkLineMovePosDist - 0.5 * RealArcLength) * ThisVect_L_to_R(1)
                                    ThisP(2) = mPt(2)
                                    CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                    SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                                ElseIf (HzkHoleIndex = HzkMoveLinkHolePointIndex - 1) And (HzkMoveLinkHolePointIndex <> 1) And (RealLinkHoleSinkDist < 0.5 * TmpHoleDist) Then
                                    ' This mirrors the case above: the circle lies
                                    ' HzkLineMovePosDist short of the last bolt hole at plus half
                                    ' the span, so in the same example it lands at 36 instead of
                                    ' 25.
                                    ThisP(0) = mPt(0) + (0.5 * RealArcLength - HzkLineMovePosDist) * ThisVect_L_to_R(0)
                                    ThisP(1) = mPt(1) + (0.5 * RealArcLength - HzkLineMovePosDist) * ThisVect_L_to_R(1)
                                    ThisP(2) = mPt(2)
                                    CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                    SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                                Else
                                    ' Every other in-between circle keeps its odd step position,
                                    ' exactly midway between the bolt holes on either side.
                                    ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                                    ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                                    ThisP(2) = mPt(2)
                                    CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                    SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                                End If
                            End If
                        Next HzkHoleIndex
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
                    Else
                        ' Automatic mode in this bracket fixes two bolt holes with one circle
                        ' exactly midway. Span 40 gives step 20, bolt holes at -20 and +20, and
                        ' the kind 2 circle at mPt. The end-pull rule of the manual path is not
                        ' applied here.
                        RealArcLength = RealArcLength - 2.0 * RealLinkHoleSinkDist
                        HzkMoveLinkHolePointIndex = 1
                        HzkAddHoleID = 1
                        If ThisHzk.HoleNumManu Then HzkMoveLinkHolePointIndex = ThisHzk.HoleNumCount - 1
                        If HzkMoveLinkHolePointIndex <= 0 Then
                            TmpHoleDist = 0.0
                        Else
                            TmpHoleDist = RealArcLength / (2 * HzkMoveLinkHolePointIndex)
                        End If
                        HzkAddHoleID = HzkMoveLinkHolePointIndex
                        ' Mode 2 tells RoundLineHzkHoleDist that the layout alternates, as in
                        ' every bracket from 46 up.
                        RoundLineHzkHoleDist(2, HzkMoveLinkHolePointIndex, RealArcLength, TmpHoleDist)
                        ReDim mPoint(HzkMoveLinkHolePointIndex)
                        HzkBoltHoleIndex = -1
                        For HzkHoleIndex = 0 To HzkMoveLinkHolePointIndex
                            HzkBoltHoleIndex += 1
                            ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                            ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                            ThisP(2) = mPt(2)
                            HzkLinkMoveTotalIndex += 1
                            mPoint(HzkLinkMoveTotalIndex).x = ThisP(0)
                            mPoint(HzkLinkMoveTotalIndex).y = ThisP(1)
                            mPoint(HzkLinkMoveTotalIndex).z = ThisP(2)
                            CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 0, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                            CreateCircleFromWcsPt(ThisP, R2, ThisHzk.HzkLayer, 1, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                            CreateCircleFromWcsPt(ThisP, BoltMRad, ThisHzk.HzkLayer, 3, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                            SaveHzkHoleLinkData(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_X & HzkHoleIndex.ToString
                            TheHzkAttribInfo.StringValue = ThisP(0).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Y & HzkHoleIndex.ToString
                            TheHzkAttribInfo.StringValue = ThisP(1).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Z & HzkHoleIndex.ToString
                            TheHzkAttribInfo.StringValue = ThisP(2).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            If HzkHoleIndex < HzkMoveLinkHolePointIndex Then
                                HzkBoltHoleIndex += 1
                                ' Here the in-between circle always takes the next odd position,
                                ' midway between the two bolt holes.
                                ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            End If
                        Next HzkHoleIndex
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                        SaveHzkHoleAllIndexLinkDate(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
                    End If
                ' From Hzk_Hole_Distance_Delat to twice that value, the default is three bolt
                ' holes (last index 2) with two in-between circles. The placement and the end-pull
                ' rule match the manual path of the previous bracket.
                Case (Tmp_ArcLen_float >= Hzk_Hole_Distance_Delat) And (Tmp_ArcLen_float < 2 * Hzk_Hole_Distance_Delat) '3个孔的情况
                    RealArcLength = RealArcLength - 2.0 * RealLinkHoleSinkDist
                    HzkMoveLinkHolePointIndex = 2
                    ' A manual count replaces the default last index, as in every bracket from
                    ' here up. The clamp near the top keeps that index at 0 or more.
                    If ThisHzk.HoleNumManu Then HzkMoveLinkHolePointIndex = ThisHzk.HoleNumCount - 1
                    If HzkMoveLinkHolePointIndex <= 0 Then
                        TmpHoleDist = 0.0
                    Else
                        ' Span 150 with the default count gives step 37.5: bolt holes at -75, 0
                        ' and 75, and in-between circles at -37.5 and 37.5 unless the end-pull
                        ' rule moves them.
                        TmpHoleDist = RealArcLength / (2 * HzkMoveLinkHolePointIndex)
                    End If
                    HzkAddHoleID = HzkMoveLinkHolePointIndex
                    RoundLineHzkHoleDist(2, HzkMoveLinkHolePointIndex, RealArcLength, TmpHoleDist)
                    ReDim mPoint(HzkMoveLinkHolePointIndex)
                    HzkBoltHoleIndex = -1
                    For HzkHoleIndex = 0 To HzkMoveLinkHolePointIndex
                        HzkBoltHoleIndex += 1
                        ' Positions come from the position counter, so bolt hole k lies 2k steps
                        ' from the span start.
                        ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                        ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                        ThisP(2) = mPt(2)
                        HzkLinkMoveTotalIndex += 1
                        mPoint(HzkLinkMoveTotalIndex).x = ThisP(0)
                        mPoint(HzkLinkMoveTotalIndex).y = ThisP(1)
                        mPoint(HzkLinkMoveTotalIndex).z = ThisP(2)
                        CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 0, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                        CreateCircleFromWcsPt(ThisP, R2, ThisHzk.HzkLayer, 1, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                        CreateCircleFromWcsPt(ThisP, BoltMRad, ThisHzk.HzkLayer, 3, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_X & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(0).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_Y & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(1).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_Z & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(2).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        If HzkHoleIndex < HzkMoveLinkHolePointIndex Then
                            HzkBoltHoleIndex += 1
                            If (HzkHoleIndex = 0) And (HzkMoveLinkHolePointIndex <> 1) And (RealLinkHoleSinkDist < 0.5 * TmpHoleDist) Then
                                ThisP(0) = mPt(0) + (HzkLineMovePosDist - 0.5 * RealArcLength) * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) + (HzkLineMovePosDist - 0.5 * RealArcLength) * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            ElseIf (HzkHoleIndex = HzkMoveLinkHolePointIndex - 1) And (HzkMoveLinkHolePointIndex <> 1) And (RealLinkHoleSinkDist < 0.5 * TmpHoleDist) Then
                                ThisP(0) = mPt(0) + (0.5 * RealArcLength - HzkLineMovePosDist) * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) + (0.5 * RealArcLength - HzkLineMovePosDist) * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            Else
                                ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            End If
                        End If
                    Next HzkHoleIndex
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
                ' From two to three times Hzk_Hole_Distance_Delat there are four bolt holes (last
                ' index 3) and three in-between circles. Only the first and last of those circles
                ' can be pulled toward the outer bolt holes; the middle one stays at position 3.
                Case (Tmp_ArcLen_float >= 2 * Hzk_Hole_Distance_Delat) And (Tmp_ArcLen_float < 3 * Hzk_Hole_Distance_Delat) '4个孔的情况
                    RealArcLength = RealArcLength - 2.0 * RealLinkHoleSinkDist
                    HzkMoveLinkHolePointIndex = 3
                    If ThisHzk.HoleNumManu Then HzkMoveLinkHolePointIndex = ThisHzk.HoleNumCount - 1
                    If HzkMoveLinkHolePointIndex <= 0 Then
                        TmpHoleDist = 0.0
                    Else
                        ' With a manual count of 1, the last index is 0 and the step is 0. The
                        ' loop then draws one bolt hole half a span before mPt and no in-between
                        ' circle.
                        TmpHoleDist = RealArcLength / (2 * HzkMoveLinkHolePointIndex)
                    End If
                    HzkAddHoleID = HzkMoveLinkHolePointIndex
                    RoundLineHzkHoleDist(2, HzkMoveLinkHolePointIndex, RealArcLength, TmpHoleDist)
                    ReDim mPoint(HzkMoveLinkHolePointIndex)
                    HzkBoltHoleIndex = -1
                    For HzkHoleIndex = 0 To HzkMoveLinkHolePointIndex
                        HzkBoltHoleIndex += 1
                        ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                        ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                        ThisP(2) = mPt(2)
                        HzkLinkMoveTotalIndex += 1
                        mPoint(HzkLinkMoveTotalIndex).x = ThisP(0)
                        mPoint(HzkLinkMoveTotalIndex).y = ThisP(1)
                        mPoint(HzkLinkMoveTotalIndex).z = ThisP(2)
                        CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 0, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                        CreateCircleFromWcsPt(ThisP, R2, ThisHzk.HzkLayer, 1, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                        CreateCircleFromWcsPt(ThisP, BoltMRad, ThisHzk.HzkLayer, 3, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_X & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(0).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_Y & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(1).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_Z & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(2).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        If HzkHoleIndex < HzkMoveLinkHolePointIndex Then
                            HzkBoltHoleIndex += 1
                            If (HzkHoleIndex = 0) And (HzkMoveLinkHolePointIndex <> 1) And (RealLinkHoleSinkDist < 0.5 * TmpHoleDist) Then
                                ThisP(0) = mPt(0) + (HzkLineMovePosDist - 0.5 * RealArcLength) * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) + (HzkLineMovePosDist - 0.5 * RealArcLength) * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            ElseIf (HzkHoleIndex = HzkMoveLinkHolePointIndex - 1) And (HzkMoveLinkHolePointIndex <> 1) And (RealLinkHoleSinkDist < 0.5 * TmpHoleDist) Then
                                ThisP(0) = mPt(0) + (0.5 * RealArcLength - HzkLineMovePosDist) * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) + (0.5 * RealArcLength - HzkLineMovePosDist) * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            Else
                                ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            End If
                        End If
                    Next HzkHoleIndex
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
                ' From three to four times Hzk_Hole_Distance_Delat there are five bolt holes (last
                ' index 4) with four in-between circles across the span.
                Case (Tmp_ArcLen_float >= 3 * Hzk_Hole_Distance_Delat) And (Tmp_ArcLen_float < 4 * Hzk_Hole_Distance_Delat) '5个孔的情况
                    RealArcLength = RealArcLength - 2.0 * RealLinkHoleSinkDist
                    HzkMoveLinkHolePointIndex = 4
                    If ThisHzk.HoleNumManu Then HzkMoveLinkHolePointIndex = ThisHzk.HoleNumCount - 1
                    If HzkMoveLinkHolePointIndex <= 0 Then
                        TmpHoleDist = 0.0
                    Else
                        TmpHoleDist = RealArcLength / (2 * HzkMoveLinkHolePointIndex)
                    End If
                    HzkAddHoleID = HzkMoveLinkHolePointIndex
                    RoundLineHzkHoleDist(2, HzkMoveLinkHolePointIndex, RealArcLength, TmpHoleDist)
                    ReDim mPoint(HzkMoveLinkHolePointIndex)
                    HzkBoltHoleIndex = -1
                    For HzkHoleIndex = 0 To HzkMoveLinkHolePointIndex
                        HzkBoltHoleIndex += 1
                        ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                        ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                        ThisP(2) = mPt(2)
                        HzkLinkMoveTotalIndex += 1
                        mPoint(HzkLinkMoveTotalIndex).x = ThisP(0)
                        mPoint(HzkLinkMoveTotalIndex).y = ThisP(1)
                        mPoint(HzkLinkMoveTotalIndex).z = ThisP(2)
                        CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 0, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                        CreateCircleFromWcsPt(ThisP, R2, ThisHzk.HzkLayer, 1, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                        CreateCircleFromWcsPt(ThisP, BoltMRad, ThisHzk.HzkLayer, 3, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_X & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(0).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_Y & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(1).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_Z & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(2).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        If HzkHoleIndex < HzkMoveLinkHolePointIndex Then
                            HzkBoltHoleIndex += 1
                            If (HzkHoleIndex = 0) And (HzkMoveLinkHolePointIndex <> 1) And (RealLinkHoleSinkDist < 0.5 * TmpHoleDist) Then
                                ThisP(0) = mPt(0) + (HzkLineMovePosDist - 0.5 * RealArcLength) * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) + (HzkLineMovePosDist - 0.5 * RealArcLength) * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            ElseIf (HzkHoleIndex = HzkMoveLinkHolePointIndex - 1) And (HzkMoveLinkHolePointIndex <> 1) And (RealLinkHoleSinkDist < 0.5 * TmpHoleDist) Then
                                ThisP(0) = mPt(0) + (0.5 * RealArcLength - HzkLineMovePosDist) * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) + (0.5 * RealArcLength - HzkLineMovePosDist) * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            Else
                                ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            End If
                        End If
                    Next HzkHoleIndex
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
                ' From four to five times Hzk_Hole_Distance_Delat there are six bolt holes (last
                ' index 5) with five in-between circles, using the same placement rules.
                Case (Tmp_ArcLen_float >= 4 * Hzk_Hole_Distance_Delat) And (Tmp_ArcLen_float < 5 * Hzk_Hole_Distance_Delat)
                    RealArcLength = RealArcLength - 2.0 * RealLinkHoleSinkDist
                    HzkMoveLinkHolePointIndex = 5
                    If ThisHzk.HoleNumManu Then HzkMoveLinkHolePointIndex = ThisHzk.HoleNumCount - 1
                    If HzkMoveLinkHolePointIndex <= 0 Then
                        TmpHoleDist = 0.0
                    Else
                        TmpHoleDist = RealArcLength / (2 * HzkMoveLinkHolePointIndex)
                    End If
                    HzkAddHoleID = HzkMoveLinkHolePointIndex
                    RoundLineHzkHoleDist(2, HzkMoveLinkHolePointIndex, RealArcLength, TmpHoleDist)
                    ReDim mPoint(HzkMoveLinkHolePointIndex)
                    HzkBoltHoleIndex = -1
                    For HzkHoleIndex = 0 To HzkMoveLinkHolePointIndex
                        HzkBoltHoleIndex += 1
                        ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                        ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                        ThisP(2) = mPt(2)
                        HzkLinkMoveTotalIndex += 1
                        mPoint(HzkLinkMoveTotalIndex).x = ThisP(0)
                        mPoint(HzkLinkMoveTotalIndex).y = ThisP(1)
                        mPoint(HzkLinkMoveTotalIndex).z = ThisP(2)
                        CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 0, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                        CreateCircleFromWcsPt(ThisP, R2, ThisHzk.HzkLayer, 1, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                        CreateCircleFromWcsPt(ThisP, BoltMRad, ThisHzk.HzkLayer, 3, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_X & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(0).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_Y & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(1).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_Z & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(2).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        If HzkHoleIndex < HzkMoveLinkHolePointIndex Then
                            HzkBoltHoleIndex += 1
                            If (HzkHoleIndex = 0) And (HzkMoveLinkHolePointIndex <> 1) And (RealLinkHoleSinkDist < 0.5 * TmpHoleDist) Then
                                ThisP(0) = mPt(0) + (HzkLineMovePosDist - 0.5 * RealArcLength) * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) + (HzkLineMovePosDist - 0.5 * RealArcLength) * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            ElseIf (HzkHoleIndex = HzkMoveLinkHolePointIndex - 1) And (HzkMoveLinkHolePointIndex <> 1) And (RealLinkHoleSinkDist < 0.5 * TmpHoleDist) Then
                                ThisP(0) = mPt(0) + (0.5 * RealArcLength - HzkLineMovePosDist) * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) + (0.5 * RealArcLength - HzkLineMovePosDist) * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            Else
                                ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            End If
                        End If
                    Next HzkHoleIndex
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
                ' At five times Hzk_Hole_Distance_Delat and above, the bolt-hole count grows with
                ' the length instead of being fixed per bracket.
                Case Tmp_ArcLen_float >= 5 * Hzk_Hole_Distance_Delat
                    RealArcLength = RealArcLength - 2.0 * RealLinkHoleSinkDist '跳转的圆弧槽的中心线长度(2个孔的间距不要超过这个长度)，将槽总长度减去跳转的距离得到机加孔的总长度
                    ' CInt rounds the span over Hzk_Hole_Distance_Delat to the nearest integer,
                    ' with ties to even. A span of 530 with a Delat of 100 gives 5.3, so last
                    ' index 5 and six bolt holes. This uses the span without the end distances,
                    ' while the bracket test used the full rounded length.
                    HzkMoveLinkHolePointIndex = CInt(RealArcLength / Hzk_Hole_Distance_Delat)
                    If ThisHzk.HoleNumManu Then HzkMoveLinkHolePointIndex = ThisHzk.HoleNumCount - 1
                    If HzkMoveLinkHolePointIndex <= 0 Then
                        TmpHoleDist = 0.0
                    Else
                        TmpHoleDist = RealArcLength / (2 * HzkMoveLinkHolePointIndex) '根据总长度计算孔的间距
                    End If
                    HzkAddHoleID = HzkMoveLinkHolePointIndex
                    RoundLineHzkHoleDist(2, HzkMoveLinkHolePointIndex, RealArcLength, TmpHoleDist)
                    ReDim mPoint(HzkMoveLinkHolePointIndex)
                    HzkBoltHoleIndex = -1
                    For HzkHoleIndex = 0 To HzkMoveLinkHolePointIndex
                        HzkBoltHoleIndex += 1
                        ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                        ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                        ThisP(2) = mPt(2)
                        HzkLinkMoveTotalIndex += 1
                        mPoint(HzkLinkMoveTotalIndex).x = ThisP(0)
                        mPoint(HzkLinkMoveTotalIndex).y = ThisP(1)
                        mPoint(HzkLinkMoveTotalIndex).z = ThisP(2)
                        CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 0, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                        CreateCircleFromWcsPt(ThisP, R2, ThisHzk.HzkLayer, 1, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                        CreateCircleFromWcsPt(ThisP, BoltMRad, ThisHzk.HzkLayer, 3, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                        SaveHzkHoleLinkData(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_X & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(0).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_Y & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(1).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        TheHzkAttribInfo.Title = AttribLocalCptStr_Z & HzkHoleIndex.ToString
                        TheHzkAttribInfo.StringValue = ThisP(2).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        ' With many bolt holes, most in-between circles take the midway Else path.
                        ' Only the first and last can be pulled in by the end rule.
                        If HzkHoleIndex < HzkMoveLinkHolePointIndex Then
                            HzkBoltHoleIndex += 1
                            If (HzkHoleIndex = 0) And (HzkMoveLinkHolePointIndex <> 1) And (RealLinkHoleSinkDist < 0.5 * TmpHoleDist) Then
                                ThisP(0) = mPt(0) + (HzkLineMovePosDist - 0.5 * RealArcLength) * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) + (HzkLineMovePosDist - 0.5 * RealArcLength) * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            ElseIf (HzkHoleIndex = HzkMoveLinkHolePointIndex - 1) And (HzkMoveLinkHolePointIndex <> 1) And (RealLinkHoleSinkDist < 0.5 * TmpHoleDist) Then
                                ThisP(0) = mPt(0) + (0.5 * RealArcLength - HzkLineMovePosDist) * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) + (0.5 * RealArcLength - HzkLineMovePosDist) * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            Else
                                ThisP(0) = mPt(0) - 0.5 * RealArcLength * ThisVect_L_to_R(0) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(0)
                                ThisP(1) = mPt(1) - 0.5 * RealArcLength * ThisVect_L_to_R(1) + HzkBoltHoleIndex * TmpHoleDist * ThisVect_L_to_R(1)
                                ThisP(2) = mPt(2)
                                CreateCircleFromWcsPt(ThisP, R1, ThisHzk.HzkLayer, 2, HzkBoltHoleIndex, ThisHzk.HzkDefaultLayerID, tTag)
                                SaveHzkHoleLinkData(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                            End If
                        End If
                    Next HzkHoleIndex
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkSinkCenLinkName, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkHoleCenLinkName2, HzkBoltHoleIndex)
                    SaveHzkHoleAllIndexLinkDate(tTag, HzkMholeCenLinkName, HzkBoltHoleIndex)
            End Select

            ' Moved link-hole data is copied only when Comput.HZK_Data_All.HoleMove is set. One
            ' length and one delete attribute are written per entry up to HzkLinkHoleMoveIndex,
            ' and a negative index writes none. Any exception here is caught and dropped, so the
            ' attributes after this block are still written.
            Try
                If Comput.HZK_Data_All.HoleMove Then
                    If HzkLinkHoleMoveIndex >= 0 Then
                        For HzkHoleIndex = 0 To HzkLinkHoleMoveIndex
                            TheHzkAttribInfo.Title = "LINKHOLE_MOVE_LEN_" & HzkHoleIndex.ToString
                            ' MoveArcLen is formatted with InvariantCulture, so the stored text
                            ' reads the same under any locale. DeleteThisHole uses its plain
                            ' ToString.
                            TheHzkAttribInfo.StringValue = HzkLinkHoleMoveArcLen(HzkHoleIndex).MoveArcLen.ToString(System.Globalization.CultureInfo.InvariantCulture)
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                            TheHzkAttribInfo.Title = "LINKHOLE_MOVE_DEL_" & HzkHoleIndex.ToString
                            TheHzkAttribInfo.StringValue = HzkLinkHoleMoveArcLen(HzkHoleIndex).DeleteThisHole.ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                        Next
                    End If
                End If
            Catch ex As Exception

            End Try
            ' The attributes below describe the finished layout. AttribLocalHoleIndexStr receives
            ' the last bolt-hole index, not a count, so one hole gives 0 and the six-hole bracket
            ' gives 5.
            TheHzkAttribInfo.Title = AttribLocalHoleIndexStr
            TheHzkAttribInfo.StringValue = HzkMoveLinkHolePointIndex.ToString
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
            TheHzkAttribInfo.Title = "DranoTix_HzkBoltName"
            TheHzkAttribInfo.StringValue = ThisBoltName
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
            ' The diameters are written as 2 × R1 and 2 × R2 with InvariantCulture, matching the
            ' values written back into ThisHzk.
            TheHzkAttribInfo.Title = "DranoTix_HzkBottomHoleDia"
            TheHzkAttribInfo.StringValue = (2.0 * R1).ToString(System.Globalization.CultureInfo.InvariantCulture)
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
            TheHzkAttribInfo.Title = "DranoTix_HzkBottomSinkHoleDia"
            TheHzkAttribInfo.StringValue = (2.0 * R2).ToString(System.Globalization.CultureInfo.InvariantCulture)
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
            ' StickHoleCount is HzkAddHoleID: the number of in-between circles in the brackets
            ' from 46 up, and 0 in the two shorter brackets.
            TheHzkAttribInfo.Title = "DranoTix_HzkBottomStickHoleCount"
            TheHzkAttribInfo.StringValue = HzkAddHoleID.ToString
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
            TheHzkAttribInfo.Title = "DranoTix_HzkBottomAddStickHoleCount"
            TheHzkAttribInfo.StringValue = HzkMoveBasePointIndex.ToString
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)

            ' TwoHoleDist is the spacing between neighbouring bolt holes. Where in-between circles
            ' halve the step, an HzkAddHoleID of 1 or more doubles it back, so step 25 gives 50.
            ' In the shorter brackets TmpHoleDist already is that spacing. With last index 0 there
            ' is no neighbour, so "0.0" is written.
            Dim TheHoleDist As Double
            If HzkAddHoleID >= 1 Then
                TheHoleDist = 2.0 * TmpHoleDist
            Else
                TheHoleDist = TmpHoleDist
            End If
            TheHzkAttribInfo.Title = "DranoTix_TwoHoleDist"
            If HzkMoveLinkHolePointIndex = 0 Then
                TheHzkAttribInfo.StringValue = "0.0"
            Else
                TheHzkAttribInfo.StringValue = TheHoleDist.ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)

            ' The three depth values below are copied straight from ThisHzk with InvariantCulture;
            ' this method does not compute them.
            TheHzkAttribInfo.Title = "DranoTix_HzkHoleDepth"
            TheHzkAttribInfo.StringValue = ThisHzk.HoleTipDepth.ToString(System.Globalization.CultureInfo.InvariantCulture)
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)

            TheHzkAttribInfo.Title = "DranoTix_HzkThreadDepth"
            TheHzkAttribInfo.StringValue = ThisHzk.HoleThreadDepth.ToString(System.Globalization.CultureInfo.InvariantCulture)
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)

            TheHzkAttribInfo.Title = "DranoTix_HoleDalbezoLinkDepth"
            TheHzkAttribInfo.StringValue = ThisHzk.HoleDalbezoLinkDepth.ToString(System.Globalization.CultureInfo.InvariantCulture)
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)

            ' The link-hole index is written only when this slot's own HoleMove is set. The move
            ' entries above depend on Comput.HZK_Data_All.HoleMove instead.
            If ThisHzk.HoleMove Then
                TheHzkAttribInfo.Title = "DranoTix_HzkLinkHoleIndex"
                TheHzkAttribInfo.StringValue = HzkLinkHoleMoveIndex.ToString
                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
            End If

            TheHzkAttribInfo.Title = "DranoTix_HzkTapHoleRadMoveDist"
            TheHzkAttribInfo.StringValue = TapHoleRadMoveDist.ToString(System.Globalization.CultureInfo.InvariantCulture)
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)

            TheHzkAttribInfo.Title = "DranoTix_HzkOffsetSideDist"
            TheHzkAttribInfo.StringValue = ThisHzk.OffsetSideDistance.ToString(System.Globalization.CultureInfo.InvariantCulture)
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)

            ' When HzkHoleDistRoundID is set, the bolt-hole centres gathered in mPoint are written
            ' out after ThisMidAngle and the last stored index. If no centre was stored, that
            ' index is -1 and the loop body never runs, so mPoint is not read even when it is
            ' Nothing.
            If HzkHoleDistRoundID = True Then
                TheHzkAttribInfo.Title = "DranoTix_HzkMidAngle"
                TheHzkAttribInfo.StringValue = ThisMidAngle.ToString
                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)

                ' This is the last index into mPoint, so a reader should loop from 0 to it
                ' inclusive; -1 means no points.
                TheHzkAttribInfo.Title = "DranoTix_HzkDoublePtIndex"
                TheHzkAttribInfo.StringValue = HzkLinkMoveTotalIndex.ToString
                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                For HzkHoleIndex = 0 To HzkLinkMoveTotalIndex
                    TheHzkAttribInfo.Title = "Hzk_DB_Pt_x_" & HzkHoleIndex.ToString
                    TheHzkAttribInfo.StringValue = mPoint(HzkHoleIndex).x.ToString
                    The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)

                    TheHzkAttribInfo.Title = "Hzk_DB_Pt_y_" & HzkHoleIndex.ToString
                    TheHzkAttribInfo.StringValue = mPoint(HzkHoleIndex).y.ToString
                    The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)

                    ' z is always written as "0", not mPoint's z. x and y use current-culture
                    ' formatting, unlike the InvariantCulture values above.
                    TheHzkAttribInfo.Title = "Hzk_DB_Pt_z_" & HzkHoleIndex.ToString
                    TheHzkAttribInfo.StringValue = "0"
                    The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
                Next
            End If

        Catch ex As Exception
            ' Any failure shows the full exception text in a message box and the method returns.
            ' Circles and attributes created before the failure remain in place.
            MsgBox(ex.ToString)
        End Try
    End Sub
End Module
