' Hole-layout helpers snap angles, spacings and points so that chords or steps come out as whole
' numbers. They draw each hole as a circle mapped from WCS to absolute coordinates, named and
' styled by hole type, and store link attributes on the text group. The projection routines offset
' faces or project curves along a vector onto faces and hand back the new faces or curve tags.
' Bodies and curves these routines make are appended to TheSolidDeleteObject, and circles to
' UG_Curve.ugCurve; each append advances a shared counter first, and the array grows one slot at a
' time once that counter passes a fixed size.
Imports System.Runtime.InteropServices
Imports NXOpen
Imports NXOpen.UF
Imports System.Math
Imports ArcText.gate
Imports ArcText.Comput
Imports ArcText.UG_Object
Imports ArcText.UG_Curve

Partial Module Module_CreatCurve

    ''' <summary>
    ''' Turns the step angle into the angle whose chord is a whole number of length units, then
    ''' re-centres the span on the old midpoint. Example: R=10, ThisFlagNum=1, DelatAngle=0.5 gives
    ''' a chord of 4.948, rounded to 5. The new step is Acos(175/200)=0.5054, and with ThisIndex=4
    ''' the span runs from mid-1.0108 to mid+1.0108.
    ''' </summary>
    Private Sub RoundHoleDist(ThisFlagNum As Integer, ThisRadius As Double, ThisIndex As Integer,
        ByRef StartAngle As Double, ByRef EndAngle As Double, ByRef DelatAngle As Double)
        Dim OldDelatAngle As Double = DelatAngle
        Dim ThisMidAngle As Double = 0.5 * (StartAngle + EndAngle)
        ' Chord of the angle ThisFlagNum*DelatAngle, which equals 2R·sin(θ/2). Math.Round sends
        ' exact halves to the even integer.
        Dim ThisLineLen As Double = Round(ThisRadius * Sqrt(2.0 - 2.0 * Cos(ThisFlagNum * OldDelatAngle)))
        Dim ThisSquRadi As Double = ThisRadius * ThisRadius
        Dim ThisSquLineLen As Double = ThisLineLen * ThisLineLen
        ' Inverts the chord formula (law of cosines) for the rounded chord and shares that angle
        ' over ThisFlagNum steps. A chord rounded to 0 gives a step of 0; a chord above 2R puts
        ' the Acos argument below -1.
        DelatAngle = (1.0 / ThisFlagNum) * Acos((2.0 * ThisSquRadi - ThisSquLineLen) / (2.0 * ThisSquRadi))
        ' Start and end are overwritten symmetrically, so the span is ThisFlagNum*ThisIndex steps
        ' wide whatever it was before.
        StartAngle = ThisMidAngle - ThisFlagNum * 0.5 * ThisIndex * DelatAngle
        EndAngle = ThisMidAngle + ThisFlagNum * 0.5 * ThisIndex * DelatAngle
    End Sub

    ''' <summary>
    ''' Makes a straight run a whole multiple of an integer step. ThisTotalLen and DelatDist are
    ''' both rewritten.
    ''' </summary>
    Private Sub RoundLineHzkHoleDist(ThisFlagNum As Integer, ThisIndex As Integer,
        ByRef ThisTotalLen As Double, ByRef DelatDist As Double)
        Dim TheEachPartLen As Double = 0

        If ThisIndex <= 0 Then
            TheEachPartLen = 0.0
        Else
            ' CInt rounds half to even. Example: total 103, ThisIndex 5, ThisFlagNum 2 gives
            ' 103/10=10.3, so the step is 10 and the total becomes 100.
            TheEachPartLen = CInt(ThisTotalLen / (ThisIndex * ThisFlagNum))
        End If

        ' A non-positive ThisIndex leaves both the step and the total at 0.
        ThisTotalLen = ThisIndex * ThisFlagNum * TheEachPartLen
        DelatDist = TheEachPartLen
    End Sub


    ''' <summary>
    ''' Moves ThisPt onto the circle so that its chord to its mirror image across the arc's
    ''' mid-direction is a whole number. Only the X and Y offsets from the centre are used, and the
    ''' result takes the centre's Z.
    ''' </summary>
    Private Sub RoundPtByChordLenInWCS(ByRef ThisPt() As Double, ThisCenPt() As Double, ThisRad As Double, StartAngle As Double, EndAngle As Double)
        Dim ThisDist1() As Double = New Double(2) {}
        Dim ThisDist0() As Double = New Double(2) {}
        ThisDist1(0) = ThisPt(0) - ThisCenPt(0)
        ThisDist1(1) = ThisPt(1) - ThisCenPt(1)
        ThisDist1(2) = 0.0

        Dim ThisPtAngle As Double = Atan2(ThisDist1(1), ThisDist1(0))
        ' Mod on a Double keeps the sign of the dividend, so a negative angle sum gives a negative
        ' midpoint. Cos and Sin are unaffected.
        Dim ThisMidAngle As Double = (0.5 * (StartAngle + EndAngle)) Mod (2 * PI)

        ThisDist0(0) = Cos(ThisMidAngle)
        ThisDist0(1) = Sin(ThisMidAngle)
        ThisDist0(2) = 0.0

        ' The point's distance from the mid radial line, i.e. half the chord between the point and
        ' its mirror image.
        Dim HalfChord As Double = ThisRad * Sin(Abs(ThisPtAngle - ThisMidAngle))

        Dim RoundedChord As Double = CInt(2.0 * HalfChord)
        ' Angle subtended by the rounded chord. Example: R=10 with the point 0.3 rad off mid gives
        ' a half chord of 2.955 and a chord of 5.91, rounded to 6. Acos(0.82)=0.6094, so the
        ' candidates sit at mid±0.3047.
        Dim ChordAngle As Double = Acos(1.0 - RoundedChord * RoundedChord / (2.0 * ThisRad * ThisRad))

        Dim ThisAngle1 As Double = ThisMidAngle + 0.5 * ChordAngle
        Dim ThisAngle2 As Double = ThisMidAngle - 0.5 * ChordAngle

        Dim TheMidPt1() As Double = New Double(2) {}
        Dim TheMidPt2() As Double = New Double(2) {}

        TheMidPt1(0) = ThisCenPt(0) + ThisRad * Cos(ThisAngle1)
        TheMidPt1(1) = ThisCenPt(1) + ThisRad * Sin(ThisAngle1)
        TheMidPt1(2) = ThisCenPt(2)

        TheMidPt2(0) = ThisCenPt(0) + ThisRad * Cos(ThisAngle2)
        TheMidPt2(1) = ThisCenPt(1) + ThisRad * Sin(ThisAngle2)
        TheMidPt2(2) = ThisCenPt(2)

        Dim TheNeedAngle As Double = ThisAngle1

        ' Of the two mirrored candidates, keeps the one nearer the original point; a tie keeps
        ' ThisAngle1.
        If Comput.Dist_2D_OfTwoPt(ThisPt, TheMidPt1) > Comput.Dist_2D_OfTwoPt(ThisPt, TheMidPt2) Then TheNeedAngle = ThisAngle2
        ThisPt(0) = ThisCenPt(0) + ThisRad * Cos(TheNeedAngle)
        ThisPt(1) = ThisCenPt(1) + ThisRad * Sin(TheNeedAngle)
        ThisPt(2) = ThisCenPt(2)

    End Sub

    ''' <summary>
    ''' Draws one hole of radius ThisRadius around a WCS centre and returns its tag, or Tag 0 when
    ''' the hole is skipped. ThisType selects the colour, font, name prefix and whether the index
    ''' label shows.
    ''' </summary>
    Private Sub CreateCircleFromWcsPt(CenPt() As Double, ThisRadius As Double, ThisLayer As Integer, ThisType As Integer, ThisIndex As Integer, HzkDefaultLayerID As Boolean, ByRef ThisCircleTag As Tag)
        ThisCircleTag = 0
        ' In hole-move mode, holes of type below 4 that are flagged deleted in HzkHoleMoveArcLen
        ' are not drawn at all.
        If HZK_Data_All.HoleMove And ThisType < 4 Then
            If HzkHoleMoveArcLen(ThisIndex).DeleteThisHole Then Exit Sub
        End If

        Dim Point1(2), Point2(2), Point3(2) As Double
        Dim tWorkView As Tag
        ' Passed as the create flag of CreateArcThru3pts, where 2 asks for a full circle rather
        ' than an arc.
        Dim NumPoints As Integer = 2
        Dim TheOrgPoint() As Double = New Double(2) {}
        Dim TheMapPoint() As Double = New Double(2) {}
        Dim TheDataInfo As NXOpen.UF.UFObj.DispProps
        ' Despite its name this is an angle of 120 degrees; the three points are spaced evenly
        ' around the circle.
        Dim TheFlagNum As Double = 2.0 * PI / 3
        Dim ThisIndex2 As Integer
        Dim ThisPoint1() As Double = New Double(2) {}

        Point1(0) = CenPt(0) + ThisRadius
        Point1(1) = CenPt(1)
        Point1(2) = CenPt(2)

        Point2(0) = CenPt(0) + ThisRadius * Cos(TheFlagNum)
        Point2(1) = CenPt(1) + ThisRadius * Sin(TheFlagNum)
        Point2(2) = CenPt(2)

        Point3(0) = CenPt(0) + ThisRadius * Cos(2 * TheFlagNum)
        Point3(1) = CenPt(1) + ThisRadius * Sin(2 * TheFlagNum)
        Point3(2) = CenPt(2)

        TheOrgPoint(0) = Point1(0)
        TheOrgPoint(1) = Point1(1)
        TheOrgPoint(2) = Point1(2)
        ' The arc routine works in absolute coordinates, so each WCS point is mapped to ACS before
        ' use.
        ufSess.Csys.MapPoint(UG_Curve.The_Wcs_Csys_Const, TheOrgPoint, UG_Curve.The_Acs_Csys_Const, TheMapPoint)
        Point1(0) = TheMapPoint(0)
        Point1(1) = TheMapPoint(1)
        Point1(2) = TheMapPoint(2)

        TheOrgPoint(0) = Point2(0)
        TheOrgPoint(1) = Point2(1)
        TheOrgPoint(2) = Point2(2)
        ufSess.Csys.MapPoint(UG_Curve.The_Wcs_Csys_Const, TheOrgPoint, UG_Curve.The_Acs_Csys_Const, TheMapPoint)
        Point2(0) = TheMapPoint(0)
        Point2(1) = TheMapPoint(1)
        Point2(2) = TheMapPoint(2)

        TheOrgPoint(0) = Point3(0)
        TheOrgPoint(1) = Point3(1)
        TheOrgPoint(2) = Point3(2)
        ufSess.Csys.MapPoint(UG_Curve.The_Wcs_Csys_Const, TheOrgPoint, UG_Curve.The_Acs_Csys_Const, TheMapPoint)
        Point3(0) = TheMapPoint(0)
        Point3(1) = TheMapPoint(1)
        Point3(2) = TheMapPoint(2)

        ufSess.Curve.CreateArcThru3pts(NumPoints, Point1, Point2, Point3, ThisCircleTag)

        '--------------------------------
        UG_Curve.ugCurveNum += 1
        ' The counter is advanced before storing, so it always indexes the last stored tag. The
        ' array is enlarged by one slot only after the counter passes 100000.
        If UG_Curve.ugCurveNum > 100000 Then ReDim Preserve UG_Curve.ugCurve(0 To UG_Curve.ugCurveNum)
        UG_Curve.ugCurve(UG_Curve.ugCurveNum) = ThisCircleTag

        ' Type 3 uses TheMHoleColor; types 0, 2 and 4 use TheHoleColor. Type 1 and any other value
        ' fall to TheSinkHoleColor.
        If ThisType = 3 Then
            UG_Curve.SetCurveLayerFontColorAttrib(ThisCircleTag, TheMHoleColor)
        ElseIf ThisType = 0 Or ThisType = 2 Or ThisType = 4 Then
            UG_Curve.SetCurveLayerFontColorAttrib(ThisCircleTag, TheHoleColor)
        Else
            UG_Curve.SetCurveLayerFontColorAttrib(ThisCircleTag, TheSinkHoleColor)
        End If
        '---------------------------------
        ufSess.Obj.SetLineWidth(ThisCircleTag, 2)
        If ThisType = 3 Then ufSess.Obj.SetFont(ThisCircleTag, 3) Else ufSess.Obj.SetFont(ThisCircleTag, 4)

        ThisPoint1(0) = CenPt(0)
        ThisPoint1(1) = CenPt(1)
        ThisPoint1(2) = CenPt(2)

        ' The label anchor is the circle centre in absolute coordinates.
        Call MapWCS_to_ACS(ThisPoint1)
        ufSess.View.AskWorkView(tWorkView)
        Select Case ThisType
            Case 0 '正常孔
                ufSess.Obj.SetName(ThisCircleTag, TheStartTimeStr & "_" & "HOLE_" & ThisIndex.ToString)
                ' And binds tighter than Or, so the label shows when HzkHoleIndexShow is set, or
                ' when hole-move mode and its form are both active.
                If HZK_Data_All.HoleMove And HzkHoleMoveFormShow Or HzkHoleIndexShow Then
                    ufSess.Disp.DisplayTemporaryText(tWorkView, 4, ThisIndex.ToString, ThisPoint1, 6, TheDataInfo, HzkHoleNumberDisplayTextHeigh, 1)
                End If

            Case 1 '电池孔
                ufSess.Obj.SetName(ThisCircleTag, TheStartTimeStr & "_" & "CHOLE_" & ThisIndex.ToString & "C")

            Case 2 '电池孔相反方向生成孔
                ufSess.Obj.SetName(ThisCircleTag, TheStartTimeStr & "_" & "HOLE_" & ThisIndex.ToString)
                If HZK_Data_All.HoleMove And HzkHoleMoveFormShow Or HzkHoleIndexShow Then
                    ufSess.Disp.DisplayTemporaryText(tWorkView, 4, ThisIndex.ToString, ThisPoint1, 6, TheDataInfo, HzkHoleNumberDisplayTextHeigh, 1)
                End If

            Case 3
                ufSess.Obj.SetName(ThisCircleTag, TheStartTimeStr & "_" & "MHOLE_" & ThisIndex.ToString)
                If HZK_Data_All.HoleMove And HzkHoleMoveFormShow Or HzkHoleIndexShow Then
                    ufSess.Disp.DisplayTemporaryText(tWorkView, 4, ThisIndex.ToString, ThisPoint1, 6, TheDataInfo, HzkHoleNumberDisplayTextHeigh, 1)
                End If

            Case Else
                ufSess.Obj.SetName(ThisCircleTag, TheStartTimeStr & "_" & "ADDHOLE_" & ThisIndex.ToString)
                If HZK_Data_All.HoleMove And HzkHoleMoveFormShow Or HzkHoleIndexShow Then
                    ufSess.Disp.DisplayTemporaryText(tWorkView, 4, "Fixed", ThisPoint1, 6, TheDataInfo, HzkHoleNumberDisplayTextHeigh, 1)
                End If

        End Select

        ' Runs only while drawing hole 0 of type 0, 1 or 2. It writes the move length and delete
        ' flag of every moved-hole entry, from 0 up to HzkHoleMoveIndex, onto The_Top_Hzk_Arc as
        ' paired string attributes.
        If HZK_Data_All.HoleMove AndAlso (HzkHoleMoveIndex >= 0 And ThisIndex = 0 And ThisType < 3) Then
            For ThisIndex2 = 0 To HzkHoleMoveIndex
                TheHzkAttribInfo.Title = "HOLE_MOVE_LEN_" & ThisIndex2.ToString
                TheHzkAttribInfo.StringValue = HzkHoleMoveArcLen(ThisIndex2).MoveArcLen.ToString
                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                TheHzkAttribInfo.Title = "HOLE_MOVE_DEL_" & ThisIndex2.ToString
                TheHzkAttribInfo.StringValue = HzkHoleMoveArcLen(ThisIndex2).DeleteThisHole.ToString
                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)
            Next
        End If

        ' The explicit layer applies only when the default layer is not requested. It is the last
        ' step, after colour and font are set.
        If HzkDefaultLayerID = False Then ufSess.Obj.SetLayer(ThisCircleTag, ThisLayer)
    End Sub

    ''' <summary>
    ''' Acts only when Update_ReplaceFirst is on and the circle is still alive. It tags the circle
    ''' with the group's main title and records the circle's handle on TheTextGroupObj under the
    ''' title plus the hole index.
    ''' </summary>
    Public Sub SaveHzkHoleLinkData(ThisCircleTag As Tag, ThisTitleMainStr As String, ThisIndex As Integer)
        If Update_ReplaceFirst Then
            If ufSess.Obj.AskStatus(ThisCircleTag) = UFConstants.UF_OBJ_ALIVE Then
                TheCurveObject = NXOpen.Utilities.NXObjectManager.Get(ThisCircleTag)
                ' A circle that already carries the main-title string attribute is left as it is,
                ' so each circle is linked once.
                If TheCurveObject.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1) Then Exit Sub
                ModuleCreateInsideLib.TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                ModuleCreateInsideLib.TheAttribInfo.StringValue = ThisTitleMainStr
                TheCurveObject.SetUserAttribute(ModuleCreateInsideLib.TheAttribInfo, Update.Option.Now)
                ModuleCreateInsideLib.TheAttribInfo.Title = ThisTitleMainStr & "_" & ThisIndex.ToString
                ufSess.Tag.AskHandleFromTag(ThisCircleTag, ModuleCreateInsideLib.TheAttribInfo.StringValue)
                ' The handle string has the display part's name swapped for a fixed part file name
                ' before it is stored.
                ModuleCreateInsideLib.TheAttribInfo.StringValue = ModuleCreateInsideLib.TheAttribInfo.StringValue.Replace(TheDisplayPartName, "VelmeVikTemp.prt")
                '--------------------------------------------------
                TheTextGroupObj.SetUserAttribute(ModuleCreateInsideLib.TheAttribInfo, Update.Option.Now)
                '--------------------------------------------------
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores ThisAllIndex on TheTextGroupObj under the main title plus "_AllIndex", under the same
    ''' conditions as SaveHzkHoleLinkData.
    ''' </summary>
    Public Sub SaveHzkHoleAllIndexLinkDate(ThisCircleTag As Tag, ThisTitleMainStr As String, ThisAllIndex As Integer)
        If Update_ReplaceFirst Then
            If ufSess.Obj.AskStatus(ThisCircleTag) = UFConstants.UF_OBJ_ALIVE Then
                ModuleCreateInsideLib.TheAttribInfo.Title = ThisTitleMainStr & "_AllIndex"
                ModuleCreateInsideLib.TheAttribInfo.StringValue = ThisAllIndex.ToString
                '--------------------------------------------------
                TheTextGroupObj.SetUserAttribute(ModuleCreateInsideLib.TheAttribInfo, Update.Option.Now)
                '--------------------------------------------------
            End If
        End If
    End Sub

    ''' <summary>
    ''' Offsets ThisIniFace by ThisOffsetValue as a body-output offset surface feature and returns
    ''' its faces. The resulting bodies are queued for deletion, blanked and stripped of parameters.
    ''' </summary>
    Public Sub CreateSurFaceOffset(ThisIniFace() As Face, ThisOffsetValue As Double,
                                   ThisDistTol As Double, ByRef OutFace() As Face)
        Dim TheOffsetBuilder As Features.OffsetSurfaceBuilder = TheWorkPart.Features.CreateOffsetSurfaceBuilder(nullNXOpen_Features_Feature)
        TheOffsetBuilder.OutputOption = NXOpen.Features.OffsetSurfaceBuilder.OutputOptionType.Body
        TheOffsetBuilder.MaximumExcludedObjects = 10
        TheOffsetBuilder.RemoveProblemVerticesOption = True
        TheOffsetBuilder.ApproxOption = True
        TheOffsetBuilder.SetOrientationMethod(NXOpen.Features.OffsetSurfaceBuilder.OrientationMethodType.Constructed)
        TheOffsetBuilder.Radius.RightHandSide = "5.0"

        Dim FaceSetCollectori As ScCollector = Nothing
        ' The face set is created with an empty collector and a text offset. The real faces are
        ' attached by FaceCollector1 below.
        Dim FaceSet1 As GeometricUtilities.FaceSetOffset = TheWorkPart.FaceSetOffsets.CreateFaceSet(ThisOffsetValue.ToString, FaceSetCollectori, False, 0)

        TheOffsetBuilder.FaceSets.Append(FaceSet1)
        'Finished the inital FaceSetOffset creation 
        '--------------------------------------------------------------------
        ' Get the face collector and add the face to it like you would for an AddFaceSet 
        '--------------------------------------------------------------------
        Dim FaceCollector1 As ScCollector = TheWorkPart.ScCollectors.CreateCollector()

        Dim ruleFaceDumb1 As NXOpen.FaceDumbRule = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(ThisIniFace)
        '--------------------------------
        Dim selectionIntentRuleOptionsArray1(0) As NXOpen.SelectionIntentRule
        selectionIntentRuleOptionsArray1(0) = ruleFaceDumb1
        FaceCollector1.ReplaceRules(selectionIntentRuleOptionsArray1, False)

        '===================
        ' Finished creating the first face collector 
        ' ================================================================================ 
        FaceSet1.FaceCollector = FaceCollector1
        ' The offset is an expression string built from the Double with ToString, so it follows
        ' the current number format.
        FaceSet1.Offset.RightHandSide = ThisOffsetValue.ToString

        FaceSet1.ItemFlipFlag = False
        TheOffsetBuilder.Tolerance = ThisDistTol
        TheOffsetBuilder.StepOption = True
        TheOffsetBuilder.PartialOption = True

        TheOffsetBuilder.Commit()

        Dim theOffsetSurface1 As Features.OffsetSurface = TheOffsetBuilder.GetFeature()
        ' Faces and bodies are read from the feature here, before DeleteObjectParms removes its
        ' parameters.
        OutFace = theOffsetSurface1.GetFaces()

        '--------------------------------------------------------
        Dim ThisOutputBody() As NXOpen.Body = Nothing
        ThisOutputBody = theOffsetSurface1.GetBodies
        Dim BodySize As Integer = ThisOutputBody.Length - 1

        Dim TheBodyObjectTag() As NXOpen.Tag = New NXOpen.Tag(BodySize) {}
        '----------------------------------------
        For index As Integer = 0 To BodySize
            '------------------------------------
            TheBodyObjectTag(index) = ThisOutputBody(index).Tag

            '------------------------------------
            TheSolidDeleteIndex += 1
            ' Each output body is queued on the shared delete list, which grows past 65535 one
            ' slot at a time.
            If TheSolidDeleteIndex > 65535 Then ReDim Preserve TheSolidDeleteObject(0 To TheSolidDeleteIndex)
            TheSolidDeleteObject(TheSolidDeleteIndex) = ThisOutputBody(index)

            ufSess.Obj.SetBlankStatus(TheBodyObjectTag(index), UFConstants.UF_OBJ_BLANKED)
        Next

        ' Removes the parameters of the output bodies so they no longer depend on the offset
        ' feature. The builder is destroyed afterwards.
        ufSess.Modl.DeleteObjectParms(TheBodyObjectTag)
        TheOffsetBuilder.Destroy()
    End Sub

    ''' <summary>
    ''' Projects the input curves along ThisProjVect onto ThisProjFace as a non-associative
    ''' projected-curve feature and returns the tags of its committed objects. At least one input
    ''' curve is needed, since the first one supplies the section help point.
    ''' </summary>
    Public Sub CreateProjvectCurve(ThisInputCurveTag() As Tag, DistanceTolerance As Double,
                               AngleTolearnce As Double, ThisProjFace() As Face, ThisProjVect() As Double, ByRef OutPutCurveTag() As Tag)

        ' The projection direction is anchored at the WCS origin expressed in absolute
        ' coordinates. ThisProjVect is used as given, without mapping.
        Dim theWcsOrigin(2) As Double
        theWcsOrigin(0) = 0.0
        theWcsOrigin(1) = 0.0
        theWcsOrigin(2) = 0.0
        '====
        Call MapWCS_to_ACS(theWcsOrigin)
        '====

        projectCurveBuilderPublic = TheWorkPart.Features.CreateProjectCurveBuilder(nullNXOpen_Features_Feature)

        projectCurveBuilderPublic.CurveFitData.Tolerance = DistanceTolerance
        projectCurveBuilderPublic.CurveFitData.AngleTolerance = AngleTolearnce
        '==========
        projectCurveBuilderPublic.ProjectionDirectionMethod = NXOpen.Features.ProjectCurveBuilder.DirectionType.ToVector
        projectCurveBuilderPublic.ProjectionOption = NXOpen.Features.ProjectCurveBuilder.ProjectionOptionType.AlongVector
        projectCurveBuilderPublic.AngleToProjectionVector.RightHandSide = "0"

        projectCurveBuilderPublic.InputCurvesOption.Associative = False
        projectCurveBuilderPublic.CurveFitData.FitMethod = NXOpen.GeometricUtilities.CurveFitData.Method.Rational
        projectCurveBuilderPublic.CurveFitData.Degree = 3
        '=================================================
        projectCurveBuilderPublic.SectionToProject.DistanceTolerance = DistanceTolerance
        ' Chaining tolerance is kept slightly below the distance tolerance, e.g. 0.0095 for a
        ' tolerance of 0.01.
        projectCurveBuilderPublic.SectionToProject.ChainingTolerance = 0.95 * DistanceTolerance
        projectCurveBuilderPublic.SectionToProject.AngleTolerance = AngleTolearnce
        projectCurveBuilderPublic.SectionToProject.SetAllowedEntityTypes(NXOpen.Section.AllowTypes.CurvesAndPoints)
        projectCurveBuilderPublic.CurveFitData.IsAdvancedFit = True
        projectCurveBuilderPublic.CurveFitData.CurveJoinMethod = NXOpen.GeometricUtilities.CurveFitData.Join.Adjacent

        projectCurveBuilderPublic.InputCurvesOption.InputCurveOption = NXOpen.GeometricUtilities.CurveOptions.InputCurve.Original
        projectCurveBuilderPublic.SectionToProject.AllowSelfIntersection(True)

        '-----------------------------------------------------------------------------------
        Dim vector1 As NXOpen.Point3d = New NXOpen.Point3d(theWcsOrigin(0), theWcsOrigin(1), theWcsOrigin(2))
        Dim vector2 As NXOpen.Vector3d = New NXOpen.Vector3d(ThisProjVect(0), ThisProjVect(1), ThisProjVect(2))

        projectCurveBuilderPublic.ProjectionVector = TheWorkPart.Directions.CreateDirection(vector1, vector2, NXOpen.SmartObject.UpdateOption.WithinModeling)
        '------------------------------------------------------------------------------
        Dim ThisUgCurveSize As Integer = ThisInputCurveTag.Length - 1
        ' Each tag is turned into its NX object so the dumb rule can take the whole set at once.
        Dim ThisInputCurveObj(0 To ThisUgCurveSize) As IBaseCurve
        Dim index As Integer
        For index = 0 To ThisUgCurveSize
            ThisInputCurveObj(index) = NXOpen.Utilities.NXObjectManager.Get(ThisInputCurveTag(index))
        Next

        Dim theCurveDumbRule1 As NXOpen.CurveDumbRule = Nothing
        theCurveDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(ThisInputCurveObj)

        Dim selectionIntentRuleOptionsArray2(0) As NXOpen.SelectionIntentRule
        selectionIntentRuleOptionsArray2(0) = theCurveDumbRule1
        Dim helpPoint1 As NXOpen.NXObject = Nothing
        Dim seed1 As NXOpen.NXObject = Nothing
        Dim boundary1 As NXOpen.NXObject = Nothing
        Dim inputCurveTanPt As Double() = New Double(2) {}
        ' A point from the first input curve serves as the help point when the curves are added to
        ' the section.
        Call AskCurvePt(ThisInputCurveTag(0), 0, inputCurveTanPt)
        Dim InputCurvePoint As NXOpen.Point3d = New NXOpen.Point3d(inputCurveTanPt(0), inputCurveTanPt(1), inputCurveTanPt(2))
        projectCurveBuilderPublic.SectionToProject.AddToSection(selectionIntentRuleOptionsArray2, helpPoint1, seed1, boundary1, InputCurvePoint, NXOpen.Section.Mode.Create, False)

        '------------------------------------------
        Dim ProjectFaceScCollector As ScCollector = Nothing
        ProjectFaceScCollector = TheWorkPart.ScCollectors.CreateCollector()

        Dim theFaceDumbRule1 As NXOpen.FaceDumbRule = Nothing
        theFaceDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(ThisProjFace)
        '---------------------------------------------
        Dim selectionIntentRuleOptionsArray3(0) As NXOpen.SelectionIntentRule
        selectionIntentRuleOptionsArray3(0) = theFaceDumbRule1

        ProjectFaceScCollector.ReplaceRules(selectionIntentRuleOptionsArray3, False)

        projectCurveBuilderPublic.FaceToProjectTo.Add(ProjectFaceScCollector)
        '--------------------------------
        projectCurveBuilderPublic.Commit()

        ' Every committed object is both returned and queued on TheSolidDeleteObject, with the
        ' same growth past 65535.
        Dim theNXObject1() As NXObject = projectCurveBuilderPublic.GetCommittedObjects()
        Dim OutputCurveSize As Integer = theNXObject1.Length - 1
        ReDim OutPutCurveTag(0 To OutputCurveSize)

        '--------------------------------------------------------
        For index = 0 To OutputCurveSize
            '-------------------------------
            OutPutCurveTag(index) = theNXObject1(index).Tag
            '----------于生成实体后删除圆弧------------------
            TheSolidDeleteIndex += 1
            If TheSolidDeleteIndex > 65535 Then ReDim Preserve TheSolidDeleteObject(0 To TheSolidDeleteIndex)
            TheSolidDeleteObject(TheSolidDeleteIndex) = theNXObject1(index)
        Next

        projectCurveBuilderPublic.Destroy()
    End Sub

    ''' <summary>
    ''' Projects curves onto faces through the UF routine rather than a builder. It can optionally
    ''' join the results and extend both ends by ExtendLen, and it returns the resulting curve tags,
    ''' each queued for deletion.
    ''' </summary>
    Public Sub CreateSolidFillProjectCurve(ThisInputCurveTag() As Tag, DistanceTolerance As Double,
                               AngleTolearnce As Double, ThisProjFace() As Face, ThisProjVect() As Double, ByRef OutPutCurveTag() As Tag, ThisJoinID As Boolean, ExtendLen As Double)
        Dim ThisOutputCurve() As Tag = Nothing
        Dim ThisTagSize As Integer
        Dim projectedCurveGroupTag As Tag = 0
        Dim jj As Integer
        Dim identicalFaceFlag As Integer = 1
        Dim crvs_tags_count As Integer = ThisInputCurveTag.Length
        Dim faces_count As Integer = ThisProjFace.Length
        '-----------------
        Dim faces_tag_array(0 To faces_count - 1) As Tag
        Dim projectionControl As NXOpen.UF.UFCurve.Proj1 = New NXOpen.UF.UFCurve.Proj1()
        ReDim projectionControl.proj_data.proj_vec(2)
        ' Projection type, multiplicity, join type and fit settings are numeric codes of the UF
        ' projection structure. The vector fills the three-element proj_vec.
        projectionControl.proj_data.proj_type = 3
        projectionControl.proj_data.proj_vec(0) = ThisProjVect(0)
        projectionControl.proj_data.proj_vec(1) = ThisProjVect(1)
        projectionControl.proj_data.proj_vec(2) = ThisProjVect(2)
        projectionControl.proj_data.multiplicity = 2
        projectionControl.join_type = CType(1, NXOpen.UF.UFCurve.JoinTypes)
        projectionControl.curve_fit_data.curve_fit_method = 0
        projectionControl.curve_fit_data.maximum_degree = 3
        projectionControl.curve_fit_data.maximum_segments = 5

        Dim JoinCurveTag() As Tag = Nothing

        '------------------------
        Dim ThisGroupOfCurve As Integer = -1
        For jj = 0 To faces_count - 1
            faces_tag_array(jj) = ThisProjFace(jj).Tag
        Next

        ' Any failure is passed on to the caller. OutPutCurveTag may then keep its old contents or
        ' be only partly filled.
        Try
            ufSess.Curve.CreateProjCurves1(crvs_tags_count, ThisInputCurveTag, faces_count, faces_tag_array, identicalFaceFlag, projectionControl, projectedCurveGroupTag)
            ' The projected curves come back as members of a group. AskGroupData gives the member
            ' tags and their count, and the count is reduced to a last index on the next line.
            ufSess.Group.AskGroupData(projectedCurveGroupTag, ThisOutputCurve, ThisTagSize)
            ThisTagSize -= 1
            '-----------------------------
            ThisGroupOfCurve = ThisTagSize
            ReDim OutPutCurveTag(0 To ThisTagSize)

            ' The unjoined tags are copied first, so they can be deleted with the pre-join last
            ' index once the joined curves exist.
            If ThisJoinID Then
                '-------------------------------------------
                ReDim JoinCurveTag(0 To ThisTagSize)
                For jj = 0 To ThisTagSize
                    JoinCurveTag(jj) = ThisOutputCurve(jj)
                Next
                '-------------------------------------------
                TheJoinCurveSub(ThisOutputCurve, ThisTagSize, AngleTolearnce, DistanceTolerance, TheSpline_Type)
                ' Extension runs only when it exceeds the distance tolerance in magnitude. Each
                ' curve's length is edited by twice ExtendLen.
                If Abs(ExtendLen) > DistanceTolerance Then
                    For jj = 0 To ThisTagSize
                        '-------------------
                        ufSess.Curve.EditLength(ThisOutputCurve(jj), 1, 2.0 * ExtendLen, 3, 1)
                    Next
                End If
            End If

            '------------------------------------
            For jj = 0 To ThisTagSize
                ' The copy and the delete-list entries use ThisTagSize as it stands after the join
                ' call.
                OutPutCurveTag(jj) = ThisOutputCurve(jj)
                '------------------------------------
                TheSolidDeleteIndex += 1
                If TheSolidDeleteIndex > 65535 Then ReDim Preserve TheSolidDeleteObject(0 To TheSolidDeleteIndex)
                TheSolidDeleteObject(TheSolidDeleteIndex) = NXOpen.Utilities.NXObjectManager.Get(ThisOutputCurve(jj))
            Next
            '----------------------
            ufSess.Group.UngroupAll(projectedCurveGroupTag)
            ' Ungrouping removes the group and leaves its curves. When joining, the output array
            ' is re-trimmed to ThisTagSize and the original projected curves are deleted.
            If ThisJoinID Then
                '----------------------------------
                ReDim Preserve OutPutCurveTag(0 To ThisTagSize)
                '-------------------------
                Call DeleteDefinedUgCurve(JoinCurveTag, ThisGroupOfCurve)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Module
