Option Strict Off
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Positioning


Partial Module Module_CreatCurve

    ''' <summary>
    ''' Draws one hole's section outline into the work part: guide lines, projected edges, drill-tip
    ''' cone and hole walls. Lengths and label points go into the module-level TheDalbezoLengthData1 to
    ''' TheDalbezoLengthData9, and labels are shown as temporary text. Lines before 402 are built in WCS
    ''' and mapped to ACS just before CreateLine.
    ''' </summary>
    Private Sub CreateDalbezoHzkSectionCurve(ByVal ThisHzk As HZK_Struct)
        ' This is a local copy of the module-level TheNowDalbezoDepth, so the 3.0 floor below
        ' changes only this routine's sink depth and leaves the module value as it was.
        Dim SinkDepth As Double = TheNowDalbezoDepth
        Dim DepthText As String = Nothing

        Dim Start_Point(2) As Double
        Dim End_Point(2) As Double
        Dim Temp_Vect(2) As Double
        Dim LinkStartPt As Double()

        Dim ThePt As Double()

        Dim XC_Vec As Double()
        Dim YC_Vec As Double()

        Dim ThePt4 As Double()
        Dim VectH As Double()
        Dim CurveObj As Tag = Tag.Null
        Dim Line As UFCurve.Line

        Dim HoleDia As Double

        ' GougeCurve starts as Nothing and is handed to CreateProjectCurve to fill. Only indices 0
        ' to GougeCurveNum are read afterwards.
        Dim GougeCurve() As Tag = Nothing
        Dim GougeCurveNum As Integer = -1
        Dim ThisCurveNum As Integer

        Dim VectH_1(2) As Double

        Dim ObjBoltDepth As Double
        Dim BoltHoleCenPt As Double()
        Dim BoltHoleCenPt1 As Double()
        Dim BoltHoleCenPt2 As Double()
        Dim BoltHoleCenPt3 As Double()
        Dim BoltWeldCenPt1 As Double()
        Dim BoltWeldCenPt2 As Double()
        ' BoltWeldCenPt3 holds the shifted position that finally replaces slot 4's label point.
        Dim BoltWeldCenPt3(2) As Double

        Dim Temp_BoltHoleCenPt As Double()
        Dim Temp_BoltHoleCenPt1 As Double()
        Dim Temp_BoltHoleCenPt2 As Double()
        Dim Temp_BoltHoleCenPt3 As Double()
        Dim Temp_BoltHoleCenPt4 As Double()
        Dim Temp_BoltHoleCenPt5 As Double()

        Dim LinearDim As Double
        Dim link_start_pt As Double()

        Dim ProjectionVect(2) As Double
        Dim OffsetDistOfHole As Double
        Dim TempBoltBaseCenerPt As Double()

        ' Line's two point arrays are allocated once and reused by every line below. CreateLine
        ' reads their current contents, so each line sets all six coordinates before it is
        ' created.
        Line.start_point = New Double(2) {}
        Line.end_point = New Double(2) {}

        ' Any exception in the steps below goes to the Catch, which reports it and ends the
        ' routine. Curves created before the failure stay in the part and in ugCurve.
        Try
            ' SinkDepth sets how far the guide lines drop below DalbezoTopPt2's height, and it is held
            ' to at least 3.0.
            If SinkDepth < 3.0 Then
                SinkDepth = 3.0
            End If

            ' These widths and depths are held to at least 1.0 before any point is built from
            ' them.
            If ThisHzk.BandWidth < 1.0 Then
                ' BandWidth is the drop from each outer top point to the start of its 45° line.
                ' The floor of 1.0 keeps those starts below the top points.
                ThisHzk.BandWidth = 1.0
            End If

            If ThisHzk.HoleTipDepth < 1.0 Then
                ' HoleTipDepth sets how far the two tip walls run along Temp_Vect before the cone
                ' begins.
                ThisHzk.HoleTipDepth = 1.0
            End If
            If ThisHzk.HoleThreadDepth < 1.0 Then
                ThisHzk.HoleThreadDepth = 1.0
            End If
            If ThisHzk.HoleDalbezoLinkDepth < 1.0 Then
                ' HoleDalbezoLinkDepth is the gap between the sink-level line and the line that
                ' holds the hole centre. It is also subtracted from the stored back-sink depth.
                ThisHzk.HoleDalbezoLinkDepth = 1.0
            End If

            '顶面 1 水平中心线
            Line.start_point(0) = DalbezoTopPt1(0)
            ' The first vertical runs from DalbezoTopPt1 straight down to the shared sink level.
            Line.start_point(1) = DalbezoTopPt1(1)
            Line.start_point(2) = DalbezoTopPt1(2)

            Line.end_point(0) = DalbezoTopPt1(0)
            Line.end_point(1) = DalbezoTopPt1(1)
            ' The end height comes from DalbezoTopPt2, not DalbezoTopPt1, so all three verticals
            ' stop at one height. With a DalbezoTopPt2 z of 50 and SinkDepth 3, each ends at z 47.
            Line.end_point(2) = DalbezoTopPt2(2) - SinkDepth

            ' Label point for Data2: on the DalbezoTopPt2 axis, 0.75·BoltMRad above the sink level,
            ' e.g. 3.0 above for BoltMRad 4. It is mapped with the line so that Data2 holds ACS
            ' values.
            Temp_BoltHoleCenPt5 = New Double(2) {}
            Temp_BoltHoleCenPt5(0) = DalbezoTopPt2(0)
            Temp_BoltHoleCenPt5(1) = DalbezoTopPt2(1)
            Temp_BoltHoleCenPt5(2) = DalbezoTopPt2(2) - SinkDepth + 0.75 * ThisHzk.BoltMRad

            ' Mapping comes after the WCS coordinates are set and before CreateLine, so the
            ' created curve and the slot 2 label point are both in ACS.
            MapWCS_to_ACS(Line.start_point)
            MapWCS_to_ACS(Line.end_point)
            MapWCS_to_ACS(Temp_BoltHoleCenPt5)

            TheDalbezoLengthData2.xPtValue = Temp_BoltHoleCenPt5(0)
            TheDalbezoLengthData2.yPtValue = Temp_BoltHoleCenPt5(1)
            TheDalbezoLengthData2.zPtValue = Temp_BoltHoleCenPt5(2)

            '过孔方向
            Temp_Vect(0) = Line.start_point(0) - Line.end_point(0)
            Temp_Vect(1) = Line.start_point(1) - Line.end_point(1)
            Temp_Vect(2) = Line.start_point(2) - Line.end_point(2)
            Call UnitVect(Temp_Vect)

            Start_Point(0) = Line.start_point(0)
            Start_Point(1) = Line.start_point(1)
            Start_Point(2) = Line.start_point(2)
            ' CreateLine returns the new curve's tag in CurveObj, and the next CreateLine
            ' overwrites it, so each tag is stored in ugCurve first.
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            ' Indices up to 100000 are written without resizing. Beyond that the array grows by
            ' one slot for each curve.
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            ' Every curve recorded in ugCurve, the projected ones included, gets TheBoundaryColor
            ' through this call.
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            ' NXObjectManager.Get gives the NXObject form of the tag, which SetUserAttribute and
            ' WriteMessageAttrib need.
            TheDalbezoLengthData1.CurveObj = NXOpen.Utilities.NXObjectManager.Get(CurveObj)
            ' The length is rounded to three places before it is stored. A distance of 3.00049
            ' becomes 3.0 and shows as "3".
            TheDalbezoLengthData1.Length = Math.Round(AskTwoPointDistance(Line.start_point, Line.end_point), 3)
            ' The midpoint is taken from the mapped points, so slot 1's label point is already in
            ' ACS.
            TheDalbezoLengthData1.xPtValue = 0.5 * (Line.start_point(0) + Line.end_point(0))
            TheDalbezoLengthData1.yPtValue = 0.5 * (Line.start_point(1) + Line.end_point(1))
            TheDalbezoLengthData1.zPtValue = 0.5 * (Line.start_point(2) + Line.end_point(2))


            '顶面 2 水平中心线
            Line.start_point(0) = DalbezoTopPt2(0)
            Line.start_point(1) = DalbezoTopPt2(1)
            Line.start_point(2) = DalbezoTopPt2(2)

            Line.end_point(0) = DalbezoTopPt2(0)
            Line.end_point(1) = DalbezoTopPt2(1)
            ' In WCS this centre vertical is exactly SinkDepth long, so at least 3.0.
            Line.end_point(2) = DalbezoTopPt2(2) - SinkDepth

            MapWCS_to_ACS(Line.start_point)
            MapWCS_to_ACS(Line.end_point)
            End_Point(0) = Line.start_point(0)
            End_Point(1) = Line.start_point(1)
            End_Point(2) = Line.start_point(2)
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)
            ' This is set after SetCurveLayerFontColorAttrib, so the centre line keeps this font,
            ' while the other guide lines keep the one that call gave them.
            gate.ufSess.Obj.SetFont(CurveObj, 4)
            TheDalbezoLengthData2.CurveObj = NXOpen.Utilities.NXObjectManager.Get(CurveObj)
            ' Slot 2's length is set here, but its label point stays the Temp_BoltHoleCenPt5 value
            ' set above rather than this line's midpoint.
            TheDalbezoLengthData2.Length = Math.Round(AskTwoPointDistance(Line.start_point, Line.end_point), 3)

            TheAttribInfo.Title = "TheHzkVerCenterLine"
            TheAttribInfo.StringValue = ThisHzk.Hzk_Name
            ' The hole name goes onto the centre line under its own title before
            ' WriteMessageAttrib reuses TheAttribInfo for the DALBEZO_MESSAGE titles.
            TheDalbezoLengthData2.CurveObj.SetUserAttribute(TheAttribInfo, CType(1, NXOpen.Update.Option))

            ' Data8 labels the same curve as Data2, at its upper end rather than at Data2's point.
            TheDalbezoLengthData8.CurveObj = TheDalbezoLengthData2.CurveObj
            TheDalbezoLengthData8.xPtValue = Line.start_point(0)
            TheDalbezoLengthData8.yPtValue = Line.start_point(1)
            TheDalbezoLengthData8.zPtValue = Line.start_point(2)
            ' Slot 8 keeps this length, but its label shows DisplayMessage instead.
            TheDalbezoLengthData8.Length = ThisHzk.Final_ArcLengthOfCenLine
            ' For example, a Final_ArcLengthOfCenLine of 12.34567 shows as "L2=12.346".
            If ThisHzk.AutoHZK = True Then
                TheDalbezoLengthData8.DisplayMessage = "L2=" & Math.Round(ThisHzk.Final_ArcLengthOfCenLine, 3).ToString()
            Else
                Dim TheStr1 As String = "L"
                Dim dimension As Double = ThisHzk.FixedLength
                ' Only FixedType 3 changes the letter and converts units. Any other type shows
                ' FixedLength unrounded, so type 1 with 20.5 gives "L1=20.5".
                If ThisHzk.FixedType = 3 Then
                    TheStr1 = "A"
                    ' Type 3 holds an angle in radians and is shown in degrees. For example, 0.5
                    ' becomes "A3=28.648".
                    dimension = Math.Round(ThisHzk.FixedLength * Comput.RadianToDegree, 3)   '弧度转角度
                End If
                TheDalbezoLengthData8.DisplayMessage = TheStr1 & ThisHzk.FixedType.ToString & "=" & dimension.ToString
            End If



            '顶面 3 水平中心线
            Line.start_point(0) = DalbezoTopPt3(0)
            Line.start_point(1) = DalbezoTopPt3(1)
            Line.start_point(2) = DalbezoTopPt3(2)

            Line.end_point(0) = DalbezoTopPt3(0)
            Line.end_point(1) = DalbezoTopPt3(1)
            ' This end uses the same shared sink height as the other two verticals.
            Line.end_point(2) = DalbezoTopPt2(2) - SinkDepth

            MapWCS_to_ACS(Line.start_point)
            MapWCS_to_ACS(Line.end_point)
            Start_Point(0) = Line.start_point(0)
            Start_Point(1) = Line.start_point(1)
            Start_Point(2) = Line.start_point(2)
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            TheDalbezoLengthData3.CurveObj = NXOpen.Utilities.NXObjectManager.Get(CurveObj)
            ' Slot 3 records the third vertical's rounded length and its midpoint, as slot 1 does
            ' for the first.
            TheDalbezoLengthData3.Length = Math.Round(AskTwoPointDistance(Line.start_point, Line.end_point), 3)
            TheDalbezoLengthData3.xPtValue = 0.5 * (Line.start_point(0) + Line.end_point(0))
            TheDalbezoLengthData3.yPtValue = 0.5 * (Line.start_point(1) + Line.end_point(1))
            TheDalbezoLengthData3.zPtValue = 0.5 * (Line.start_point(2) + Line.end_point(2))

            '画顶面 1,3两点间的中心小线
            Line.start_point(0) = DalbezoTopPt1(0)
            Line.start_point(1) = DalbezoTopPt1(1)
            Line.start_point(2) = DalbezoTopPt1(2)
            Line.end_point(0) = DalbezoTopPt3(0)
            Line.end_point(1) = DalbezoTopPt3(1)
            ' Both ends keep their own z, so this short line follows the outer top points rather
            ' than the sink level.
            Line.end_point(2) = DalbezoTopPt3(2)

            MapWCS_to_ACS(Line.start_point)
            MapWCS_to_ACS(Line.end_point)
            ' This line is only input for the projection. It is not added to ugCurve; the
            ' projected curves are recorded instead.
            gate.ufSess.Curve.CreateLine(Line, CurveObj)

            Dim Tags(0) As NXOpen.Tag
            Tags(0) = CurveObj
            ' The projection direction is Temp_Vect reversed: from the top points down toward the
            ' sink level.
            ProjectionVect(0) = -Temp_Vect(0)
            ProjectionVect(1) = -Temp_Vect(1)
            ProjectionVect(2) = -Temp_Vect(2)
            ' Projects along −Temp_Vect onto TheTireSideFaceTag. If GougeCurveNum comes back as
            ' -1, the loop below adds nothing.
            Call CreateProjectCurve(Tags, 0, TheTireSideFaceTag, TheTireSideFaceIndex, ProjectionVect, 2, 2, GougeCurve, GougeCurveNum)  ' 创建投影轮廓线
            ' Each projected curve gets the same ugCurve bookkeeping and colour as a line created
            ' directly.
            For ThisCurveNum = 0 To GougeCurveNum
                ugCurveNum += 1
                If ugCurveNum > 100000 Then
                    ReDim Preserve ugCurve(ugCurveNum)
                End If
                ugCurve(ugCurveNum) = GougeCurve(ThisCurveNum)
                Call SetCurveLayerFontColorAttrib(GougeCurve(ThisCurveNum), TheBoundaryColor)
            Next ThisCurveNum

            ' LinkStartPt is allocated once and reused. The left 45° line writes it, the first
            ' follow-on vertical reads it, and then the right 45° line overwrites it.
            LinkStartPt = New Double(2) {}
            XC_Vec = New Double(2) {}
            ' XC_Vec is straight down in WCS. The 45° lines are built in WCS before mapping, so
            ' the down direction is given in WCS too.
            XC_Vec(0) = 0.0
            XC_Vec(1) = 0.0
            XC_Vec(2) = -1.0
            YC_Vec = New Double(2) {}
            ' Built from raw WCS points with z zeroed. DalbezoTopPt1 and DalbezoTopPt3 must differ in x or
            ' y, or UnitVect gets a zero vector.
            YC_Vec(0) = DalbezoTopPt3(0) - DalbezoTopPt1(0)
            YC_Vec(1) = DalbezoTopPt3(1) - DalbezoTopPt1(1)
            YC_Vec(2) = 0.0
            Call UnitVect(YC_Vec)

            ' Scaled by √2 so that along the 45° line the sideways and downward travel each equal
            ' OffsetSideDistUsed. For 2.0 the line is 2.828 long and ends 2.0 across and 2.0 down.
            OffsetDistOfHole = ThisHzk.OffsetSideDistUsed * 1.4142135623730951

            '上面左边 短的 45度 线
            VectH = New Double(2) {}
            ' XC_Vec and YC_Vec are unit vectors at right angles, so their normalized sum points
            ' 45° down toward DalbezoTopPt3. For YC_Vec (1,0,0) this gives (0.7071, 0, -0.7071).
            VectH(0) = XC_Vec(0) + YC_Vec(0)
            VectH(1) = XC_Vec(1) + YC_Vec(1)
            VectH(2) = XC_Vec(2) + YC_Vec(2)
            Call UnitVect(VectH)

            Line.start_point(0) = DalbezoTopPt1(0)
            Line.start_point(1) = DalbezoTopPt1(1)
            ' The left 45° line starts BandWidth below DalbezoTopPt1, which is at least 1.0 below
            ' after the clamp.
            Line.start_point(2) = DalbezoTopPt1(2) - ThisHzk.BandWidth
            ' The end lies OffsetDistOfHole along VectH, which moves OffsetSideDistUsed toward
            ' DalbezoTopPt3 and the same amount down.
            Line.end_point(0) = Line.start_point(0) + OffsetDistOfHole * VectH(0)
            Line.end_point(1) = Line.start_point(1) + OffsetDistOfHole * VectH(1)
            Line.end_point(2) = Line.start_point(2) + OffsetDistOfHole * VectH(2)
            ' Captured before mapping, so the follow-on line in WCS is mapped exactly once.
            LinkStartPt(0) = Line.end_point(0)
            LinkStartPt(1) = Line.end_point(1)
            LinkStartPt(2) = Line.end_point(2)

            MapWCS_to_ACS(Line.start_point)
            MapWCS_to_ACS(Line.end_point)
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            '第 1 条 水平线
            Line.start_point(0) = LinkStartPt(0)
            Line.start_point(1) = LinkStartPt(1)
            Line.start_point(2) = LinkStartPt(2)
            Line.end_point(0) = LinkStartPt(0)
            Line.end_point(1) = LinkStartPt(1)
            ' Runs from the end of the 45° line down to the sink level shared by all guide lines.
            Line.end_point(2) = DalbezoTopPt2(2) - SinkDepth

            MapWCS_to_ACS(Line.start_point)
            MapWCS_to_ACS(Line.end_point)
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)


            '右边 短的 45度 线
            VectH(0) = XC_Vec(0) - YC_Vec(0)
            VectH(1) = XC_Vec(1) - YC_Vec(1)
            VectH(2) = XC_Vec(2) - YC_Vec(2)
            Call UnitVect(VectH)

            Line.start_point(0) = DalbezoTopPt3(0)
            Line.start_point(1) = DalbezoTopPt3(1)
            Line.start_point(2) = DalbezoTopPt3(2) - ThisHzk.BandWidth
            Line.end_point(0) = Line.start_point(0) + OffsetDistOfHole * VectH(0)
            Line.end_point(1) = Line.start_point(1) + OffsetDistOfHole * VectH(1)
            Line.end_point(2) = Line.start_point(2) + OffsetDistOfHole * VectH(2)
            ' LinkStartPt is overwritten here after the first follow-on vertical has already used
            ' it. Moving this block earlier would give both verticals the right-hand end point.
            LinkStartPt(0) = Line.end_point(0)
            LinkStartPt(1) = Line.end_point(1)
            LinkStartPt(2) = Line.end_point(2)

            MapWCS_to_ACS(Line.start_point)
            MapWCS_to_ACS(Line.end_point)
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            '第 2 条 水平线
            Line.start_point(0) = LinkStartPt(0)
            Line.start_point(1) = LinkStartPt(1)
            Line.start_point(2) = LinkStartPt(2)
            Line.end_point(0) = LinkStartPt(0)
            Line.end_point(1) = LinkStartPt(1)
            Line.end_point(2) = DalbezoTopPt2(2) - SinkDepth

            MapWCS_to_ACS(Line.start_point)
            MapWCS_to_ACS(Line.end_point)
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            '第 3 条 水平线
            Line.start_point(0) = DalbezoTopPt1(0)
            Line.start_point(1) = DalbezoTopPt1(1)
            ' Spans DalbezoTopPt1 to DalbezoTopPt3 at the sink level. Its midpoint serves as Data4's
            ' position and BoltHoleCenPt3, the reference for LinearDim.
            Line.start_point(2) = DalbezoTopPt2(2) - SinkDepth
            Line.end_point(0) = DalbezoTopPt3(0)
            Line.end_point(1) = DalbezoTopPt3(1)
            Line.end_point(2) = DalbezoTopPt2(2) - SinkDepth

            MapWCS_to_ACS(Line.start_point)
            MapWCS_to_ACS(Line.end_point)
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)


            ' Slot 4 keeps this sink-level line's curve, length and midpoint. The midpoint is read
            ' several times below before slot 4's point is finally moved.
            TheDalbezoLengthData4.CurveObj = NXOpen.Utilities.NXObjectManager.Get(CurveObj)
            TheDalbezoLengthData4.Length = Math.Round(AskTwoPointDistance(Line.start_point, Line.end_point), 3)
            TheDalbezoLengthData4.xPtValue = 0.5 * (Line.start_point(0) + Line.end_point(0))
            TheDalbezoLengthData4.yPtValue = 0.5 * (Line.start_point(1) + Line.end_point(1))
            TheDalbezoLengthData4.zPtValue = 0.5 * (Line.start_point(2) + Line.end_point(2))

            BoltHoleCenPt3 = New Double(2) {}
            BoltHoleCenPt3(0) = 0.5 * (Line.start_point(0) + Line.end_point(0))
            BoltHoleCenPt3(1) = 0.5 * (Line.start_point(1) + Line.end_point(1))
            BoltHoleCenPt3(2) = 0.5 * (Line.start_point(2) + Line.end_point(2))

            TheAttribInfo.Title = "TheHzkHorBottomLine"
            TheAttribInfo.StringValue = ThisHzk.Hzk_Name
            ' The sink-level line is tagged with the hole name under its own title, the same way
            ' as the centre vertical.
            TheDalbezoLengthData4.CurveObj.SetUserAttribute(TheAttribInfo, CType(1, NXOpen.Update.Option))


            ' This line is never created. Only its midpoint and direction, HoleDalbezoLinkDepth below
            ' the sink level, are used.
            Line.start_point(0) = DalbezoTopPt1(0)
            Line.start_point(1) = DalbezoTopPt1(1)
            ' Both ends sit HoleDalbezoLinkDepth below the sink level, for example at z 46 for a
            ' sink level of 47 and a link depth of 1.0.
            Line.start_point(2) = DalbezoTopPt2(2) - SinkDepth - ThisHzk.HoleDalbezoLinkDepth
            Line.end_point(0) = DalbezoTopPt3(0)
            Line.end_point(1) = DalbezoTopPt3(1)
            Line.end_point(2) = DalbezoTopPt2(2) - SinkDepth - ThisHzk.HoleDalbezoLinkDepth

            MapWCS_to_ACS(Line.start_point)
            MapWCS_to_ACS(Line.end_point)

            BoltHoleCenPt = New Double(2) {}
            ' BoltHoleCenPt is the ACS midpoint of that line. It is the centre from which the
            ' large and small diameter lines are offset.
            BoltHoleCenPt(0) = 0.5 * (Line.start_point(0) + Line.end_point(0))
            BoltHoleCenPt(1) = 0.5 * (Line.start_point(1) + Line.end_point(1))
            BoltHoleCenPt(2) = 0.5 * (Line.start_point(2) + Line.end_point(2))

            ' Slot 5 holds this centre only for now. The value is read back for the link-depth
            ' length and then replaced by the wall midpoint.
            TheDalbezoLengthData5.xPtValue = BoltHoleCenPt(0)
            TheDalbezoLengthData5.yPtValue = BoltHoleCenPt(1)
            TheDalbezoLengthData5.zPtValue = BoltHoleCenPt(2)

            '孔方向
            VectH_1(0) = Line.end_point(0) - Line.start_point(0)
            VectH_1(1) = Line.end_point(1) - Line.start_point(1)
            VectH_1(2) = Line.end_point(2) - Line.start_point(2)
            Call UnitVect(VectH_1)
            '要创建决定孔大小的中心线-----------------------------------------------------------

            HoleDia = 0.5 * ThisHzk.HoleSinkDia
            ' From here on points come from values that are already in ACS, so these lines go to
            ' CreateLine without MapWCS_to_ACS. Mapping them again would shift them a second time.
            Line.start_point(0) = BoltHoleCenPt(0) + HoleDia * VectH_1(0)
            Line.start_point(1) = BoltHoleCenPt(1) + HoleDia * VectH_1(1)
            Line.start_point(2) = BoltHoleCenPt(2) + HoleDia * VectH_1(2)
            ' The end point is the same half diameter on the other side, so the line spans the
            ' full HoleSinkDia. A HoleSinkDia of 10 gives a line from −5 to +5 across
            ' BoltHoleCenPt.
            Line.end_point(0) = BoltHoleCenPt(0) - HoleDia * VectH_1(0)
            Line.end_point(1) = BoltHoleCenPt(1) - HoleDia * VectH_1(1)
            Line.end_point(2) = BoltHoleCenPt(2) - HoleDia * VectH_1(2)

            ' BoltHoleCenPt1 is the "+" end and BoltHoleCenPt2 the "−" end. The wall lines pair
            ' them with the same-signed ends at the bottom face.
            BoltHoleCenPt2 = New Double(2) {}
            BoltHoleCenPt2(0) = Line.end_point(0)
            BoltHoleCenPt2(1) = Line.end_point(1)
            BoltHoleCenPt2(2) = Line.end_point(2)
            BoltHoleCenPt1 = New Double(2) {}
            BoltHoleCenPt1(0) = Line.start_point(0)
            BoltHoleCenPt1(1) = Line.start_point(1)
            BoltHoleCenPt1(2) = Line.start_point(2)

            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            ' Data4 still holds the sink-level midpoint here. It is replaced only at the end.
            TempBoltBaseCenerPt = New Double(2) {}
            TempBoltBaseCenerPt(0) = TheDalbezoLengthData4.xPtValue
            TempBoltBaseCenerPt(1) = TheDalbezoLengthData4.yPtValue
            TempBoltBaseCenerPt(2) = TheDalbezoLengthData4.zPtValue
            link_start_pt = New Double(2) {}
            DepthText = ""
            ' Otherwise link_start_pt stays all zeros and DepthText stays empty, and label 7 is
            ' still shown with them.
            If ThisHzk.HoleBoltToDraw = True And ThisHzk.CreateNormalHzk = False Then
                ' link_start_pt and DepthText are read after this call to fill slot 7, so whatever
                ' CreateDalbezoBolt leaves in them becomes label 7.
                Call CreateDalbezoBolt(ThisHzk, TempBoltBaseCenerPt, VectH_1, Temp_Vect, link_start_pt, DepthText)
            End If

            BoltWeldCenPt1 = New Double(2) {}
            BoltWeldCenPt2 = New Double(2) {}
            ThePt = New Double(2) {}
            Temp_BoltHoleCenPt = New Double(2) {}
            Temp_BoltHoleCenPt1 = New Double(2) {}
            Temp_BoltHoleCenPt2 = New Double(2) {}

            ' Temp_BoltHoleCenPt is the sink-level midpoint in ACS. It is the base of the tip
            ' walls and of the cone axis.
            Temp_BoltHoleCenPt(0) = TheDalbezoLengthData4.xPtValue
            Temp_BoltHoleCenPt(1) = TheDalbezoLengthData4.yPtValue
            Temp_BoltHoleCenPt(2) = TheDalbezoLengthData4.zPtValue

            ' The two tip lines start BoltMRad either side of the centre, so they are one bolt
            ' diameter apart.
            Temp_BoltHoleCenPt1(0) = Temp_BoltHoleCenPt(0) - ThisHzk.BoltMRad * VectH_1(0)
            Temp_BoltHoleCenPt1(1) = Temp_BoltHoleCenPt(1) - ThisHzk.BoltMRad * VectH_1(1)
            Temp_BoltHoleCenPt1(2) = Temp_BoltHoleCenPt(2) - ThisHzk.BoltMRad * VectH_1(2)
            Temp_BoltHoleCenPt2(0) = Temp_BoltHoleCenPt(0) + ThisHzk.BoltMRad * VectH_1(0)
            Temp_BoltHoleCenPt2(1) = Temp_BoltHoleCenPt(1) + ThisHzk.BoltMRad * VectH_1(1)
            Temp_BoltHoleCenPt2(2) = Temp_BoltHoleCenPt(2) + ThisHzk.BoltMRad * VectH_1(2)

            '另一螺栓孔中心位
            BoltWeldCenPt3(0) = Temp_BoltHoleCenPt(0) + 0.65 * ThisHzk.BoltMRad * VectH_1(0)
            BoltWeldCenPt3(1) = Temp_BoltHoleCenPt(1) + 0.65 * ThisHzk.BoltMRad * VectH_1(1)
            BoltWeldCenPt3(2) = Temp_BoltHoleCenPt(2) + 0.65 * ThisHzk.BoltMRad * VectH_1(2)

            ' Each tip wall runs HoleTipDepth along Temp_Vect from its start, at least 1.0 after
            ' the clamp above.
            BoltWeldCenPt1(0) = Temp_BoltHoleCenPt1(0) + ThisHzk.HoleTipDepth * Temp_Vect(0)
            BoltWeldCenPt1(1) = Temp_BoltHoleCenPt1(1) + ThisHzk.HoleTipDepth * Temp_Vect(1)
            BoltWeldCenPt1(2) = Temp_BoltHoleCenPt1(2) + ThisHzk.HoleTipDepth * Temp_Vect(2)
            BoltWeldCenPt2(0) = Temp_BoltHoleCenPt2(0) + ThisHzk.HoleTipDepth * Temp_Vect(0)
            BoltWeldCenPt2(1) = Temp_BoltHoleCenPt2(1) + ThisHzk.HoleTipDepth * Temp_Vect(1)
            BoltWeldCenPt2(2) = Temp_BoltHoleCenPt2(2) + ThisHzk.HoleTipDepth * Temp_Vect(2)
            ' The cone apex lies beyond the wall ends by BoltMRad·tan((180 −
            ' TheDrillToolTipAngle)/2), with degrees turned to radians. For 118 and BoltMRad 5:
            ' tan(31°) = 0.6009, so the apex is about 3.004 further along Temp_Vect.
            ThePt(0) = Temp_BoltHoleCenPt(0) + (ThisHzk.HoleTipDepth + ThisHzk.BoltMRad * Tan(0.5 * (180.0 - TheDrillToolTipAngle) * Comput.PiDivBy180)) * Temp_Vect(0)
            ThePt(1) = Temp_BoltHoleCenPt(1) + (ThisHzk.HoleTipDepth + ThisHzk.BoltMRad * Tan(0.5 * (180.0 - TheDrillToolTipAngle) * Comput.PiDivBy180)) * Temp_Vect(1)
            ThePt(2) = Temp_BoltHoleCenPt(2) + (ThisHzk.HoleTipDepth + ThisHzk.BoltMRad * Tan(0.5 * (180.0 - TheDrillToolTipAngle) * Comput.PiDivBy180)) * Temp_Vect(2)

            Line.start_point(0) = Temp_BoltHoleCenPt1(0)
            Line.start_point(1) = Temp_BoltHoleCenPt1(1)
            Line.start_point(2) = Temp_BoltHoleCenPt1(2)
            Line.end_point(0) = BoltWeldCenPt1(0)
            Line.end_point(1) = BoltWeldCenPt1(1)
            Line.end_point(2) = BoltWeldCenPt1(2)
            ' The two walls, the line joining their ends and the two cone sides are created in
            ' that order, five curves in all.
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            Line.start_point(0) = Temp_BoltHoleCenPt2(0)
            Line.start_point(1) = Temp_BoltHoleCenPt2(1)
            Line.start_point(2) = Temp_BoltHoleCenPt2(2)
            Line.end_point(0) = BoltWeldCenPt2(0)
            Line.end_point(1) = BoltWeldCenPt2(1)
            Line.end_point(2) = BoltWeldCenPt2(2)
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            Line.start_point(0) = BoltWeldCenPt1(0)
            Line.start_point(1) = BoltWeldCenPt1(1)
            Line.start_point(2) = BoltWeldCenPt1(2)
            Line.end_point(0) = BoltWeldCenPt2(0)
            Line.end_point(1) = BoltWeldCenPt2(1)
            Line.end_point(2) = BoltWeldCenPt2(2)
            ' This line joins the two wall ends across the hole and is 2·BoltMRad long, for
            ' example 10 for BoltMRad 5.
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            Line.start_point(0) = BoltWeldCenPt1(0)
            Line.start_point(1) = BoltWeldCenPt1(1)
            Line.start_point(2) = BoltWeldCenPt1(2)
            Line.end_point(0) = ThePt(0)
            Line.end_point(1) = ThePt(1)
            Line.end_point(2) = ThePt(2)
            ' The two cone sides run from each wall end to ThePt on the centre axis.
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            Line.start_point(0) = BoltWeldCenPt2(0)
            Line.start_point(1) = BoltWeldCenPt2(1)
            Line.start_point(2) = BoltWeldCenPt2(2)
            Line.end_point(0) = ThePt(0)
            Line.end_point(1) = ThePt(1)
            Line.end_point(2) = ThePt(2)
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            Temp_BoltHoleCenPt2 = New Double(2) {}
            Temp_BoltHoleCenPt3 = New Double(2) {}
            ' Fresh arrays take the sink-level midpoint and the link-depth centre still held in
            ' slots 4 and 5.
            Temp_BoltHoleCenPt2(0) = TheDalbezoLengthData4.xPtValue
            Temp_BoltHoleCenPt2(1) = TheDalbezoLengthData4.yPtValue
            Temp_BoltHoleCenPt2(2) = TheDalbezoLengthData4.zPtValue

            Temp_BoltHoleCenPt3(0) = TheDalbezoLengthData5.xPtValue
            Temp_BoltHoleCenPt3(1) = TheDalbezoLengthData5.yPtValue
            Temp_BoltHoleCenPt3(2) = TheDalbezoLengthData5.zPtValue
            ' TheDalbezoLengthData5 still holds the link-depth centre set above, so this measures the
            ' gap between the sink-level line and the link-depth line, rounded to 3 places. Its
            ' position is overwritten further down, so this read has to stay before that.
            TheDalbezoLengthData5.Length = Math.Round(AskTwoPointDistance(Temp_BoltHoleCenPt2, Temp_BoltHoleCenPt3), 3)

            '孔小径
            HoleDia = 0.5 * ThisHzk.HoleDia
            ' HoleDia is now the small radius, so a HoleDia of 6 gives walls 3 either side of
            ' BoltHoleCenPt.
            Line.start_point(0) = BoltHoleCenPt(0) + HoleDia * VectH_1(0)
            Line.start_point(1) = BoltHoleCenPt(1) + HoleDia * VectH_1(1)
            Line.start_point(2) = BoltHoleCenPt(2) + HoleDia * VectH_1(2)
            ' Each small-diameter wall climbs Data5.Length along Temp_Vect from the link-depth
            ' line, back toward the sink-level line.
            Line.end_point(0) = Line.start_point(0) + TheDalbezoLengthData5.Length * Temp_Vect(0)
            Line.end_point(1) = Line.start_point(1) + TheDalbezoLengthData5.Length * Temp_Vect(1)
            Line.end_point(2) = Line.start_point(2) + TheDalbezoLengthData5.Length * Temp_Vect(2)


            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            Line.start_point(0) = BoltHoleCenPt(0) - HoleDia * VectH_1(0)
            Line.start_point(1) = BoltHoleCenPt(1) - HoleDia * VectH_1(1)
            Line.start_point(2) = BoltHoleCenPt(2) - HoleDia * VectH_1(2)
            Line.end_point(0) = Line.start_point(0) + TheDalbezoLengthData5.Length * Temp_Vect(0)
            Line.end_point(1) = Line.start_point(1) + TheDalbezoLengthData5.Length * Temp_Vect(1)
            Line.end_point(2) = Line.start_point(2) + TheDalbezoLengthData5.Length * Temp_Vect(2)


            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            ' Data5 now takes the second wall and its midpoint, replacing the link-depth centre
            ' used for the length.
            TheDalbezoLengthData5.CurveObj = NXOpen.Utilities.NXObjectManager.Get(CurveObj)
            ' The label point is halfway along that wall: its start plus 0.5·Length along
            ' Temp_Vect.
            TheDalbezoLengthData5.xPtValue = Line.start_point(0) + 0.5 * TheDalbezoLengthData5.Length * Temp_Vect(0)
            TheDalbezoLengthData5.yPtValue = Line.start_point(1) + 0.5 * TheDalbezoLengthData5.Length * Temp_Vect(1)
            TheDalbezoLengthData5.zPtValue = Line.start_point(2) + 0.5 * TheDalbezoLengthData5.Length * Temp_Vect(2)

            ThePt4 = New Double(2) {}
            ' Only the z of this face point is used. It is turned into WCS because the bottom line
            ' is built in WCS and mapped below.
            Call AskFacePt(CM_BotFaceObj.Tag, 0.5, 0.5, ThePt4, ObjBoltDepth)
            '底面的点
            MapACS_to_WCS(ThePt4)


            '底面 1 水平中心线
            Line.start_point(0) = DalbezoTopPt1(0)
            Line.start_point(1) = DalbezoTopPt1(1)
            ' The bottom line keeps the WCS x and y of the outer top points and takes only the
            ' face point's z, so it lies straight under them.
            Line.start_point(2) = ThePt4(2)

            Line.end_point(0) = DalbezoTopPt3(0)
            Line.end_point(1) = DalbezoTopPt3(1)
            Line.end_point(2) = ThePt4(2)

            MapWCS_to_ACS(Line.start_point)
            MapWCS_to_ACS(Line.end_point)
            ' Temp_BoltHoleCenPt is reused here as the bottom line's ACS midpoint, since its
            ' sink-level value is no longer needed.
            Temp_BoltHoleCenPt(0) = 0.5 * (Line.start_point(0) + Line.end_point(0))
            Temp_BoltHoleCenPt(1) = 0.5 * (Line.start_point(1) + Line.end_point(1))
            Temp_BoltHoleCenPt(2) = 0.5 * (Line.start_point(2) + Line.end_point(2))

            '孔方向
            VectH(0) = Line.end_point(0) - Line.start_point(0)
            VectH(1) = Line.end_point(1) - Line.start_point(1)
            VectH(2) = Line.end_point(2) - Line.start_point(2)
            Call UnitVect(VectH)
            '要创建决定孔大小的中心线-----------------------------------------------------------
            HoleDia = 0.5 * ThisHzk.HoleSinkDia
            '孔大径
            Line.start_point(0) = Temp_BoltHoleCenPt(0) - HoleDia * VectH(0)
            Line.start_point(1) = Temp_BoltHoleCenPt(1) - HoleDia * VectH(1)
            Line.start_point(2) = Temp_BoltHoleCenPt(2) - HoleDia * VectH(2)
            Line.end_point(0) = Temp_BoltHoleCenPt(0) + HoleDia * VectH(0)
            Line.end_point(1) = Temp_BoltHoleCenPt(1) + HoleDia * VectH(1)
            Line.end_point(2) = Temp_BoltHoleCenPt(2) + HoleDia * VectH(2)

            ' Here the start is the "−" end, the reverse of the top large-diameter line.
            ' Temp_BoltHoleCenPt1 therefore pairs with BoltHoleCenPt2, and Temp_BoltHoleCenPt5
            ' with BoltHoleCenPt1.
            Temp_BoltHoleCenPt1 = New Double(2) {}
            Temp_BoltHoleCenPt1(0) = Line.start_point(0)
            Temp_BoltHoleCenPt1(1) = Line.start_point(1)
            Temp_BoltHoleCenPt1(2) = Line.start_point(2)

            Temp_BoltHoleCenPt5 = New Double(2) {}
            Temp_BoltHoleCenPt5(0) = Line.end_point(0)
            Temp_BoltHoleCenPt5(1) = Line.end_point(1)
            Temp_BoltHoleCenPt5(2) = Line.end_point(2)

            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            Temp_BoltHoleCenPt4 = New Double(2) {}
            ' This midpoint matches Temp_BoltHoleCenPt, because the line is symmetric about it. It
            ' is the far end for LinearDim.
            Temp_BoltHoleCenPt4(0) = 0.5 * (Line.start_point(0) + Line.end_point(0))
            Temp_BoltHoleCenPt4(1) = 0.5 * (Line.start_point(1) + Line.end_point(1))
            Temp_BoltHoleCenPt4(2) = 0.5 * (Line.start_point(2) + Line.end_point(2))

            ' Distance from the sink-level midpoint to the bottom-face midpoint, less the link
            ' depth. For example, 25.0 − 1.0 gives 24.0. ToString uses the invariant culture, so the
            ' stored decimal separator is always a dot, as Val reads it.
            LinearDim = DistOfTwoPt(BoltHoleCenPt3, Temp_BoltHoleCenPt4) - ThisHzk.HoleDalbezoLinkDepth
            ' TheHzkAttribInfo is a separate holder from TheAttribInfo, and the depth goes on
            ' The_Top_Hzk_Arc rather than on any curve built here.
            TheHzkAttribInfo.Title = "DranoTix_DalbezoBackSinkDepth"
            TheHzkAttribInfo.StringValue = LinearDim.ToString(System.Globalization.CultureInfo.InvariantCulture)

            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, CType(1, NXOpen.Update.Option))

            '水平线
            Line.start_point(0) = BoltHoleCenPt2(0)
            Line.start_point(1) = BoltHoleCenPt2(1)
            Line.start_point(2) = BoltHoleCenPt2(2)

            Line.end_point(0) = Temp_BoltHoleCenPt1(0)
            Line.end_point(1) = Temp_BoltHoleCenPt1(1)
            Line.end_point(2) = Temp_BoltHoleCenPt1(2)


            ' The first large-diameter wall joins the "−" ends of the top and bottom lines.
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)

            TheDalbezoLengthData6.CurveObj = NXOpen.Utilities.NXObjectManager.Get(CurveObj)
            ' Slot 6's label sits at the middle of this wall, and its length is LinearDim, so
            ' 24.126 becomes 24.13.
            TheDalbezoLengthData6.xPtValue = 0.5 * (Line.start_point(0) + Line.end_point(0))
            TheDalbezoLengthData6.yPtValue = 0.5 * (Line.start_point(1) + Line.end_point(1))
            TheDalbezoLengthData6.zPtValue = 0.5 * (Line.start_point(2) + Line.end_point(2))
            ' Rounded to 2 places, unlike the 3 places used for the other lengths.
            TheDalbezoLengthData6.Length = Math.Round(LinearDim, 2) ' 孔深度

            '水平线
            Line.start_point(0) = BoltHoleCenPt1(0)
            Line.start_point(1) = BoltHoleCenPt1(1)
            Line.start_point(2) = BoltHoleCenPt1(2)

            Line.end_point(0) = Temp_BoltHoleCenPt5(0)
            Line.end_point(1) = Temp_BoltHoleCenPt5(1)
            Line.end_point(2) = Temp_BoltHoleCenPt5(2)

            ' The second wall joins the "+" ends. It is created and recorded, but no slot keeps
            ' it.
            gate.ufSess.Curve.CreateLine(Line, CurveObj)
            ugCurveNum += 1
            If ugCurveNum > 100000 Then
                ReDim Preserve ugCurve(ugCurveNum)
            End If
            ugCurve(ugCurveNum) = CurveObj
            Call SetCurveLayerFontColorAttrib(CurveObj, TheBoundaryColor)


            ' Data7 labels the same curve as Data6 and carries the text from CreateDalbezoBolt instead
            ' of a length.
            TheDalbezoLengthData7.CurveObj = TheDalbezoLengthData6.CurveObj
            ' Slot 7's point is link_start_pt from CreateDalbezoBolt, not a point on this curve.
            TheDalbezoLengthData7.xPtValue = link_start_pt(0)
            TheDalbezoLengthData7.yPtValue = link_start_pt(1)
            TheDalbezoLengthData7.zPtValue = link_start_pt(2)
            TheDalbezoLengthData7.DisplayMessage = DepthText

            ' Data4's position is replaced only now, after every read of its midpoint above. The
            ' label moves 0.65·BoltMRad along VectH_1, e.g. 3.25 for BoltMRad 5.
            TheDalbezoLengthData4.xPtValue = BoltWeldCenPt3(0)
            TheDalbezoLengthData4.yPtValue = BoltWeldCenPt3(1)
            TheDalbezoLengthData4.zPtValue = BoltWeldCenPt3(2)

            ' Data2/Data8 and Data6/Data7 share curves, so those curves are passed here twice.
            Call WriteMessageAttrib(TheDalbezoLengthData1.CurveObj)
            Call WriteMessageAttrib(TheDalbezoLengthData2.CurveObj)
            Call WriteMessageAttrib(TheDalbezoLengthData3.CurveObj)
            Call WriteMessageAttrib(TheDalbezoLengthData4.CurveObj)
            Call WriteMessageAttrib(TheDalbezoLengthData5.CurveObj)
            Call WriteMessageAttrib(TheDalbezoLengthData6.CurveObj)
            Call WriteMessageAttrib(TheDalbezoLengthData7.CurveObj)
            Call WriteMessageAttrib(TheDalbezoLengthData8.CurveObj)
            ' Data9 is used only under the same condition that calls CreateDalbezoBolt.
            If ThisHzk.HoleBoltToDraw = True And ThisHzk.CreateNormalHzk = False Then
                Call WriteMessageAttrib(TheDalbezoLengthData9.CurveObj)
            End If

            ' All label points were stored in ACS, which is what DisplayTempTextByAcsPoint takes.
            Call DisplayTempTextByAcsPoint(TheDalbezoLengthData1.xPtValue, TheDalbezoLengthData1.yPtValue, TheDalbezoLengthData1.zPtValue, TheDalbezoLengthData1.Length.ToString)
            Call DisplayTempTextByAcsPoint(TheDalbezoLengthData2.xPtValue, TheDalbezoLengthData2.yPtValue, TheDalbezoLengthData2.zPtValue, TheDalbezoLengthData2.Length.ToString)
            Call DisplayTempTextByAcsPoint(TheDalbezoLengthData3.xPtValue, TheDalbezoLengthData3.yPtValue, TheDalbezoLengthData3.zPtValue, TheDalbezoLengthData3.Length.ToString)
            Call DisplayTempTextByAcsPoint(TheDalbezoLengthData4.xPtValue, TheDalbezoLengthData4.yPtValue, TheDalbezoLengthData4.zPtValue, TheDalbezoLengthData4.Length.ToString)
            Call DisplayTempTextByAcsPoint(TheDalbezoLengthData5.xPtValue, TheDalbezoLengthData5.yPtValue, TheDalbezoLengthData5.zPtValue, TheDalbezoLengthData5.Length.ToString)
            Call DisplayTempTextByAcsPoint(TheDalbezoLengthData6.xPtValue, TheDalbezoLengthData6.yPtValue, TheDalbezoLengthData6.zPtValue, TheDalbezoLengthData6.Length.ToString)
            ' Slots 7 and 8 show their messages with explicit anchor values; the other slots use
            ' the default anchor.
            Call DisplayTempTextByAcsPoint(TheDalbezoLengthData7.xPtValue, TheDalbezoLengthData7.yPtValue, TheDalbezoLengthData7.zPtValue, TheDalbezoLengthData7.DisplayMessage, CType(5, NXOpen.UF.UFDisp.TextRef))
            Call DisplayTempTextByAcsPoint(TheDalbezoLengthData8.xPtValue, TheDalbezoLengthData8.yPtValue, TheDalbezoLengthData8.zPtValue, TheDalbezoLengthData8.DisplayMessage, CType(7, NXOpen.UF.UFDisp.TextRef))

            If ThisHzk.HoleBoltToDraw = True And ThisHzk.CreateNormalHzk = False Then
                ' Slot 9's length is shown unrounded here, but WriteMessageAttrib stored it
                ' rounded to two places, so a label redrawn later from the attributes can differ
                ' from this one.
                Call DisplayTempTextByAcsPoint(TheDalbezoLengthData9.xPtValue, TheDalbezoLengthData9.yPtValue, TheDalbezoLengthData9.zPtValue, TheDalbezoLengthData9.Length.ToString)
            End If

        Catch ex As Exception
            ' Exception.ToString includes the type, message and stack trace. After the box closes,
            ' the routine returns without drawing the remaining curves or labels.
            MsgBox(ex.ToString)
        End Try
    End Sub
End Module
