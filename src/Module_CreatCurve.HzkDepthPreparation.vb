' Works out the slot geometry for a block milled into the surface TheTireSideFace. It finds three
' width points (outer, middle, inside), projects them onto that surface, and derives a floor
' depth, a top point and a clearance plane. PrepareHzkData is the entry point: it calls
' AutoGetDalbezoWidthIniPt when no radial line is selected, and GetNowDalbezoDepth to convert the
' entered depth. Results are passed through module-level fields such as DalbezoMidPt_2D,
' DalbezoTopPt_3D, TheNowDalbezoDepth, DalbezoPlanClearnce and TheDalbezoMinRadius, not through
' return values, so they only hold a complete set for this run after a True return.
' SetFaceNameForGrip is separate: it gives faces a ZCWFACE3D_ name and lists the names in a text
' file.
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports System
Imports System.IO
Imports System.Math
Imports System.DirectoryServices
Imports System.Text.RegularExpressions
Partial Module Module_CreatCurve


    Public Function PrepareHzkData(ByVal DepthMidPlace As Integer, ByVal DalbezoHzkDepth As Double, ByVal RdbMidLayer_Checked As Boolean, ByVal RdbRelative_Checked As Boolean, ByVal Val_TextBoxRelative As Double, ByVal Val_TextBoxZvalue As Double, ByVal HzkWidth As Double, ByVal HzkCenRad As Double, ByVal ThisTopArcTag As Tag) As Boolean
        Dim tempPt1(2), tempPt2(2) As Double

        ' Each RGB setting is turned into the nearest index in the display color table and stored
        ' in the matching Comput field. This runs on every call and sits before the Try, so an
        ' exception here is not caught by the handler below.
        gate.ufSess.Disp.AskClosestColor(0, Comput.TextColorRgb, 1, Comput.TheTextColor)
        gate.ufSess.Disp.AskClosestColor(0, Comput.CenLineColorRgb, 1, Comput.TheCenterLineColor)
        gate.ufSess.Disp.AskClosestColor(0, Comput.FillColorRgb, 1, Comput.TheFillColor)
        gate.ufSess.Disp.AskClosestColor(0, Comput.BoundaryColorRgb, 1, Comput.TheBoundaryColor)
        gate.ufSess.Disp.AskClosestColor(0, Comput.Text3DColorRgb, 1, Comput.The3DFaceTextColor)
        gate.ufSess.Disp.AskClosestColor(0, Comput.SinkHoleColorRgb, 1, Comput.TheSinkHoleColor)
        gate.ufSess.Disp.AskClosestColor(0, Comput.HoleColorRgb, 1, Comput.TheHoleColor)
        gate.ufSess.Disp.AskClosestColor(0, Comput.MHoleColorRgb, 1, Comput.TheMHoleColor)
        gate.ufSess.Disp.AskClosestColor(0, Comput.VentLineColorRgb, 1, Comput.TheVentLineColor)
        gate.ufSess.Disp.AskClosestColor(0, Comput.VentHoleColorRgb, 1, Comput.TheVentHoleColor)
        Try


            ' The result starts as False, so any exit before the final assignment reports failure.
            PrepareHzkData = False

            ' Status 3 is the NX alive state. If the top arc is not alive and there is no radial
            ' line, AutoGetDalbezoWidthIniPt falls back to sampling the boundary curves. The user is
            ' only warned and the run continues.
            If gate.ufSess.Obj.AskStatus(ThisTopArcTag) <> UFConstants.UF_OBJ_ALIVE Then
                If DalbezoRadialLine Is Nothing Then


                    ' The warning asks the user to check the slot size by hand and suggests
                    ' selecting the block width line and running again. Execution then continues.
                    MsgBox("这不是由本软件直接创建的活字块，为了安全起见，请手工确认创建的活字槽尺寸是否正确。建议选择活字块宽度线后重新进行操作！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "提示")
                End If
            End If
            ' A selected radial line gives the width points directly as its start, midpoint and
            ' end (parameters 0, 0.5 and 1). Otherwise the points come from the top arc or from
            ' the boundary curves.
            If DalbezoRadialLine Is Nothing Then


                AutoGetDalbezoWidthIniPt(DalbezoOutPt_2D_Ini, DalbezoMidPt_2D_Ini, DalbezoInsidePt_2D_Ini, HzkWidth, HzkCenRad, ThisTopArcTag)

            Else
                Comput.AskCurvePt(DalbezoRadialLine.Tag, 0, DalbezoOutPt_2D_Ini)
                Comput.AskCurvePt(DalbezoRadialLine.Tag, 0.5, DalbezoMidPt_2D_Ini)
                Comput.AskCurvePt(DalbezoRadialLine.Tag, 1, DalbezoInsidePt_2D_Ini)
            End If


            ' The width is measured between the picked points, before the swap and projection
            ' below change the working copies.
            TheDalbezoWidth = Comput.DistOfTwoPt(DalbezoOutPt_2D_Ini, DalbezoInsidePt_2D_Ini)

            ' The clearance plane is reset to the origin with the spindle direction. If projection
            ' fails below, the plane is left at the origin rather than keeping a point from an
            ' earlier run.
            DalbezoPlanClearnce.xPt = 0
            DalbezoPlanClearnce.yPt = 0
            DalbezoPlanClearnce.zpt = 0
            DalbezoPlanClearnce.xVect = DalbezoPlanMillSplindleVect(0)
            DalbezoPlanClearnce.yVect = DalbezoPlanMillSplindleVect(1)
            DalbezoPlanClearnce.zVect = DalbezoPlanMillSplindleVect(2)


            ' Working copies are made so that the _Ini points keep the points as first obtained.
            DalbezoOutPt_2D(0) = DalbezoOutPt_2D_Ini(0)
            DalbezoOutPt_2D(1) = DalbezoOutPt_2D_Ini(1)
            DalbezoOutPt_2D(2) = DalbezoOutPt_2D_Ini(2)
            DalbezoMidPt_2D(0) = DalbezoMidPt_2D_Ini(0)
            DalbezoMidPt_2D(1) = DalbezoMidPt_2D_Ini(1)
            DalbezoMidPt_2D(2) = DalbezoMidPt_2D_Ini(2)
            DalbezoInsidePt_2D(0) = DalbezoInsidePt_2D_Ini(0)
            DalbezoInsidePt_2D(1) = DalbezoInsidePt_2D_Ini(1)
            DalbezoInsidePt_2D(2) = DalbezoInsidePt_2D_Ini(2)

            Comput.MapACS_to_WCS(DalbezoOutPt_2D)
            Comput.MapACS_to_WCS(DalbezoMidPt_2D)
            Comput.MapACS_to_WCS(DalbezoInsidePt_2D)
            tempPt2(0) = 0
            tempPt2(1) = 0
            tempPt2(2) = 0
            ' In WCS, whichever point is nearer the WCS origin becomes the inside point. Example:
            ' if the outer point is 280 from the origin and the inside point is 300, they swap, so
            ' DalbezoOutPt_2D ends at distance 300.
            If Comput.DistOfTwoPt(DalbezoOutPt_2D, tempPt2) < Comput.DistOfTwoPt(DalbezoInsidePt_2D, tempPt2) Then
                tempPt1(0) = DalbezoOutPt_2D(0)
                tempPt1(1) = DalbezoOutPt_2D(1)
                tempPt1(2) = DalbezoOutPt_2D(2)
                DalbezoOutPt_2D(0) = DalbezoInsidePt_2D(0)
                DalbezoOutPt_2D(1) = DalbezoInsidePt_2D(1)
                DalbezoOutPt_2D(2) = DalbezoInsidePt_2D(2)
                DalbezoInsidePt_2D(0) = tempPt1(0)
                DalbezoInsidePt_2D(1) = tempPt1(1)
                DalbezoInsidePt_2D(2) = tempPt1(2)
            End If


            ' The points go back to ACS for projection.
            MapWCS_to_ACS(DalbezoInsidePt_2D)
            MapWCS_to_ACS(DalbezoMidPt_2D)
            MapWCS_to_ACS(DalbezoOutPt_2D)


            Dim DalbezoOutPt_t(2, 2) As Double

            ' Rows are packed as inside, middle, outer, and the projected rows are read back in
            ' that same order.
            DalbezoOutPt_t(0, 0) = DalbezoInsidePt_2D(0)
            DalbezoOutPt_t(0, 1) = DalbezoInsidePt_2D(1)
            DalbezoOutPt_t(0, 2) = DalbezoInsidePt_2D(2)
            DalbezoOutPt_t(1, 0) = DalbezoMidPt_2D(0)
            DalbezoOutPt_t(1, 1) = DalbezoMidPt_2D(1)
            DalbezoOutPt_t(1, 2) = DalbezoMidPt_2D(2)
            DalbezoOutPt_t(2, 0) = DalbezoOutPt_2D(0)
            DalbezoOutPt_t(2, 1) = DalbezoOutPt_2D(1)
            DalbezoOutPt_t(2, 2) = DalbezoOutPt_2D(2)
            Dim LocationPt_t(2, 2) As Double
            Dim theSuccessful As Boolean

            theSuccessful = False
            ' Projects the three rows onto TheTireSideFace into LocationPt_t. Only theSuccessful
            ' decides whether the results are used.
            CreateProjectPoint(DalbezoOutPt_t, 2, UG_Curve.TheTireSideFace, LocationPt_t, theSuccessful)

            If theSuccessful = True Then

                DalbezoInsidePt_2D(0) = LocationPt_t(0, 0)
                DalbezoInsidePt_2D(1) = LocationPt_t(0, 1)
                DalbezoInsidePt_2D(2) = LocationPt_t(0, 2)

                DalbezoMidPt_2D(0) = LocationPt_t(1, 0)
                DalbezoMidPt_2D(1) = LocationPt_t(1, 1)
                DalbezoMidPt_2D(2) = LocationPt_t(1, 2)

                DalbezoOutPt_2D(0) = LocationPt_t(2, 0)
                DalbezoOutPt_2D(1) = LocationPt_t(2, 1)
                DalbezoOutPt_2D(2) = LocationPt_t(2, 2)
            Else
                ' The message says the section cannot be drawn and points to a missed surface or a
                ' block lying beyond the surface. The working points are left unprojected.
                MsgBox("剖面无法绘制！注意是否漏选了曲面，或者活字块已经超出了曲面范围！", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
                Return False
            End If


            ' From here on, all Z comparisons use the WCS Z of the projected points.
            Comput.MapACS_to_WCS(DalbezoOutPt_2D)
            Comput.MapACS_to_WCS(DalbezoMidPt_2D)
            Comput.MapACS_to_WCS(DalbezoInsidePt_2D)
            Dim TheMinZ As Double
            Dim TheInsideZ As Double
            Dim TheOutterZ As Double

            Dim TheMaxZ As Double

            Dim MidPt_WCS_Z As Double

            'divid to three useful group of arc
            MidPt_WCS_Z = DalbezoMidPt_2D(2)
            ' DalbezoTopPt1 to DalbezoTopPt3 keep the projected surface points in outer, middle,
            ' inside order, before DalbezoMidPt_2D is lowered to the floor.
            DalbezoTopPt1(0) = DalbezoOutPt_2D(0)
            DalbezoTopPt1(1) = DalbezoOutPt_2D(1)
            DalbezoTopPt1(2) = DalbezoOutPt_2D(2)
            DalbezoTopPt2(0) = DalbezoMidPt_2D(0)
            DalbezoTopPt2(1) = DalbezoMidPt_2D(1)
            DalbezoTopPt2(2) = DalbezoMidPt_2D(2)
            DalbezoTopPt3(0) = DalbezoInsidePt_2D(0)
            DalbezoTopPt3(1) = DalbezoInsidePt_2D(1)
            DalbezoTopPt3(2) = DalbezoInsidePt_2D(2)


            TheInsideZ = DalbezoInsidePt_2D(2)

            TheOutterZ = DalbezoOutPt_2D(2)

            ' Min and max start from the middle Z and are widened by the outer and inside Z.
            ' Example: outer 12, middle 10 and inside 9 give TheMinZ 9 and TheMaxZ 12.
            TheMinZ = DalbezoMidPt_2D(2)
            TheMaxZ = DalbezoMidPt_2D(2)
            If TheMinZ > DalbezoOutPt_2D(2) Then
                TheMinZ = DalbezoOutPt_2D(2)
            End If
            If TheMaxZ < DalbezoOutPt_2D(2) Then
                TheMaxZ = DalbezoOutPt_2D(2)
            End If
            If TheMinZ > DalbezoInsidePt_2D(2) Then
                TheMinZ = DalbezoInsidePt_2D(2)
            End If
            If TheMaxZ < DalbezoInsidePt_2D(2) Then
                TheMaxZ = DalbezoInsidePt_2D(2)
            End If

            ' At this point TheMinZ holds the lowest and TheMaxZ the highest of the
            ' three projected Z values.
            TheNowDalbezoDepth = GetNowDalbezoDepth(DepthMidPlace, DalbezoHzkDepth, TheMinZ, DalbezoMidPt_2D(2), TheMaxZ, TheInsideZ, TheOutterZ)

            ' The top point is the highest projected point, with ties keeping the earlier
            ' candidate (inside, then outer, then middle). Example with outer 12, middle 10,
            ' inside 9: inside is replaced by outer, and middle is lower, so the top is the outer
            ' point at Z 12.
            DalbezoTopPt_3D(0) = DalbezoInsidePt_2D(0)
            DalbezoTopPt_3D(1) = DalbezoInsidePt_2D(1)
            DalbezoTopPt_3D(2) = DalbezoInsidePt_2D(2)
            If DalbezoTopPt_3D(2) < DalbezoOutPt_2D(2) Then
                DalbezoTopPt_3D(0) = DalbezoOutPt_2D(0)
                DalbezoTopPt_3D(1) = DalbezoOutPt_2D(1)
                DalbezoTopPt_3D(2) = DalbezoOutPt_2D(2)
            End If
            If DalbezoTopPt_3D(2) < DalbezoMidPt_2D(2) Then
                DalbezoTopPt_3D(0) = DalbezoMidPt_2D(0)
                DalbezoTopPt_3D(1) = DalbezoMidPt_2D(1)
                DalbezoTopPt_3D(2) = DalbezoMidPt_2D(2)
            End If
            ' With the middle-layer option only Z changes to the middle Z; X and Y stay those of
            ' the highest point.
            If RdbMidLayer_Checked = True Then
                DalbezoTopPt_3D(2) = DalbezoMidPt_2D(2)
            End If

            Dim ThisTopZ As Double
            ThisTopZ = DalbezoTopPt_3D(2)
            ' From here DalbezoMidPt_2D holds the floor point, not the surface midpoint. MidPt_WCS_Z
            ' keeps the surface Z for the delta below.
            DalbezoMidPt_2D(2) = DalbezoMidPt_2D(2) - TheNowDalbezoDepth

            ' This is how far the top sits above the surface midpoint, and it is 0 with the
            ' middle-layer option. Example: top 12 and middle 10 give 2.
            TheDalbezoDelatDepthFromMidPt = ThisTopZ - MidPt_WCS_Z

            ' Total vertical depth equals TheNowDalbezoDepth plus the delta above. Example: depth
            ' 3 and delta 2 give 5, measured from Z 12 down to a floor at Z 7.
            Mill_K_Type_VerTotalDepth = DalbezoTopPt_3D(2) - DalbezoMidPt_2D(2)
            DalbezoFloorPtForBack(0) = DalbezoMidPt_2D(0)
            DalbezoFloorPtForBack(1) = DalbezoMidPt_2D(1)
            DalbezoFloorPtForBack(2) = DalbezoMidPt_2D(2)
            ' Relative mode places the clearance plane Val_TextBoxRelative above the top point;
            ' otherwise Val_TextBoxZvalue is used as an absolute Z. In both cases the plane point
            ' sits over the top point in X and Y.
            If RdbRelative_Checked = True Then
                DalbezoPlanClearnce.xPt = DalbezoTopPt_3D(0)
                DalbezoPlanClearnce.yPt = DalbezoTopPt_3D(1)
                DalbezoPlanClearnce.zpt = DalbezoTopPt_3D(2) + Val_TextBoxRelative
            Else
                DalbezoPlanClearnce.xPt = DalbezoTopPt_3D(0)
                DalbezoPlanClearnce.yPt = DalbezoTopPt_3D(1)
                DalbezoPlanClearnce.zpt = Val_TextBoxZvalue

            End If
            DalbezoPlanClearnce.xVect = DalbezoPlanMillSplindleVect(0)
            DalbezoPlanClearnce.yVect = DalbezoPlanMillSplindleVect(1)
            DalbezoPlanClearnce.zVect = DalbezoPlanMillSplindleVect(2)
            PrepareHzkData = True
        Catch ex As System.Exception
            ' Any exception shows a sidewall-profile error with the exception text and returns
            ' False. Fields set before the failure keep their new values.
            MsgBox("胎侧曲面轮廓错误！注意是否漏选了曲面。" & vbCrLf & vbCrLf & ex.ToString(), MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            PrepareHzkData = False
            Exit Function

        End Try

    End Function

    ''' <summary>
    ''' Converts the entered depth into a depth below the middle point, so that the floor Z (middle
    ''' Z minus result) equals a reference Z minus DepthValue. Mode 1 measures from the lowest
    ''' point, 2 from the highest, 3 from the inside point and 4 from the outer point. Mode 0 and
    ''' any other value return DepthValue unchanged. Example: DepthValue 2, middle 10, lowest 9 and
    ''' mode 1 give 3, so the floor is at 7.
    ''' </summary>
    Public Function GetNowDalbezoDepth(ByVal DepthMidPlace As Integer, ByVal DepthValue As Double, ByVal ThisMin_Z As Double, ByVal ThisMid_Z As Double, ByVal ThisMax_Z As Double, ByVal ThisIns_Z As Double, ByVal ThisOut_Z As Double) As Double
        GetNowDalbezoDepth = DepthValue
        Select Case DepthMidPlace
            Case 0
                GetNowDalbezoDepth = DepthValue
                Exit Function
            Case 1
                GetNowDalbezoDepth = DepthValue + ThisMid_Z - ThisMin_Z
                Exit Function
            Case 2
                GetNowDalbezoDepth = DepthValue + ThisMid_Z - ThisMax_Z
                Exit Function
            Case 3
                GetNowDalbezoDepth = DepthValue + ThisMid_Z - ThisIns_Z
                Exit Function
            Case 4
                GetNowDalbezoDepth = DepthValue + ThisMid_Z - ThisOut_Z
                Exit Function
        End Select


    End Function
    ''' <summary>
    ''' Fills the outer, middle and inner start points of the slot width line in ACS. With a live
    ''' top arc and a width above 0.1 it steps the given width inward from the arc's midpoint.
    ''' Otherwise it derives the points from the boundary curves. It also sets TheDalbezoMinRadius to
    ''' the smallest radius reported for the boundary curves.
    ''' </summary>
    Public Sub AutoGetDalbezoWidthIniPt(ByRef OutSidePt() As Double, ByRef MidPt() As Double, ByRef InSidePt() As Double, ByVal ThisHzkWidth As Double, ByVal ThisHzkCenRad As Double, ByVal ThisTopArcTag As Tag)
        Dim ThisCurvePt(2) As Double
        Dim ThisArcRad As Double
        Dim i As Integer

        ' Both conditions are required for the arc branch; a width of 0.1 or less uses boundary
        ' sampling even when the arc is alive.
        If (gate.ufSess.Obj.AskStatus(ThisTopArcTag) = UFConstants.UF_OBJ_ALIVE) And ThisHzkWidth > 0.1 Then
            'here defined the tire top plane and start to used the width of kcz to compute the cutline inital points

            Dim ArcPt05(2), RadialVect(2) As Double
            Dim objtype As Integer
            Dim objsubtype As Integer
            Dim TopCenArc As Arc


            ' The arc midpoint at parameter 0.5 becomes the outer point, and the width is stepped
            ' from it along RadialVect.
            Call AskCurvePt(ThisTopArcTag, 0.5, ArcPt05)


            gate.ufSess.Obj.AskTypeAndSubtype(ThisTopArcTag, objtype, objsubtype)
            ' For an arc or circle, the direction runs from the midpoint toward the arc center.
            If objtype = UFConstants.UF_circle_type Then


                TopCenArc = NXOpen.Utilities.NXObjectManager.Get(ThisTopArcTag)
                RadialVect(0) = TopCenArc.CenterPoint.X - ArcPt05(0)
                RadialVect(1) = TopCenArc.CenterPoint.Y - ArcPt05(1)
                RadialVect(2) = TopCenArc.CenterPoint.Z - ArcPt05(2)
                Call UnitVect(RadialVect)
            Else

                ' For any other curve type, the direction runs toward the average midpoint of the
                ' boundary curves other than the top arc. Skipped curves do not add to CurveCount.
                Dim CenPtOfCloseCurve(2) As Double
                Dim CurveCount As Integer
                CurveCount = 0
                ' DalbezoPlanMillBoundNum is the last index, not the count, so the loop covers
                ' DalbezoPlanMillBoundNum + 1 curves.
                For i = 0 To DalbezoPlanMillBoundNum
                    If DalbezoPlanMillBoundCurveObj(i).Tag <> ThisTopArcTag Then
                        Call AskCurvePt(DalbezoPlanMillBoundCurveObj(i).Tag, 0.5, ThisCurvePt)
                        CurveCount = CurveCount + 1
                        ' The sum array starts at zero, so if curve 0 is the top arc and is
                        ' skipped, later curves still add onto a zero start.
                        If i = 0 Then
                            CenPtOfCloseCurve(0) = ThisCurvePt(0)
                            CenPtOfCloseCurve(1) = ThisCurvePt(1)
                            CenPtOfCloseCurve(2) = ThisCurvePt(2)
                        Else
                            CenPtOfCloseCurve(0) = CenPtOfCloseCurve(0) + ThisCurvePt(0)
                            CenPtOfCloseCurve(1) = CenPtOfCloseCurve(1) + ThisCurvePt(1)
                            CenPtOfCloseCurve(2) = CenPtOfCloseCurve(2) + ThisCurvePt(2)
                        End If
                    End If
                Next
                CenPtOfCloseCurve(0) = CenPtOfCloseCurve(0) / CurveCount
                CenPtOfCloseCurve(1) = CenPtOfCloseCurve(1) / CurveCount
                CenPtOfCloseCurve(2) = CenPtOfCloseCurve(2) / CurveCount
                RadialVect(0) = CenPtOfCloseCurve(0) - ArcPt05(0)
                RadialVect(1) = CenPtOfCloseCurve(1) - ArcPt05(1)
                RadialVect(2) = CenPtOfCloseCurve(2) - ArcPt05(2)
                Call UnitVect(RadialVect)
            End If

            OutSidePt(0) = ArcPt05(0)
            OutSidePt(1) = ArcPt05(1)
            OutSidePt(2) = ArcPt05(2)

            ' Example: arc midpoint (100, 0, 0), direction (-1, 0, 0) and width 4 give a middle
            ' point of (98, 0, 0) and an inside point of (96, 0, 0).
            MidPt(0) = ArcPt05(0) + 0.5 * ThisHzkWidth * RadialVect(0)
            MidPt(1) = ArcPt05(1) + 0.5 * ThisHzkWidth * RadialVect(1)
            MidPt(2) = ArcPt05(2) + 0.5 * ThisHzkWidth * RadialVect(2)

            InSidePt(0) = ArcPt05(0) + ThisHzkWidth * RadialVect(0)
            InSidePt(1) = ArcPt05(1) + ThisHzkWidth * RadialVect(1)
            InSidePt(2) = ArcPt05(2) + ThisHzkWidth * RadialVect(2)

            ' TheDalbezoMinRadius becomes the smallest radius reported at parameter 0.5 across all
            ' boundary curves, with the first curve seeding it.
            For i = 0 To DalbezoPlanMillBoundNum

                Call AskCurvePt(DalbezoPlanMillBoundCurveObj(i).Tag, 0.5, ThisCurvePt, ThisArcRad)
                If i = 0 Then

                    TheDalbezoMinRadius = ThisArcRad
                Else
                    If TheDalbezoMinRadius > ThisArcRad Then
                        TheDalbezoMinRadius = ThisArcRad
                    End If

                End If

            Next
        Else
            'get the center of closeted point 
            Dim TheCurvePoint(DalbezoPlanMillBoundNum) As CurveFivePtStruct
            Dim TheTotalPtNum As Integer

            Dim CenOutRadMax As Double
            Dim CenOutRadMin As Double

            Dim OutCentAngMax As Double
            Dim OutCentAngMin As Double


            Dim CenPtOfClosedCurve(2) As Double


            Dim CurveParam As Double
            Dim CurveUnit As Double
            CenOutRadMax = 0
            CenOutRadMin = 0
            OutCentAngMax = 0
            OutCentAngMin = 0
            ' There are five samples per boundary curve, so the centroid divides by 5 × (last
            ' index + 1). Example: last index 3 gives 20.
            TheTotalPtNum = 5 * (DalbezoPlanMillBoundNum + 1)
            'end of total point number 

            CurveParam = 0
            ' CurveParam is 0 and CurveUnit is 1, so the samples fall at parameters 0, 0.25, 0.5,
            ' 0.75 and 1 on each curve.
            CurveUnit = 1 - CurveParam

            For i = 0 To DalbezoPlanMillBoundNum

                Call AskCurvePt(DalbezoPlanMillBoundCurveObj(i).Tag, CurveParam, ThisCurvePt, ThisArcRad)


                If i = 0 Then

                    ' The first sample seeds the centroid sum in ACS before it is mapped. Its
                    ' squared XY distance from the WCS origin and its Atan2 angle seed both the
                    ' max and the min; the distances are square-rooted after the loop.
                    CenPtOfClosedCurve(0) = ThisCurvePt(0)
                    CenPtOfClosedCurve(1) = ThisCurvePt(1)
                    CenPtOfClosedCurve(2) = ThisCurvePt(2)

                    Call MapACS_to_WCS(ThisCurvePt)

                    CenOutRadMax = ThisCurvePt(0) * ThisCurvePt(0) + ThisCurvePt(1) * ThisCurvePt(1)
                    OutCentAngMax = Atan2(ThisCurvePt(1), ThisCurvePt(0))

                    CenOutRadMin = CenOutRadMax
                    OutCentAngMin = OutCentAngMax

                    TheDalbezoMinRadius = ThisArcRad
                Else
                    ' Every later sample goes through GetHzkMaxMinDistPointCenPt with the running
                    ' extremes before being added to the sum.
                    Call GetHzkMaxMinDistPointCenPt(CenOutRadMax, CenOutRadMin, OutCentAngMax, OutCentAngMin, ThisCurvePt)

                    CenPtOfClosedCurve(0) = CenPtOfClosedCurve(0) + ThisCurvePt(0)
                    CenPtOfClosedCurve(1) = CenPtOfClosedCurve(1) + ThisCurvePt(1)
                    CenPtOfClosedCurve(2) = CenPtOfClosedCurve(2) + ThisCurvePt(2)
                    If TheDalbezoMinRadius > ThisArcRad Then
                        TheDalbezoMinRadius = ThisArcRad
                    End If
                End If

                Call AskCurvePt(DalbezoPlanMillBoundCurveObj(i).Tag, CurveParam + 0.25 * CurveUnit, ThisCurvePt, ThisArcRad)

                Call GetHzkMaxMinDistPointCenPt(CenOutRadMax, CenOutRadMin, OutCentAngMax, OutCentAngMin, ThisCurvePt)

                CenPtOfClosedCurve(0) = CenPtOfClosedCurve(0) + ThisCurvePt(0)
                CenPtOfClosedCurve(1) = CenPtOfClosedCurve(1) + ThisCurvePt(1)
                CenPtOfClosedCurve(2) = CenPtOfClosedCurve(2) + ThisCurvePt(2)
                ' Each sample's reported radius also feeds into the running TheDalbezoMinRadius.
                If TheDalbezoMinRadius > ThisArcRad Then
                    TheDalbezoMinRadius = ThisArcRad
                End If
                Call AskCurvePt(DalbezoPlanMillBoundCurveObj(i).Tag, CurveParam + 0.5 * CurveUnit, ThisCurvePt, ThisArcRad)

                Call GetHzkMaxMinDistPointCenPt(CenOutRadMax, CenOutRadMin, OutCentAngMax, OutCentAngMin, ThisCurvePt)

                CenPtOfClosedCurve(0) = CenPtOfClosedCurve(0) + ThisCurvePt(0)
                CenPtOfClosedCurve(1) = CenPtOfClosedCurve(1) + ThisCurvePt(1)
                CenPtOfClosedCurve(2) = CenPtOfClosedCurve(2) + ThisCurvePt(2)
                If TheDalbezoMinRadius > ThisArcRad Then
                    TheDalbezoMinRadius = ThisArcRad
                End If

                Call AskCurvePt(DalbezoPlanMillBoundCurveObj(i).Tag, CurveParam + 0.75 * CurveUnit, ThisCurvePt, ThisArcRad)

                Call GetHzkMaxMinDistPointCenPt(CenOutRadMax, CenOutRadMin, OutCentAngMax, OutCentAngMin, ThisCurvePt)

                CenPtOfClosedCurve(0) = CenPtOfClosedCurve(0) + ThisCurvePt(0)
                CenPtOfClosedCurve(1) = CenPtOfClosedCurve(1) + ThisCurvePt(1)
                CenPtOfClosedCurve(2) = CenPtOfClosedCurve(2) + ThisCurvePt(2)
                If TheDalbezoMinRadius > ThisArcRad Then
                    TheDalbezoMinRadius = ThisArcRad
                End If

                Call AskCurvePt(DalbezoPlanMillBoundCurveObj(i).Tag, CurveParam + CurveUnit, ThisCurvePt, ThisArcRad)

                Call GetHzkMaxMinDistPointCenPt(CenOutRadMax, CenOutRadMin, OutCentAngMax, OutCentAngMin, ThisCurvePt)

                CenPtOfClosedCurve(0) = CenPtOfClosedCurve(0) + ThisCurvePt(0)
                CenPtOfClosedCurve(1) = CenPtOfClosedCurve(1) + ThisCurvePt(1)
                CenPtOfClosedCurve(2) = CenPtOfClosedCurve(2) + ThisCurvePt(2)
                If TheDalbezoMinRadius > ThisArcRad Then
                    TheDalbezoMinRadius = ThisArcRad
                End If

            Next

            ' The extremes become true distances from the WCS Z axis.
            CenOutRadMax = Sqrt(CenOutRadMax)
            CenOutRadMin = Sqrt(CenOutRadMin)
            CenPtOfClosedCurve(0) = CenPtOfClosedCurve(0) / (TheTotalPtNum)
            CenPtOfClosedCurve(1) = CenPtOfClosedCurve(1) / (TheTotalPtNum)
            CenPtOfClosedCurve(2) = CenPtOfClosedCurve(2) / (TheTotalPtNum)
            ' The averaged point is mapped to WCS; only its XY angle and its Z are used.
            Call MapACS_to_WCS(CenPtOfClosedCurve)


            Dim CentralCurveAngle As Double
            CentralCurveAngle = Atan2(CenPtOfClosedCurve(1), CenPtOfClosedCurve(0))

            ' The outer and inside points lie on the ray at the centroid's WCS angle, at the
            ' largest and smallest sampled radii, both at the centroid's Z. Example: radii 300 and
            ' 280 at angle 0 give (300, 0, z) and (280, 0, z).
            OutSidePt(0) = CenOutRadMax * Cos(CentralCurveAngle)
            OutSidePt(1) = CenOutRadMax * Sin(CentralCurveAngle)
            OutSidePt(2) = CenPtOfClosedCurve(2)

            InSidePt(0) = CenOutRadMin * Cos(CentralCurveAngle)
            InSidePt(1) = CenOutRadMin * Sin(CentralCurveAngle)
            InSidePt(2) = CenPtOfClosedCurve(2)
            Call MapWCS_to_ACS(OutSidePt)
            Call MapWCS_to_ACS(InSidePt)
            ' The middle point is the ACS average of the mapped outer and inside points.
            MidPt(0) = 0.5 * (OutSidePt(0) + InSidePt(0))
            MidPt(1) = 0.5 * (OutSidePt(1) + InSidePt(1))
            MidPt(2) = 0.5 * (OutSidePt(2) + InSidePt(2))

            Exit Sub

        End If


    End Sub

    ''' <summary>
    ''' Loops over indices 0 to ThisIndex, so ThisIndex is the last index, not the count. The file
    ''' is rebuilt from scratch on each call: one name per line, then an END_OF_NAME line.
    ''' </summary>
    Public Sub SetFaceNameForGrip(ByVal ThisFaceTag() As Tag, ByVal ThisIndex As Integer)
        Dim i As Integer
        Dim sw As StreamWriter = Nothing
        Dim strString As String
        Dim tstrstring As String
        ' One timestamp is taken per call, so faces renamed together share it and differ only by
        ' index, for example ZCWFACE3D_<stamp>_2 for index 2.
        tstrstring = gate.SetNowTimeString()
        ' Errors are swallowed, so a file written up to an error has no END_OF_NAME line.
        Try
            If File.Exists(TheVBtoGripPathName & "\FaceNameForNormalLine.txt") = True Then

                File.Delete(TheVBtoGripPathName & "\FaceNameForNormalLine.txt")
            End If
            sw = New StreamWriter(TheVBtoGripPathName & "\FaceNameForNormalLine.txt", False, System.Text.Encoding.Default)
            For i = 0 To ThisIndex

                strString = ""
                ' A failed name lookup counts as no name, so that face receives a generated name.
                Try
                    gate.ufSess.Obj.AskName(ThisFaceTag(i), strString)

                Catch ex As System.Exception

                    strString = ""
                End Try
                ' The prefix test ignores case. Faces that already carry the prefix keep their
                ' names; only the others are renamed in the part.
                If strString.ToUpper.StartsWith("ZCWFACE3D_") = False Then
                    strString = "ZCWFACE3D_" & tstrstring & "_" & i.ToString
                    gate.ufSess.Obj.SetName(ThisFaceTag(i), strString)

                End If
                sw.WriteLine(strString)
            Next

            sw.WriteLine("END_OF_NAME")

            sw.Close()


        Catch ex As System.Exception


        Finally
            ' Finally closes the writer on every path, including after the Close that already ran
            ' on success.
            If sw IsNot Nothing Then
                sw.Close()
            End If
        End Try
    End Sub

End Module
