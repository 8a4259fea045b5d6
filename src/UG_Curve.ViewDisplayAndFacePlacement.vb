' Collects NX helper routines for aligning the WCS to the view, converting curves to cubics,
' drawing temporary markers and placing or copying curve sets relative to the tire side faces held
' in TheTireSideFace and TheTireSideFaceTag. The two placement routines share one path. They build
' a radial and tangential frame at a centre point given in WCS and map it to absolute coordinates.
' They project that point along work minus Z onto the first face it hits and turn the face normal
' so it points against the projection. MoveObjByTwoCsys then transforms the input curves from the
' source frame into the face frame. Projections leave temporary entities, which are collected in a
' tag array and deleted afterwards.
Option Strict Off
Imports System
Imports System.Math
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF

Partial Module UG_Curve

    ''' <summary>
    ''' Deletes every saved custom view of the work part, saves the current work view under a new
    ''' name, and makes the WCS a temporary CSYS built from that saved view's origin and orientation
    ''' matrix.
    ''' </summary>
    Public Sub SetWCS_To_CurrentView()
        Dim ThisView As NXOpen.View
        Dim ThisCustomView As NXOpen.Tag = NXOpen.Tag.Null
        Dim TheTotalCustomViewName() As String = Nothing
        Dim TheTotalCustomViewNameNum As Integer = -1
        Dim ThisIndex As Integer
        Dim ThisMatrix As NXOpen.Tag = NXOpen.Tag.Null
        Dim ThisTempCsys As NXOpen.Tag = NXOpen.Tag.Null
        Dim DimToOriginPoint(0 To 2) As Double

        Try
            ' If GetCustomViews throws, the count stays at -1, so the delete loop below runs zero
            ' times.
            TheTotalCustomViewName = gate.TheWorkPart.Views.GetCustomViews
            TheTotalCustomViewNameNum = TheTotalCustomViewName.Length - 1
        Catch ex As Exception
            TheTotalCustomViewNameNum = -1
        End Try
        For ThisIndex = 0 To TheTotalCustomViewNameNum Step 1
            ' Each delete has its own Try, so a view that cannot be deleted does not stop the
            ' remaining views from being processed.
            ThisCustomView = gate.TheWorkPart.Views.FindObject(TheTotalCustomViewName(ThisIndex)).Tag
            Try
                gate.ufSess.View.Delete(ThisCustomView)
            Catch ex As Exception

            End Try

        Next
        ' The name gets the suffix from gate.SetNowTimeString, which keeps it apart from any view
        ' saved earlier by this routine.
        ThisView = gate.TheWorkPart.Views.SaveAs(gate.TheWorkPart.Views.WorkView, "ThisView" & gate.SetNowTimeString, False, False)
        DimToOriginPoint(0) = ThisView.Origin.X
        DimToOriginPoint(1) = ThisView.Origin.Y
        DimToOriginPoint(2) = ThisView.Origin.Z
        ' The saved view's orientation matrix and origin become the temporary CSYS set as WCS, so
        ' later WCS-to-ACS mapping through Comput follows the view.
        gate.ufSess.Csys.AskMatrixOfObject(ThisView.Tag, ThisMatrix)
        gate.ufSess.Csys.CreateTempCsys(DimToOriginPoint, ThisMatrix, ThisTempCsys)
        gate.ufSess.Csys.SetWcs(ThisTempCsys)


    End Sub

    ''' <summary>
    ''' Converts each selected curve on its own into a non-associative cubic through one reused
    ''' JoinCurvesBuilder, with one Commit per curve inside a single undo mark.
    ''' </summary>
    Public Sub ChangeSplineToPolynomialCubic()
        Dim ThisSplineFilter(0 To 3) As Selection.MaskTriple
        Dim ThisSelectObjs() As NXOpen.NXObject = Nothing
        Dim DistTol As Double
        Dim SpaceAngleTol As Double
        Dim TheticknessString As String = Nothing
        Dim HaveGetInput As Boolean = False
        Dim HaveGetAngle As Boolean = False
        ' Custom line and angle tolerances from Comput win; otherwise the current modeling
        ' distance and angle tolerances are read.
        If Comput.UseCustomTolearnce Then

            DistTol = Comput.TheLineTolearnce
            SpaceAngleTol = Comput.TheAngleTolearnce

        Else
            gate.ufSess.Modl.AskDistanceTolerance(DistTol)
            gate.ufSess.Modl.AskAngleTolerance(SpaceAngleTol)
        End If
        Dim ThisCurve() As Curve
        Dim ThisFilltedLineTag As NXOpen.Tag
        Dim thisResulTag As NXOpen.Tag
        Dim ReStartDisplayIndex As Integer = 0
        Try
            ' Stops with a message before any selection when both the serial check and the date
            ' check fail.
            If LicenseModule.SerialNumberBeenPassed = False AndAlso LicenseModule.LicenceDateControl() = False Then
                Windows.Forms.MessageBox.Show("试用到期，软件没有注册！只能作为试用版使用，不能进行曲线合并。请联系作者 support@mail.example", "软件需要注册", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation, Windows.Forms.MessageBoxDefaultButton.Button1, Windows.Forms.MessageBoxOptions.DefaultDesktopOnly, False)
                Exit Sub
            End If

            ' The four mask entries let the user pick solid bodies, spline curves, curve segments
            ' and lines in one selection.
            ThisSplineFilter(0).Type = Selection.SelectType.SolidBody
            ThisSplineFilter(0).Subtype = Selection.SelectSubtype.All
            ThisSplineFilter(0).SolidBodySubtype = Selection.SelectSolidBodySubtype.All

            ThisSplineFilter(1).Type = Selection.SelectType.Curve
            ThisSplineFilter(1).Subtype = Selection.SelectSubtype.SplineCurve
            ThisSplineFilter(1).SolidBodySubtype = Selection.SelectSolidBodySubtype.All

            ThisSplineFilter(2).Type = Selection.SelectType.Curve
            ThisSplineFilter(2).Subtype = Selection.SelectSubtype.CurveSegment
            ThisSplineFilter(2).SolidBodySubtype = Selection.SelectSolidBodySubtype.All

            ThisSplineFilter(3).Type = Selection.SelectType.Curve
            ThisSplineFilter(3).Subtype = Selection.SelectSubtype.Line
            ThisSplineFilter(3).SolidBodySubtype = Selection.SelectSolidBodySubtype.All

            ' A False return from the selection dialog, for example on cancel, ends the routine
            ' with nothing changed.
            If gate.SelectNXObjects("选择转换的样条曲线", Nothing, ThisSplineFilter, ThisSelectObjs) = False Then
                Exit Sub
            End If

            Dim i As Integer
            ' All three rule arrays are sized by the selection count, so index i always refers to
            ' the same selected object.
            Dim TheCurve(0 To ThisSelectObjs.Length - 1) As IBaseCurve
            Dim CurvesRule(0 To ThisSelectObjs.Length - 1) As NXOpen.CurveDumbRule
            Dim CurvesRuleArray(0 To 0) As NXOpen.Curve
            Dim CurvesSelListRule(0 To ThisSelectObjs.Length - 1) As NXOpen.SelectionIntentRule
            Dim TheJoinCurvesBuilder As NXOpen.Features.JoinCurvesBuilder
            For i = 0 To ThisSelectObjs.Length - 1 Step 1
                TheCurve(i) = ThisSelectObjs(i)
                ' The single-slot CurvesRuleArray is refilled each pass, so every dumb rule covers
                ' exactly one curve and curves are never chained into one output.
                CurvesRuleArray(0) = ThisSelectObjs(i)
                CurvesRule(i) = gate.TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(CurvesRuleArray)
                CurvesSelListRule(i) = CurvesRule(i)
            Next
            ' Passing the null feature makes the builder create a new join feature instead of
            ' editing one.
            TheJoinCurvesBuilder = gate.TheWorkPart.Features.CreateJoinCurvesBuilder(nullNXOpen_Features_Feature)
            TheJoinCurvesBuilder.DistanceTolerance = DistTol
            TheJoinCurvesBuilder.AngleTolerance = SpaceAngleTol
            TheJoinCurvesBuilder.CurveOptions.Associative = False

            ' Yes sets Replace, so the inputs are replaced by the results; No keeps them with
            ' Retain.
            If MsgBox("是否删除原始样条曲线？", vbYesNo + vbQuestion + vbMsgBoxSetForeground, "提示") = MsgBoxResult.Yes Then
                TheJoinCurvesBuilder.CurveOptions.InputCurveOption = GeometricUtilities.CurveOptions.InputCurve.Replace
            Else
                TheJoinCurvesBuilder.CurveOptions.InputCurveOption = GeometricUtilities.CurveOptions.InputCurve.Retain
            End If

            TheJoinCurvesBuilder.OutputCurveType = Features.JoinCurvesBuilder.OutputCurve.Cubic
            TheJoinCurvesBuilder.Section.DistanceTolerance = DistTol
            ' Chaining tolerance is 95 percent of the distance tolerance, e.g. DistTol 0.01 gives
            ' 0.0095.
            TheJoinCurvesBuilder.Section.ChainingTolerance = 0.95 * DistTol
            TheJoinCurvesBuilder.Section.AngleTolerance = SpaceAngleTol
            TheJoinCurvesBuilder.Section.SetAllowedEntityTypes(Section.AllowTypes.OnlyCurves)
            TheJoinCurvesBuilder.Section.AllowSelfIntersection(True)

            ' Setting the undo mark before the first Commit lets the whole batch be undone in one
            ' step.
            gate.TheSess.SetUndoMark(Session.MarkVisibility.Visible, "ChangeSplineToCubic")
            Dim ThisFace As NXOpen.Face = Nothing
            Dim TheCharPlace(0 To 2) As Double
            Dim TheCharAcsPt As NXOpen.Point3d
            Dim CurveRuleArray(0 To 0) As NXOpen.SelectionIntentRule

            Try
                For i = 0 To ThisSelectObjs.Length - 1 Step 1
                    ' Help point at curve parameter 0, the start of the 0-to-1 range that
                    ' DisplayTempCurvePoint also walks.
                    Comput.AskCurvePt(ThisSelectObjs(i).Tag, 0, TheCharPlace)
                    TheCharAcsPt = New Point3d(TheCharPlace(0), TheCharPlace(1), TheCharPlace(2))
                    ' Clearing the section before each add means each Commit sees only curve i;
                    ' the three face arguments stay Nothing.
                    TheJoinCurvesBuilder.Section.Clear()
                    CurveRuleArray(0) = CurvesSelListRule(i)
                    TheJoinCurvesBuilder.Section.AddToSection(CurveRuleArray, ThisFace, ThisFace, ThisFace, TheCharAcsPt, NXOpen.Section.Mode.Create, False)
                    ' One Commit per curve, so N selected curves produce N separate join results.
                    TheJoinCurvesBuilder.Commit()
                Next
            Finally
                ' Destroy runs in Finally, so the builder is released even when a Commit throws;
                ' the exception then reaches the outer Catch and is shown.
                TheJoinCurvesBuilder.Destroy()
            End Try

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' Draws temporary text centred on ThisPt together with a point marker in the work view, at the
    ''' screen size from Comput.DisplayScreenSize.
    ''' </summary>
    Public Sub DisplayTempTextAndPoint(ThisPt() As Double, ThisShowText As String)
        Dim ThisSymbol As UFObj.DispProps

        Dim workView As Tag = NXOpen.Tag.Null
        gate.ufSess.View.AskWorkView(workView)
        gate.ufSess.Disp.DisplayTemporaryText(workView, UFDisp.ViewType.UseWorkView, ThisShowText, ThisPt, UFDisp.TextRef.Middlecenter, ThisSymbol, Comput.DisplayScreenSize, 1)
        gate.ufSess.Disp.DisplayTemporaryPoint(workView, UFDisp.ViewType.UseWorkView, ThisPt, ThisSymbol, UFDisp.PolyMarker.YinYang)
    End Sub

    ''' <summary>
    ''' Marks ShowPointIndex + 1 evenly spaced parameters on each curve 0 to ThisIndex. With
    ''' ShowPointIndex 4 they are 0, 0.25, 0.5, 0.75 and 1, because VB's / gives a Double.
    ''' </summary>
    Public Sub DisplayTempCurvePoint(ThisCurveTag() As NXOpen.Tag, ThisIndex As Integer, ShowPointIndex As Integer)
        Dim ThisSymbol As UFObj.DispProps

        Dim workView As Tag = NXOpen.Tag.Null
        Dim ThisSonIndex As Integer
        Dim TempSplinePt(0 To 2) As Double
        Dim TheCurveIndex As Integer
        gate.ufSess.View.AskWorkView(workView)
        For TheCurveIndex = 0 To ThisIndex
            For ThisSonIndex = 0 To ShowPointIndex
                Comput.AskCurvePt(ThisCurveTag(TheCurveIndex), ThisSonIndex / ShowPointIndex, TempSplinePt)
                gate.ufSess.Disp.DisplayTemporaryPoint(workView, UFDisp.ViewType.UseWorkView, TempSplinePt, ThisSymbol, UFDisp.PolyMarker.YinYang)
            Next ThisSonIndex
        Next TheCurveIndex

    End Sub

    ''' <summary>
    ''' Draws one temporary point marker at ThisPt in the work view.
    ''' </summary>
    Public Sub ShowTempPoint(ThisPt() As Double)
        Dim ThisSymbol As UFObj.DispProps

        Dim workView As Tag = NXOpen.Tag.Null
        gate.ufSess.View.AskWorkView(workView)
        gate.ufSess.Disp.DisplayTemporaryPoint(workView, UFDisp.ViewType.UseWorkView, ThisPt, ThisSymbol, UFDisp.PolyMarker.YinYang)
    End Sub

    ''' <summary>
    ''' The display refresh comes first, so earlier temporary graphics are cleared and only the new
    ''' cone arrow at ThisSpt along ThisVect remains.
    ''' </summary>
    Public Sub DisplayVect(ThisSpt() As Double, ThisVect() As Double)
        gate.ufSess.Disp.Refresh()
        gate.ufSess.Disp.Conehead(-1, ThisSpt, ThisVect, 0)
    End Sub

    ''' <summary>
    ''' Places the input curves on the tire side faces and levels them across a width. The char
    ''' centre is projected down onto the first face hit. The frame is then tilted about its
    ''' tangential axis until two points HzkWidth apart across it project to equal heights, or
    ''' TheTotalSize tries pass. The result is returned as a start point plus X, Y and Z vectors in
    ''' absolute coordinates, and the curves are moved there. When HzkDepthType is 1, SideDepthDelat
    ''' receives the last measured height.
    ''' </summary>
    Public Sub RelactionNormalHzkToFace(ByVal CharWcsCenPt() As Double, ByVal ThisRotCenterPointWcs() As Double, ByVal InputObjTag() As NXOpen.Tag, ByRef CurveIndex As Integer, ByVal HzkWidth As Double, HzkDepthType As Integer, ByRef OutPutObjTag() As NXOpen.Tag, ByRef ResPonse As Boolean,
    ByRef ThisOutIniPt() As Double, ByRef ThisOutVect_Acs_X() As Double, ByRef ThisOutVect_Acs_Y() As Double, ByRef ThisOutVect_Acs_Z() As Double, ByRef SideDepthDelat As Double)

        Dim TheCenterWcs(0 To 2) As Double
        Dim TheCenterWcs_Add(0 To 2) As Double
        Dim Temp_Vect_Y(0 To 2) As Double
        Dim Temp_Vect_X(0 To 2) As Double
        Dim Temp_Vect_Z(0 To 2) As Double
        Dim OriMentMatrix(2) As Double
        Dim UgCsysTag As NXOpen.Tag = NXOpen.Tag.Null
        Dim UgCsys As NXOpen.CoordinateSystem
        Dim TheTotalSize As Integer = 20
        Dim ThisCsysWorld As NXOpen.CoordinateSystem
        Dim Pt1 As Double() = New Double(2) {}
        Dim Pt2 As Double() = New Double(2) {}
        Dim TempVect As Double() = New Double(2) {}
        Dim TempSpt1_Vect As Double() = New Double(2) {}
        Dim TempSpt2_Vect As Double() = New Double(2) {}
        Dim TempAngle As Double
        Dim TempHaveGetPoint As Boolean
        Dim HzkSpt As Double() = New Double(2) {}
        Dim HzkVect As Double() = New Double(2) {}
        Dim HzkOutVectY As Double() = New Double(2) {}
        Dim HzkOutVectX As Double() = New Double(2) {}
        Dim HzkOutVectZ As Double() = New Double(2) {}
        Dim facevectorDir As Double() = New Double(2) {}
        Dim LenWorkToAcs As Double() = New Double(2) {}
        Dim JudgeDir As Double() = New Double(2) {}
        Dim NewWcsPtAcs As Double() = New Double(2) {}
        Dim TheCharPt_Cen_Acs As Double() = New Double(2) {}
        Dim CreateFreatureTotalIndex As Integer

        Dim DisTolerance As Double
        Dim DisOriToerance As Double = 0.0254
        Dim SpaceAngleTol As Double
        ' NX_Tolerance keeps the current modeling distance tolerance so that Finally can put it
        ' back after the custom value is applied.
        gate.ufSess.Modl.AskDistanceTolerance(NX_Tolerance)
        If Comput.UseCustomTolearnce Then
            DisOriToerance = Comput.TheLineTolearnce
        Else
            DisOriToerance = NX_Tolerance
        End If

        gate.ufSess.Modl.SetDistanceTolerance(DisOriToerance)

        ' Convergence threshold is one tenth of the working tolerance, e.g. 0.0254 gives 0.00254.
        DisTolerance = 0.1 * DisOriToerance

        SideDepthDelat = 0

        ResPonse = False
        Dim TestIndex As Integer
        ' Radial direction in the WCS XY plane with Z forced to 0. For example, char centre
        ' (10,0,5) and rotation centre (0,0,0) give (10,0,0), which UnitVect turns into (1,0,0).
        Temp_Vect_X(0) = CharWcsCenPt(0) - ThisRotCenterPointWcs(0)
        Temp_Vect_X(1) = CharWcsCenPt(1) - ThisRotCenterPointWcs(1)
        Temp_Vect_X(2) = 0
        Comput.UnitVect(Temp_Vect_X)
        JudgeDir(0) = 0
        JudgeDir(1) = 0
        JudgeDir(2) = 1
        ' Temp_Vect_Y is derived by Comput.Vect1XtoVect2 from work Z and the radial direction, and
        ' serves as the tangential axis of both frames.
        Comput.Vect1XtoVect2(JudgeDir(0), JudgeDir(1), JudgeDir(2), Temp_Vect_X(0), Temp_Vect_X(1), Temp_Vect_X(2), Temp_Vect_Y(0), Temp_Vect_Y(1), Temp_Vect_Y(2))
        Comput.UnitVect(Temp_Vect_Y)

        ' The vectors go to absolute coordinates because the projection and the face queries below
        ' work in absolute space.
        Comput.MapVectWCS_to_ACS(Temp_Vect_X)
        Comput.MapVectWCS_to_ACS(Temp_Vect_Y)
        Comput.MapVectWCS_to_ACS(JudgeDir)


        CreateFreatureTotalIndex = -1
        Dim FromDownPlanVect(0 To 2) As Double
        FromDownPlanVect(0) = 0
        FromDownPlanVect(1) = 0
        FromDownPlanVect(2) = -1

        Comput.MapVectWCS_to_ACS(FromDownPlanVect) '从Z轴负向开始算，这样便会获得第一个面
        TheCharPt_Cen_Acs(0) = CharWcsCenPt(0)
        TheCharPt_Cen_Acs(1) = CharWcsCenPt(1)
        TheCharPt_Cen_Acs(2) = CharWcsCenPt(2)
        Comput.MapWCS_to_ACS(TheCharPt_Cen_Acs)

        ' Holds 4 × 20 + 2 = 82 tags of temporary entities that CreateProjvectPoint records; they
        ' are trimmed and deleted after the search.
        Dim TempOneNumOfFeaturet() As NXOpen.Tag = New NXOpen.Tag(4 * TheTotalSize + 2) {}
        Try
            Dim TempOneNumOfFeaturetIndex As Integer = -1
            Dim TempOneSelSurface(0) As NXOpen.Tag
            Dim TempOneTransUV(0 To 1) As Double
            Dim FaceNormal_P(0 To 2) As Double

            ' The first face that yields a projection wins; if none does, ResPonse stays False and
            ' the routine exits after cleanup.
            For TestIndex = 0 To TheTireSideFaceIndex Step 1
                TempOneSelSurface(0) = TheTireSideFace(TestIndex).Tag
                Module_TransScaleCurve.CreateProjvectPoint(TheCharPt_Cen_Acs, FromDownPlanVect, TempOneSelSurface, TheCenterWcs, ResPonse, TempOneNumOfFeaturet, TempOneNumOfFeaturetIndex)
                If ResPonse = True Then
                    'TheCenterWcs 工作坐标下的点
                    AskFaceParam(TempOneSelSurface(0), TheCenterWcs, TempOneTransUV)
                    AskFaceNormal(TempOneSelSurface(0), TempOneTransUV(0), TempOneTransUV(1), FaceNormal_P)  '创建投影点时的坐标系和当前坐标系无关
                    TempAngle = RadianToDegree * Comput.VectAngle(FromDownPlanVect, FaceNormal_P)

                    ' An angle under 90 degrees means the normal points along the downward
                    ' projection, so it is negated. For example, 30 degrees flips it and 150
                    ' degrees keeps it, leaving the normal pointing back up toward the source
                    ' point.
                    If TempAngle < 90 Then
                        FaceNormal_P(0) = -FaceNormal_P(0)
                        FaceNormal_P(1) = -FaceNormal_P(1)
                        FaceNormal_P(2) = -FaceNormal_P(2)
                    End If
                    ' The point 10 units along the normal is used only through its difference from
                    ' TheCenterWcs, which gives back the normal direction.
                    TheCenterWcs_Add(0) = TheCenterWcs(0) + 10 * FaceNormal_P(0)
                    TheCenterWcs_Add(1) = TheCenterWcs(1) + 10 * FaceNormal_P(1)
                    TheCenterWcs_Add(2) = TheCenterWcs(2) + 10 * FaceNormal_P(2)
                    Exit For
                End If
            Next

            Dim TempUp(0 To 2) As Double
            Dim TempLeft(0 To 2) As Double
            Dim TempDown(0 To 2) As Double
            ' TempUp is the across-width direction along which the two sample points are placed.
            Comput.Vect1XtoVect2(Temp_Vect_Y, FaceNormal_P, TempUp)
            Comput.UnitVect(TempUp)
            Dim CurrentCsysTag As NXOpen.Tag
            ' The WCS tag is saved because SetTempWcsByTwoVect replaces the WCS on every pass;
            ' Finally puts it back.
            gate.ufSess.Csys.AskWcs(CurrentCsysTag)
            Dim TempTestUpPt(0 To 2) As Double
            Dim TempTestDownPt(0 To 2) As Double
            Dim TestStepIndex As Integer = -1
            Dim ZDisDif As Double
            Dim TanValue As Double = 0
            Try
                Do Until TestStepIndex >= TheTotalSize
                    ' The temporary WCS at the centre makes MapACS_to_WCS turn the two sample
                    ' points into heights along the current frame's Z, so their Z values can be
                    ' compared.
                    gate.SetTempWcsByTwoVect(TempUp, Temp_Vect_Y, TheCenterWcs)
                    ' The two samples lie half the width either side of the centre along TempUp,
                    ' e.g. width 8 puts them 4 units each way.
                    TempLeft(0) = TheCenterWcs(0) - 0.5 * HzkWidth * TempUp(0)
                    TempLeft(1) = TheCenterWcs(1) - 0.5 * HzkWidth * TempUp(1)
                    TempLeft(2) = TheCenterWcs(2) - 0.5 * HzkWidth * TempUp(2)

                    TempDown(0) = TheCenterWcs(0) + 0.5 * HzkWidth * TempUp(0)
                    TempDown(1) = TheCenterWcs(1) + 0.5 * HzkWidth * TempUp(1)
                    TempDown(2) = TheCenterWcs(2) + 0.5 * HzkWidth * TempUp(2)
                    ' Both samples are projected along the current normal onto the whole tire side
                    ' face set, not only the face found first.
                    Module_TransScaleCurve.CreateProjvectPoint(TempLeft, FaceNormal_P, TheTireSideFaceTag, TempTestUpPt, ResPonse, TempOneNumOfFeaturet, TempOneNumOfFeaturetIndex)
                    If ResPonse = True Then
                        Comput.MapACS_to_WCS(TempTestUpPt)
                        Module_TransScaleCurve.CreateProjvectPoint(TempDown, FaceNormal_P, TheTireSideFaceTag, TempTestDownPt, ResPonse, TempOneNumOfFeaturet, TempOneNumOfFeaturetIndex)
                        If ResPonse = True Then
                            ' Only passes in which both projections succeed count toward the
                            ' TheTotalSize limit.
                            TestStepIndex = TestStepIndex + 1
                            Comput.MapACS_to_WCS(TempTestDownPt)
                            ZDisDif = TempTestUpPt(2) - TempTestDownPt(2)
                            ' Leveled once the two heights differ by less than DisTolerance.
                            If Abs(ZDisDif) < DisTolerance Then
                                Exit Do
                            End If
                            ' Tilt angle is atan(height difference / width), e.g. 0.4 over 8 gives
                            ' atan(0.05) ≈ 0.04996 radians.
                            TanValue = ZDisDif / HzkWidth

                            TanValue = Atan(TanValue)
                            ' Normal and TempUp are mapped into the temporary WCS and rotated by
                            ' that angle about its Y axis. They are then mapped back and
                            ' renormalised, so the next pass samples across a tilted frame.
                            Comput.MapVectACS_to_WCS(FaceNormal_P)
                            Comput.MapVectACS_to_WCS(TempUp)
                            Comput.UnitVect(FaceNormal_P)
                            Comput.UnitVect(TempUp)
                            Comput.Rot_y(FaceNormal_P, TanValue)
                            Comput.Rot_y(TempUp, TanValue)
                            Comput.MapVectWCS_to_ACS(FaceNormal_P)
                            Comput.MapVectWCS_to_ACS(TempUp)
                            Comput.UnitVect(FaceNormal_P)
                            Comput.UnitVect(TempUp)
                        End If
                    End If
                    ' Also exits when a projection fails, leaving ResPonse False, so the abort
                    ' check after cleanup skips all outputs.
                    If TestStepIndex >= TheTotalSize OrElse ResPonse = False Then
                        Exit Do
                    End If
                Loop

                ' For depth type 1 the offset is the last first-sample height in the temporary
                ' frame; otherwise it stays at 0 from the start.
                If HzkDepthType = 1 Then
                    SideDepthDelat = TempTestUpPt(2)
                End If

                ' Recomputed with the tilted normal so the output frame uses the leveled
                ' orientation.
                TheCenterWcs_Add(0) = TheCenterWcs(0) + 10 * FaceNormal_P(0)
                TheCenterWcs_Add(1) = TheCenterWcs(1) + 10 * FaceNormal_P(1)
                TheCenterWcs_Add(2) = TheCenterWcs(2) + 10 * FaceNormal_P(2)

            Catch ex As Exception
            Finally
                gate.ufSess.Csys.SetWcs(CurrentCsysTag)
            End Try

            Try
                ' Trims the tag array to the entities actually recorded before deleting them;
                ' cleanup errors are swallowed so they never block the placement.
                ReDim Preserve TempOneNumOfFeaturet(TempOneNumOfFeaturetIndex)
                Module_CreatCurve.DeleteDefinedUgCurve(TempOneNumOfFeaturet, TempOneNumOfFeaturetIndex)
            Catch ex As Exception
            End Try
            ' On failure the outputs are left untouched and no curves are moved.
            If ResPonse = False Then
                Exit Sub
            End If

            ThisOutIniPt(0) = TheCenterWcs(0)
            ThisOutIniPt(1) = TheCenterWcs(1)
            ThisOutIniPt(2) = TheCenterWcs(2)

            ' facevectorDir becomes the unit face normal.
            facevectorDir(0) = TheCenterWcs_Add(0) - TheCenterWcs(0)
            facevectorDir(1) = TheCenterWcs_Add(1) - TheCenterWcs(1)
            facevectorDir(2) = TheCenterWcs_Add(2) - TheCenterWcs(2)
            Comput.UnitVect(facevectorDir)
            HzkOutVectX(0) = facevectorDir(0)
            HzkOutVectX(1) = facevectorDir(1)
            HzkOutVectX(2) = facevectorDir(2)

            HzkOutVectY(0) = Temp_Vect_Y(0)
            HzkOutVectY(1) = Temp_Vect_Y(1)
            HzkOutVectY(2) = Temp_Vect_Y(2)

            ' Output X comes from Comput.Vect1XtoVect2 of the tangential axis and the normal, Y
            ' stays the untilted tangential axis and Z is the face normal.
            Comput.Vect1XtoVect2(HzkOutVectY(0), HzkOutVectY(1), HzkOutVectY(2), HzkOutVectX(0), HzkOutVectX(1), HzkOutVectX(2), facevectorDir(0), facevectorDir(1), facevectorDir(2))

            Comput.UnitVect(facevectorDir)
            Comput.UnitVect(HzkOutVectY)
            Comput.UnitVect(HzkOutVectX)
            ThisOutVect_Acs_X(0) = facevectorDir(0)
            ThisOutVect_Acs_X(1) = facevectorDir(1)
            ThisOutVect_Acs_X(2) = facevectorDir(2)
            ThisOutVect_Acs_Y(0) = HzkOutVectY(0)
            ThisOutVect_Acs_Y(1) = HzkOutVectY(1)
            ThisOutVect_Acs_Y(2) = HzkOutVectY(2)
            ThisOutVect_Acs_Z(0) = HzkOutVectX(0)
            ThisOutVect_Acs_Z(1) = HzkOutVectX(1)
            ThisOutVect_Acs_Z(2) = HzkOutVectX(2)

            ' The curves are moved in place from the frame at the char centre (radial X,
            ' tangential Y) to the frame at the projected point.
            MoveObjByTwoCsys(TheCharPt_Cen_Acs, Temp_Vect_X, Temp_Vect_Y, ThisOutIniPt, facevectorDir, HzkOutVectY, InputObjTag, CurveIndex)


        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Tolerance is reset only in the custom case, since otherwise SetDistanceTolerance was
            ' given the value that was already current.
            If Comput.UseCustomTolearnce = True Then
                gate.ufSess.Modl.SetDistanceTolerance(NX_Tolerance)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same projection and framing as RelactionNormalHzkToFace but without the width leveling loop
    ''' or any tolerance or WCS change. It returns the projected point and face-based frame in
    ''' absolute coordinates and moves the input curves there.
    ''' </summary>
    Public Sub RelactionCharCurveToFace(ByVal CharWcsCenPt() As Double, ByVal ThisRotCenterPointWcs() As Double, ByVal InputObjTag() As NXOpen.Tag, ByRef CurveIndex As Integer,
    ByRef OutPutObjTag() As NXOpen.Tag, ByRef ResPonse As Boolean, ByRef ThisOutIniPt() As Double, ByRef ThisOutVect_Acs_X() As Double, ByRef ThisOutVect_Acs_Y() As Double, ByRef ThisOutVect_Acs_Z() As Double)

        Dim TheCenterWcs(0 To 2) As Double
        Dim TheCenterWcs_Add(0 To 2) As Double
        Dim Temp_Vect_Y(0 To 2) As Double
        Dim Temp_Vect_X(0 To 2) As Double
        Dim Temp_Vect_Z(0 To 2) As Double
        Dim OriMentMatrix(2) As Double
        Dim ThisCsysWorld As NXOpen.CoordinateSystem
        Dim facevectorDir As Double() = New Double(2) {}
        Dim LenAcsToWork As Double() = New Double(2) {}
        Dim LenWorkToAcs As Double() = New Double(2) {}
        Dim JudgeDir As Double() = New Double(2) {}
        Dim NewWcsPtAcs As Double() = New Double(2) {}
        Dim TheCharPt_Cen_Acs As Double() = New Double(2) {}
        Dim CreateFreatureTotalIndex As Integer

        ResPonse = False
        Dim TestIndex As Integer
        Temp_Vect_X(0) = CharWcsCenPt(0) - ThisRotCenterPointWcs(0)
        Temp_Vect_X(1) = CharWcsCenPt(1) - ThisRotCenterPointWcs(1)
        Temp_Vect_X(2) = 0
        Comput.UnitVect(Temp_Vect_X)
        JudgeDir(0) = 0
        JudgeDir(1) = 0
        JudgeDir(2) = 1
        Comput.Vect1XtoVect2(JudgeDir(0), JudgeDir(1), JudgeDir(2), Temp_Vect_X(0), Temp_Vect_X(1), Temp_Vect_X(2), Temp_Vect_Y(0), Temp_Vect_Y(1), Temp_Vect_Y(2))
        Comput.UnitVect(Temp_Vect_Y)

        Comput.MapVectWCS_to_ACS(Temp_Vect_X)
        Comput.MapVectWCS_to_ACS(Temp_Vect_Y)
        Comput.MapVectWCS_to_ACS(JudgeDir)
        CreateFreatureTotalIndex = -1
        Dim FromDownPlanVect(0 To 2) As Double
        FromDownPlanVect(0) = 0
        FromDownPlanVect(1) = 0
        FromDownPlanVect(2) = -1

        Comput.MapVectWCS_to_ACS(FromDownPlanVect) '从Z轴负向开始算，这样便会获得第一个面
        TheCharPt_Cen_Acs(0) = CharWcsCenPt(0)
        TheCharPt_Cen_Acs(1) = CharWcsCenPt(1)
        TheCharPt_Cen_Acs(2) = CharWcsCenPt(2)
        Comput.MapWCS_to_ACS(TheCharPt_Cen_Acs)

        Try
            ' Holds 2 × (face index + 1) + 1 tags, enough room for the temporary projection
            ' entities recorded across the face loop.
            Dim TempOneNumOfFeaturet() As NXOpen.Tag = New NXOpen.Tag(2 * (TheTireSideFaceIndex + 1)) {}
            Dim TempOneNumOfFeaturetIndex As Integer = -1
            Dim TempOneSelSurface(0) As NXOpen.Tag
            Dim TempOneTransUV(0 To 1) As Double
            Dim FaceNormal_P(0 To 2) As Double

            For TestIndex = 0 To TheTireSideFaceIndex Step 1
                ' Faces are taken from TheTireSideFaceTag here, while the leveling routine reads
                ' them through TheTireSideFace.
                TempOneSelSurface(0) = TheTireSideFaceTag(TestIndex)
                Module_TransScaleCurve.CreateProjvectPoint(TheCharPt_Cen_Acs, FromDownPlanVect, TempOneSelSurface, TheCenterWcs, ResPonse, TempOneNumOfFeaturet, TempOneNumOfFeaturetIndex)
                If ResPonse = True Then
                    'TheCenterWcs 工作坐标下的点
                    AskFaceParam(TempOneSelSurface(0), TheCenterWcs, TempOneTransUV)
                    AskFaceNormal(TempOneSelSurface(0), TempOneTransUV(0), TempOneTransUV(1), FaceNormal_P)  '创建投影点时的坐标系和当前坐标系无关
                    ' Same flip as in the leveling routine: a normal within 90 degrees of the
                    ' downward direction is negated.
                    If RadianToDegree * Comput.VectAngle(FromDownPlanVect, FaceNormal_P) < 90 Then
                        FaceNormal_P(0) = -FaceNormal_P(0)
                        FaceNormal_P(1) = -FaceNormal_P(1)
                        FaceNormal_P(2) = -FaceNormal_P(2)
                    End If
                    TheCenterWcs_Add(0) = TheCenterWcs(0) + 10 * FaceNormal_P(0)
                    TheCenterWcs_Add(1) = TheCenterWcs(1) + 10 * FaceNormal_P(1)
                    TheCenterWcs_Add(2) = TheCenterWcs(2) + 10 * FaceNormal_P(2)
                    Exit For
                End If
            Next

            Try
                ReDim Preserve TempOneNumOfFeaturet(TempOneNumOfFeaturetIndex)
                Module_CreatCurve.DeleteDefinedUgCurve(TempOneNumOfFeaturet, TempOneNumOfFeaturetIndex)
            Catch ex As Exception
            End Try
            If ResPonse = False Then
                Exit Sub
            End If

            ThisOutIniPt(0) = TheCenterWcs(0)
            ThisOutIniPt(1) = TheCenterWcs(1)
            ThisOutIniPt(2) = TheCenterWcs(2)

            facevectorDir(0) = TheCenterWcs_Add(0) - TheCenterWcs(0)
            facevectorDir(1) = TheCenterWcs_Add(1) - TheCenterWcs(1)
            facevectorDir(2) = TheCenterWcs_Add(2) - TheCenterWcs(2)
            Comput.UnitVect(facevectorDir)
            LenAcsToWork(0) = facevectorDir(0)
            LenAcsToWork(1) = facevectorDir(1)
            LenAcsToWork(2) = facevectorDir(2)

            LenWorkToAcs(0) = Temp_Vect_Y(0)
            LenWorkToAcs(1) = Temp_Vect_Y(1)
            LenWorkToAcs(2) = Temp_Vect_Y(2)

            ' Output X is derived from the tangential axis and the face normal; Y is the
            ' tangential axis and Z the face normal.
            Comput.Vect1XtoVect2(LenWorkToAcs(0), LenWorkToAcs(1), LenWorkToAcs(2), LenAcsToWork(0), LenAcsToWork(1), LenAcsToWork(2), facevectorDir(0), facevectorDir(1), facevectorDir(2))

            Comput.UnitVect(facevectorDir)
            Comput.UnitVect(LenWorkToAcs)
            Comput.UnitVect(LenAcsToWork)
            ThisOutVect_Acs_X(0) = facevectorDir(0)
            ThisOutVect_Acs_X(1) = facevectorDir(1)
            ThisOutVect_Acs_X(2) = facevectorDir(2)
            ThisOutVect_Acs_Y(0) = LenWorkToAcs(0)
            ThisOutVect_Acs_Y(1) = LenWorkToAcs(1)
            ThisOutVect_Acs_Y(2) = LenWorkToAcs(2)
            ThisOutVect_Acs_Z(0) = LenAcsToWork(0)
            ThisOutVect_Acs_Z(1) = LenAcsToWork(1)
            ThisOutVect_Acs_Z(2) = LenAcsToWork(2)

            ' Moves the input curves in place from the char-centre frame to the face frame at the
            ' projected point.
            MoveObjByTwoCsys(TheCharPt_Cen_Acs, Temp_Vect_X, Temp_Vect_Y, ThisOutIniPt, facevectorDir, LenWorkToAcs, InputObjTag, CurveIndex)


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Projects PointOnPlan along work minus Z onto the tire side faces one at a time. It returns
    ''' True and fills ThisProjPt from the first face hit, or returns False and leaves ThisProjPt
    ''' unchanged. The point is passed on without any WCS-to-ACS mapping.
    ''' </summary>
    Public Function GetOnePointProjToFace(ByVal PointOnPlan() As Double, ByRef ThisProjPt() As Double) As Boolean

        Dim TempPoint(0 To 2) As Double
        Dim TestIndex As Integer
        Dim HaveGetFace As Boolean = False
        ' The result starts False, so a thrown exception or no hit both report failure.
        GetOnePointProjToFace = HaveGetFace
        Try
            Dim FromDownPlanVect(0 To 2) As Double
            FromDownPlanVect(0) = 0
            FromDownPlanVect(1) = 0
            FromDownPlanVect(2) = -1

            Comput.MapVectWCS_to_ACS(FromDownPlanVect) '从Z轴负向开始算，这样便会获得第一个面

            Dim TempOneNumOfFeaturet() As NXOpen.Tag = New NXOpen.Tag(2 * (TheTireSideFaceIndex + 1)) {}
            Dim TempOneNumOfFeaturetIndex As Integer = -1
            Dim TempOneSelSurface(0) As NXOpen.Tag
            Dim TempOneTransUV(0 To 1) As Double
            Dim FaceNormal_P(0 To 2) As Double

            For TestIndex = 0 To TheTireSideFaceIndex Step 1
                TempOneSelSurface(0) = TheTireSideFaceTag(TestIndex)
                Module_TransScaleCurve.CreateProjvectPoint(PointOnPlan, FromDownPlanVect, TempOneSelSurface, TempPoint, HaveGetFace, TempOneNumOfFeaturet, TempOneNumOfFeaturetIndex)
                If HaveGetFace = True Then
                    ThisProjPt(0) = TempPoint(0)
                    ThisProjPt(1) = TempPoint(1)
                    ThisProjPt(2) = TempPoint(2)
                    GetOnePointProjToFace = True

                    Exit For
                End If
            Next

            ' Temporary projection entities are trimmed to the recorded count and deleted; errors
            ' here are ignored.
            Try
                ReDim Preserve TempOneNumOfFeaturet(TempOneNumOfFeaturetIndex)
                Module_CreatCurve.DeleteDefinedUgCurve(TempOneNumOfFeaturet, TempOneNumOfFeaturetIndex)
            Catch ex As Exception
            End Try

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Copies the curves with a non-associative Move Object feature in CSYS-to-CSYS mode. The
    ''' source and target frames are built from the given points and axis vectors, and NumOfCopy
    ''' sets how many copies are made. Every committed object is blanked and its tag returned; on
    ''' failure a message is shown and OutIndex is -1.
    ''' </summary>
    Public Sub CopyCurveByCsys(ByVal FromIniPt() As Double, ByVal FromXVect() As Double, ByVal FromYVect() As Double, ByVal FromZVect() As Double,
    ByVal ToIniPt() As Double, ByVal ToXVect() As Double, ByVal ToYVect() As Double, ByVal ToZVect() As Double, ByVal InputCurveTag() As NXOpen.Tag, ByVal CurveIndex As Integer,
    ByRef NumOfCopy As Integer, ByRef OutPutObjTag() As NXOpen.Tag, ByRef OutIndex As Integer)
        Dim CombineLines As NXOpen.Features.MoveObject = Nothing
        Dim TempMoveObjectBuilder As NXOpen.Features.MoveObjectBuilder
        TempMoveObjectBuilder = gate.TheWorkPart.BaseFeatures.CreateMoveObjectBuilder(CombineLines)
        TempMoveObjectBuilder.TransformMotion.DistanceAngle.OrientXpress.AxisOption = NXOpen.GeometricUtilities.OrientXpressBuilder.Axis.Passive
        TempMoveObjectBuilder.TransformMotion.DistanceAngle.OrientXpress.PlaneOption = NXOpen.GeometricUtilities.OrientXpressBuilder.Plane.Passive
        TempMoveObjectBuilder.TransformMotion.Option = NXOpen.GeometricUtilities.ModlMotion.Options.CsysToCsys
        TempMoveObjectBuilder.MoveObjectResult = NXOpen.Features.MoveObjectBuilder.MoveObjectResultOptions.CopyOriginal
        TempMoveObjectBuilder.TransformMotion.Option = NXOpen.GeometricUtilities.ModlMotion.Options.CsysToCsys
        TempMoveObjectBuilder.Associative = False
        TempMoveObjectBuilder.NumberOfCopies = NumOfCopy
        Dim i As Integer
        ' CurveIndex is the last index, so CurveIndex + 1 tags are resolved into objects to move.
        Dim ObjVectors(0 To CurveIndex) As NXOpen.NXObject
        Dim matrix1 As NXOpen.Matrix3x3
        Dim point1 As NXOpen.Point3d
        For i = 0 To CurveIndex
            ObjVectors(i) = NXObjectManager.Get(InputCurveTag(i))
        Next
        TempMoveObjectBuilder.ObjectToMoveObject.Add(ObjVectors)
        Dim Xvectorv1 As NXOpen.Vector3d = New NXOpen.Vector3d()
        Dim Yvectorv1 As NXOpen.Vector3d = New NXOpen.Vector3d()
        Dim Xvectorv2 As NXOpen.Vector3d = New NXOpen.Vector3d()
        Dim Yvectorv2 As NXOpen.Vector3d = New NXOpen.Vector3d()
        Dim point2 As NXOpen.Point3d

        Try
            point1.X = FromIniPt(0)
            point1.Y = FromIniPt(1)
            point1.Z = FromIniPt(2)
            ' The three vectors fill the matrix rows in order X, Y, Z; matrix1 is refilled below
            ' for the target frame.
            matrix1.Xx = FromXVect(0)
            matrix1.Xy = FromXVect(1)
            matrix1.Xz = FromXVect(2)
            matrix1.Yx = FromYVect(0)
            matrix1.Yy = FromYVect(1)
            matrix1.Yz = FromYVect(2)
            matrix1.Zx = FromZVect(0)
            matrix1.Zy = FromZVect(1)
            matrix1.Zz = FromZVect(2)

            Xvectorv1.X = FromXVect(0)
            Xvectorv1.Y = FromXVect(1)
            Xvectorv1.Z = FromXVect(2)
            Yvectorv1.X = FromYVect(0)
            Yvectorv1.Y = FromYVect(1)
            Yvectorv1.Z = FromYVect(2)

            TempMoveObjectBuilder.TransformMotion.FromCsys = gate.TheWorkPart.CoordinateSystems.CreateCoordinateSystem(point1, matrix1, True)

            Dim point3 As NXOpen.Point3d
            point3.X = ToIniPt(0)
            point3.Y = ToIniPt(1)
            point3.Z = ToIniPt(2)
            matrix1.Xx = ToXVect(0)
            matrix1.Xy = ToXVect(1)
            matrix1.Xz = ToXVect(2)
            matrix1.Yx = ToYVect(0)
            matrix1.Yy = ToYVect(1)
            matrix1.Yz = ToYVect(2)
            matrix1.Zx = ToZVect(0)
            matrix1.Zy = ToZVect(1)
            matrix1.Zz = ToZVect(2)

            Xvectorv2.X = ToXVect(0)
            Xvectorv2.Y = ToXVect(1)
            Xvectorv2.Z = ToXVect(2)

            Yvectorv2.X = ToYVect(0)
            Yvectorv2.Y = ToYVect(1)
            Yvectorv2.Z = ToYVect(2)

            TempMoveObjectBuilder.TransformMotion.ToCsys = gate.TheWorkPart.CoordinateSystems.CreateCoordinateSystem(point3, matrix1, True)

            Dim nXObject2 As NXOpen.NXObject
            ' OutIndex is -1 before Commit, so a throwing Commit leaves the caller with no output
            ' count.
            OutIndex = -1
            TempMoveObjectBuilder.Commit()

            Dim nXObject3 As NXOpen.NXObject
            Dim TempUpdateList As NXOpen.NXObject() = TempMoveObjectBuilder.GetCommittedObjects()
            OutIndex = TempUpdateList.Length - 1

            ' ReDim without Preserve replaces the caller's array with one sized to the committed
            ' objects.
            ReDim OutPutObjTag(0 To OutIndex)
            Dim myIndex As Integer
            For myIndex = 0 To OutIndex
                OutPutObjTag(myIndex) = TempUpdateList(myIndex).Tag
                ' Each copy is blanked, so the results are hidden until the caller shows them.
                gate.ufSess.Obj.SetBlankStatus(OutPutObjTag(myIndex), UFConstants.UF_OBJ_BLANKED)
            Next
        Catch ex As Exception
            MsgBox("复制失败！请确认原始目标是否出现变动" & vbCrLf & vbCrLf & ex.ToString)
            OutIndex = -1
        End Try


        ' Destroy runs after the Try, on both the success and the failure path.
        TempMoveObjectBuilder.Destroy()
    End Sub

    ''' <summary>
    ''' Mtx4.CsysToCsys builds a 16-value transform from the source origin, X and Y to the target
    ''' origin, X and Y. TransformEntities then applies it in place to tags 0 through CurveIndex; a
    ''' negative CurveIndex does nothing.
    ''' </summary>
    Public Sub MoveObjByTwoCsys(ByVal FromIniPt() As Double, ByVal FromXVect() As Double, ByVal FromYVect() As Double,
    ByVal ToIniPt() As Double, ByVal ToXVect() As Double, ByVal ToYVect() As Double, ByRef InputCurveTag() As NXOpen.Tag, ByVal CurveIndex As Integer)
        Dim ThisTotalNum As Integer
        Dim MtxTransform(0 To 15) As Double
        If CurveIndex < 0 Then
            Exit Sub
        End If
        ThisTotalNum = CurveIndex + 1
        gate.ufSess.Mtx4.CsysToCsys(FromIniPt, FromXVect, FromYVect, ToIniPt, ToXVect, ToYVect, MtxTransform)
        gate.ufSess.Modl.TransformEntities(ThisTotalNum, InputCurveTag, MtxTransform)

    End Sub

    ''' <summary>
    ''' Applies the caller's 16-value matrix in place to tags 0 through CurveIndex; the code does
    ''' not check that the matrix is a reflection, and a negative index does nothing.
    ''' </summary>
    Public Sub MirrorObjByPlan(ByRef InputCurveTag() As NXOpen.Tag, ByVal CurveIndex As Integer, ByVal ThisMirrorMatrixValue() As Double)
        Dim ThisTotalNum As Integer
        If CurveIndex < 0 Then
            Exit Sub
        End If
        ThisTotalNum = CurveIndex + 1
        gate.ufSess.Modl.TransformEntities(ThisTotalNum, InputCurveTag, ThisMirrorMatrixValue)

    End Sub

End Module
