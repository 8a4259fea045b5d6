' Trims, projects, rotates, extrudes and offsets curves in the work part using NXOpen feature
' builders, plus one call that projects through the UF curve API. Each public routine works alone:
' it creates its builder, fills sections with dumb curve or face rules and help points taken from
' caller arrays, commits, reads the results and destroys the builder. Several routines write
' shared module fields (curveDumbRulePublic, projectCurveBuilderPublic, extrudeBuilderPublic), so
' these hold the last value set by any routine. Coordinates passed in are treated as absolute, and
' WCS directions are mapped to absolute through Comput before use.
Option Strict Off
Imports System
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.GeometricUtilities
Imports System.Math
Partial Module UG_Curve

    ''' <summary>
    ''' Trims one curve against a boundary curve and, because TrimBoundingObjects is True, trims the
    ''' boundary too. HelpPoint1 and HelpPoint2 each need at least three elements (x, y, z) and give
    ''' the pick locations on the curve to trim and on the boundary.
    ''' </summary>
    Public Sub TrimCurveAndBound(ByVal ThisChainTol As Double, ByVal ThisDistTol As Double,
                                 ByVal ThisAngleTol As Double, ByVal ThisCurveTagToTrim As Tag,
                                 ByVal HelpPoint1() As Double, ByVal ThisBoundaryCurveTag As Tag,
                                 ByVal HelpPoint2() As Double)

        Dim nullNXOpen_Features_TrimCurve As NXOpen.Features.TrimCurve = Nothing
        Dim trimCurveBuilder1 As NXOpen.Features.TrimCurveBuilder
        ' Passing a Nothing feature makes the builder create a new trim feature instead of editing
        ' an existing one.
        trimCurveBuilder1 = theWorkPart.Features.CreateTrimCurveBuilder(nullNXOpen_Features_TrimCurve)

        Dim section3 As NXOpen.Section
        ' section3 becomes the first bounding object; the caller's chain, distance and angle
        ' tolerances apply only to this boundary section.
        section3 = theWorkPart.Sections.CreateSection(ThisChainTol, ThisDistTol, ThisAngleTol)

        trimCurveBuilder1.CurvesToTrim.SetAllowedEntityTypes(NXOpen.Section.AllowTypes.OnlyCurves)

        ' Non-associative with Replace means the committed result takes the place of the input
        ' curve rather than adding a linked feature.
        trimCurveBuilder1.CurveOptions.Associative = False
        trimCurveBuilder1.TrimBoundingObjects = True

        trimCurveBuilder1.CurveOptions.InputCurveOption = CurveOptions.InputCurve.Replace

        '设置方向
        trimCurveBuilder1.InteresectionDirectionOption = NXOpen.Features.TrimCurveBuilder.InteresectionDirectionOptions.Shortest3dDistance
        ' Linear extension lets the curve be extended along straight lines to reach a boundary it
        ' does not yet touch.
        trimCurveBuilder1.CurveExtensionType = NXOpen.Features.TrimCurveBuilder.CurveExtensionTypes.Linear

        '修剪曲线 -----------------------------------------------------------------------------
        Dim baseCurves1(0) As NXOpen.IBaseCurve
        ' With Option Strict Off the object from the tag is cast to Curve implicitly, so a tag
        ' that is not a curve fails here with an invalid cast.
        Dim CurveToBeTrimmed As NXOpen.Curve = NXOpen.Utilities.NXObjectManager.Get(ThisCurveTagToTrim)
        baseCurves1(0) = CurveToBeTrimmed
        ' Assigns the shared module field curveDumbRulePublic, replacing whatever rule it held
        ' before; later readers of the field see this rule.
        curveDumbRulePublic = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(baseCurves1)

        trimCurveBuilder1.CurvesToTrim.AllowSelfIntersection(True)

        Dim selectionIntentRuleOptions1(0) As NXOpen.SelectionIntentRule
        Dim nullNXOpen_NXObject As NXOpen.NXObject = Nothing
        'ClosetPnt
        selectionIntentRuleOptions1(0) = curveDumbRulePublic

        Dim helpPoint11 As NXOpen.Point3d
        helpPoint11 = New NXOpen.Point3d(HelpPoint1(0), HelpPoint1(1), HelpPoint1(2))
        trimCurveBuilder1.CurvesToTrim.AddToSection(selectionIntentRuleOptions1, CurveToBeTrimmed, nullNXOpen_NXObject, nullNXOpen_NXObject, helpPoint11, NXOpen.Section.Mode.Create, False)

        Dim nullNXOpen_View As NXOpen.View = Nothing
        ' The curve is also listed in CurveList with the same help point, so both the section and
        ' the list carry the pick location.
        trimCurveBuilder1.CurveList.Add(CurveToBeTrimmed, nullNXOpen_View, New NXOpen.Point3d(HelpPoint1(0), HelpPoint1(1), HelpPoint1(2)))
        ' The bounding section accepts curves and points, though this routine adds only one curve
        ' to it.
        section3.SetAllowedEntityTypes(NXOpen.Section.AllowTypes.CurvesAndPoints)
        section3.SetInterpart(False)

        trimCurveBuilder1.FirstBoundingObject.Add(section3)

        '设置 边界曲线 --------------------------------------------------------------
        Dim baseCurves2(0) As NXOpen.IBaseCurve
        Dim bondaryCurve As NXOpen.Curve = NXOpen.Utilities.NXObjectManager.Get(ThisBoundaryCurveTag)
        baseCurves2(0) = bondaryCurve
        Dim curveDumbRule2 As NXOpen.CurveDumbRule
        curveDumbRule2 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(baseCurves2)

        section3.AllowSelfIntersection(True)

        Dim selectionIntentRuleOptions12(0) As NXOpen.SelectionIntentRule
        selectionIntentRuleOptions12(0) = curveDumbRule2
        Dim helpPoint22 As NXOpen.Point3d
        helpPoint22 = New NXOpen.Point3d(HelpPoint2(0), HelpPoint2(1), HelpPoint2(2))

        section3.AddToSection(selectionIntentRuleOptions12, bondaryCurve, nullNXOpen_NXObject, nullNXOpen_NXObject, helpPoint22, NXOpen.Section.Mode.Create, False)

        Dim point2 As NXOpen.Point3d
        point2 = New NXOpen.Point3d(HelpPoint2(0), HelpPoint2(1), HelpPoint2(2))
        ' The pick point on the first bound equals HelpPoint2, matching the help point used when
        ' the boundary curve was added to section3.
        trimCurveBuilder1.FirstBoundingObjectPickPoint = point2

        trimCurveBuilder1.Commit()
        trimCurveBuilder1.GetCommittedObjects()
        ' The builder is destroyed only after Commit has run; section3 is destroyed separately
        ' because the builder does not own it.
        trimCurveBuilder1.Destroy()

        section3.Destroy()
        '----------------------------------------------------------------------------


    End Sub

    ''' <summary>
    ''' Trims two curves against each other: first CurveTag1 against CurveTag2, then CurveTag2
    ''' against the already trimmed CurveTag1, so the order of the two calls affects the result.
    ''' </summary>
    Public Sub TrimComboCurve(ByVal CurveTag1 As Tag, ByVal helpPt1() As Double,
                              ByVal CurveTag2 As Tag, ByVal helpPt2 As Double())
        ' A curve cannot be trimmed against itself, so equal tags return at once with nothing
        ' changed.
        If CurveTag1 = CurveTag2 Then Exit Sub
        Call TrimCurve(CurveTag1, helpPt1, CurveTag2)
        Call TrimCurve(CurveTag2, helpPt2, CurveTag1)
        ' Only CurveTag1 receives colour 8; CurveTag2 keeps its colour.
        ufSess.Obj.SetColor(CurveTag1, 8)
    End Sub

    ''' <summary>
    ''' Trims one curve against one bounding object, using the part's modeling distance and angle
    ''' tolerances instead of caller values. Errors are shown in a message box and not raised, so
    ''' callers such as TrimComboCurve carry on after a failed trim.
    ''' </summary>
    Public Sub TrimCurve(ByVal CurveTagTotrim As Tag, ByVal ThisHelpPoint() As Double,
                         ByVal FirstBoundTag As Tag)
        Dim Mtol As Double, Atol As Double
        ufSess.Modl.AskDistanceTolerance(Mtol)
        ufSess.Modl.AskAngleTolerance(Atol)
        Dim bCurve As NXOpen.Curve
        bCurve = NXOpen.Utilities.NXObjectManager.Get(CurveTagTotrim)
        Dim nullNXOpen_Features_TrimCurve As NXOpen.Features.TrimCurve = Nothing
        Dim trimCurveBuilder1 As NXOpen.Features.TrimCurveBuilder = Nothing
        Dim section1 As NXOpen.Section = Nothing
        Dim section2 As NXOpen.Section = Nothing
        ' All builder objects start as Nothing so the Finally block can destroy only those
        ' actually created.
        Try


            trimCurveBuilder1 = theWorkPart.Features.CreateTrimCurveBuilder(nullNXOpen_Features_TrimCurve)

            section1 = theWorkPart.Sections.CreateSection(Mtol, Mtol, Atol)

            trimCurveBuilder1.FirstBoundingObject.Add(section1)

            section2 = theWorkPart.Sections.CreateSection(Mtol, Mtol, Atol)

            ' section2 is attached as second bound but never filled, so the trim has one effective
            ' boundary.
            trimCurveBuilder1.SecondBoundingObject.Add(section2)
            trimCurveBuilder1.InteresectionDirectionOption = Features.TrimCurveBuilder.InteresectionDirectionOptions.Shortest3dDistance
            trimCurveBuilder1.CurveOptions.Associative = False
            trimCurveBuilder1.CurveOptions.InputCurveOption = NXOpen.GeometricUtilities.CurveOptions.InputCurve.Replace
            trimCurveBuilder1.CurveExtensionType = NXOpen.Features.TrimCurveBuilder.CurveExtensionTypes.Linear
            '修剪曲线 --------------------------------------------------
            Dim baseCurves1(0) As NXOpen.Curve
            baseCurves1(0) = bCurve
            Dim curveDumbRule1 As NXOpen.CurveDumbRule
            ' CreateRuleCurveDumb is used here with a Curve array, while the other routines use
            ' CreateRuleBaseCurveDumb with IBaseCurve arrays.
            curveDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(baseCurves1)

            trimCurveBuilder1.CurvesToTrim.AllowSelfIntersection(True)
            Dim selectionIntentRuleOptions1(0) As NXOpen.SelectionIntentRule
            Dim nullNXOpen_NXObject As NXOpen.NXObject = Nothing
            selectionIntentRuleOptions1(0) = curveDumbRule1
            Dim helpPoint1 As NXOpen.Point3d
            helpPoint1 = New NXOpen.Point3d(ThisHelpPoint(0), ThisHelpPoint(1), ThisHelpPoint(2)) 'helpPoint当于ClosteP
            trimCurveBuilder1.CurvesToTrim.AddToSection(selectionIntentRuleOptions1, bCurve, nullNXOpen_NXObject, nullNXOpen_NXObject, helpPoint1, NXOpen.Section.Mode.Create, False)
            Dim nullNXOpen_View As NXOpen.View = Nothing
            trimCurveBuilder1.CurveList.Add(bCurve, nullNXOpen_View, helpPoint1)
            section1.SetInterpart(False)
            ' The boundary object is added directly to FirstBoundingObject beside the empty
            ' section1, so FirstBoundTag can be any object that NXObjectManager.Get returns for
            ' it.
            trimCurveBuilder1.FirstBoundingObject.Add(NXObjectManager.Get(FirstBoundTag))

            trimCurveBuilder1.Commit()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally runs on success and on failure, so the builder and both sections are
            ' destroyed even when Commit throws.
            If trimCurveBuilder1 IsNot Nothing Then trimCurveBuilder1.Destroy()

            If section1 IsNot Nothing Then section1.Destroy()
            If section2 IsNot Nothing Then section2.Destroy()
        End Try
    End Sub

    ''' <summary>
    ''' Projects curves onto the given faces along the WCS -Z direction and returns the projected
    ''' curves, placed on FillCurveLayer. If the projection throws, unmoved copies of the input
    ''' curves are returned instead, so the caller always gets curves on that layer.
    ''' </summary>
    Public Sub CreateFillProjectCurve(ByVal ThisInputCurveTag() As Tag, ByVal SheetsProj() As NXOpen.Face, ByRef OutPutCurve() As NXOpen.NXObject)
        Dim TempCurve() As Tag = Nothing
        Dim TempCurveIndex As Integer, FirstTag As Tag = NXOpen.Tag.Null
        Dim CurveStartPt(2) As Double, i As Integer
        Dim ProjOpt As Integer = 1

        Dim CurveCount As Integer = ThisInputCurveTag.Length
        ' CurveIndex is the last input index; for 4 input curves it is 3, and the fallback path
        ' returns OutPutCurve(0 To 3).
        Dim CurveIndex As Integer = ThisInputCurveTag.Length - 1
        Dim FaceIndex As Integer = SheetsProj.Length
        ' FaceIndex holds the face count, so FacesTAg is sized to FaceIndex - 1 to hold exactly
        ' one tag per face.
        Dim FacesTAg(FaceIndex - 1) As Tag

        Dim ProjData3 As New NXOpen.UF.UFCurve.Proj
        ProjData3.proj_vec = New Double(2) {}
        ProjData3.proj_type = 3

        ' The WCS vector (0, 0, -1) is mapped in place to absolute coordinates and then copied
        ' into the projection vector.
        CurveStartPt(0) = 0 : CurveStartPt(1) = 0 : CurveStartPt(2) = -1 '生成向量投影
        Call Comput.MapVectWCS_to_ACS(CurveStartPt)
        ProjData3.proj_vec(0) = CurveStartPt(0) : ProjData3.proj_vec(1) = CurveStartPt(1) : ProjData3.proj_vec(2) = CurveStartPt(2)
        ProjData3.multiplicity = 2
        For i = 0 To FaceIndex - 1
            FacesTAg(i) = SheetsProj(i).Tag
        Next
        Try
            ufSess.Curve.CreateProjCurves(CurveCount, ThisInputCurveTag, FaceIndex, FacesTAg, ProjOpt, ProjData3, FirstTag)
            ' CreateProjCurves returns a group tag; the group's members are the projected curves,
            ' and TempCurveIndex receives their count.
            ufSess.Group.AskGroupData(FirstTag, TempCurve, TempCurveIndex)
            ' The count becomes the last index, so 3 projected curves give OutPutCurve(0 To 2).
            TempCurveIndex = TempCurveIndex - 1
            ReDim OutPutCurve(TempCurveIndex)
            For i = 0 To TempCurveIndex
                OutPutCurve(i) = NXOpen.Utilities.NXObjectManager.Get(TempCurve(i))
                ufSess.Obj.SetLayer(TempCurve(i), FillCurveLayer)
            Next
            ' Dissolving the group leaves the projected curves in the part without the group
            ' wrapping them.
            ufSess.Group.UngroupAll(FirstTag)
        Catch ex As Exception
            ' Fallback: one copy per input curve, so the output count equals the input count
            ' rather than the projection count.
            Dim TempProjCurveNull(CurveIndex) As Tag
            ReDim OutPutCurve(CurveIndex)
            CopyObjectByNoMove(ThisInputCurveTag, CurveCount, TempProjCurveNull)
            For i = 0 To CurveIndex
                OutPutCurve(i) = NXOpen.Utilities.NXObjectManager.Get(TempProjCurveNull(i))
                ufSess.Obj.SetLayer(TempProjCurveNull(i), FillCurveLayer)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Rotates or copies objects about an axis through RotCenPtAcs along RotVectAcs by
    ''' RotAngleValue, returning the committed objects' tags. CopyOrMove = 1 moves the originals;
    ''' any other value copies them NumberOfCopy times.
    ''' </summary>
    Public Sub RotObjByVect_NXOpen(ByVal RotCenPtAcs() As Double, ByVal RotVectAcs() As Double, ByVal RotAngleValue As Double,
                               ByVal InputObjTag() As Tag, ByVal CopyOrMove As Integer, ByVal NumberOfCopy As Integer,
                               ByRef OutPutObjTag() As Tag, ByRef OutPutObjIndex As Integer)

        Dim nullNXOpen_Features_MoveObject As NXOpen.Features.MoveObject = Nothing
        Dim moveObjectBuilder1 As NXOpen.Features.MoveObjectBuilder
        moveObjectBuilder1 = theWorkPart.BaseFeatures.CreateMoveObjectBuilder(nullNXOpen_Features_MoveObject)

        '相对坐标旋转----------------------------------
        moveObjectBuilder1.TransformMotion.Option = NXOpen.GeometricUtilities.ModlMotion.Options.Angle
        ' The angle is passed as expression text, so RotAngleValue is formatted with ToString in
        ' the current culture.
        moveObjectBuilder1.TransformMotion.Angle.RightHandSide = RotAngleValue.ToString

        If CopyOrMove = 1 Then
            moveObjectBuilder1.MoveObjectResult = NXOpen.Features.MoveObjectBuilder.MoveObjectResultOptions.MoveOriginal
        Else
            moveObjectBuilder1.MoveObjectResult = NXOpen.Features.MoveObjectBuilder.MoveObjectResultOptions.CopyOriginal
        End If
        moveObjectBuilder1.NumberOfCopies = NumberOfCopy
        Dim Ref3d2 As NXOpen.Point3d
        Ref3d2 = New NXOpen.Point3d(RotCenPtAcs(0), RotCenPtAcs(1), RotCenPtAcs(2))

        ' RotVectAcs is handed to Comput.UnitVect before the direction is built; being an array,
        ' any change made there is also seen by the caller.
        Call Comput.UnitVect(RotVectAcs)
        Dim Direct3D1 As NXOpen.Vector3d
        Direct3D1 = New NXOpen.Vector3d(RotVectAcs(0), RotVectAcs(1), RotVectAcs(2))
        Dim direction1 As NXOpen.Direction
        direction1 = theWorkPart.Directions.CreateDirection(Ref3d2, Direct3D1, NXOpen.SmartObject.UpdateOption.WithinModeling)
        Dim point1 As NXOpen.Point = Nothing
        point1 = theWorkPart.Points.CreatePoint(Ref3d2)
        Dim axis1 As NXOpen.Axis
        axis1 = theWorkPart.Axes.CreateAxis(point1, direction1, NXOpen.SmartObject.UpdateOption.WithinModeling)
        moveObjectBuilder1.TransformMotion.AngularAxis = axis1

        ' One NXObject slot per input tag; the move uses the objects behind the tags, not the tags
        ' themselves.
        Dim objects1(InputObjTag.Length - 1) As NXOpen.NXObject
        Dim i As Integer
        For i = 0 To InputObjTag.Length - 1
            objects1(i) = NXObjectManager.Get(InputObjTag(i))
        Next i

        moveObjectBuilder1.ObjectToMoveObject.Add(objects1)

        moveObjectBuilder1.Commit()

        Dim Results1() As NXOpen.NXObject = moveObjectBuilder1.GetCommittedObjects()

        ' OutPutObjIndex is the last index of the results, e.g. 2 for three committed objects, and
        ' -1 when nothing is returned.
        OutPutObjIndex = Results1.Length - 1
        ReDim OutPutObjTag(OutPutObjIndex)
        For i = 0 To OutPutObjIndex
            OutPutObjTag(i) = Results1(i).Tag
        Next

        moveObjectBuilder1.Destroy()

        ' The direction, axis and point only define the motion, so they are deleted once the move
        ' has been committed.
        ufSess.Obj.DeleteObject(direction1.Tag)
        ufSess.Obj.DeleteObject(axis1.Tag)
        ufSess.Obj.DeleteObject(point1.Tag)
    End Sub

    ''' <summary>
    ''' Turns off highlighting in the session and deletes every group in the part, not just
    ''' highlight state, so callers relying on groups lose them.
    ''' </summary>
    Public Sub CloseObjHilight()
        Dim partCleanup1 As NXOpen.PartCleanup
        partCleanup1 = TheSess.NewPartCleanup()
        partCleanup1.TurnOffHighlighting = True
        partCleanup1.GroupsToDelete = NXOpen.PartCleanup.DeleteGroups.All
        partCleanup1.DoCleanup()
        partCleanup1.Dispose()
    End Sub

    ''' <summary>
    ''' Projects InputPt onto the faces of InputExtrude along the direction from InputPt toward
    ''' InputCenPt, taking the nearest result, and returns its coordinates in OutPoint. OutPutID is
    ''' False when no point is produced, and OutPoint is then left unchanged.
    ''' </summary>
    Public Sub CreateNearProjPt(ByVal InputPt() As Double, ByVal InputCenPt() As Double, ByVal InputExtrude As NXOpen.Features.Extrude,
                                ByRef OutPoint() As Double, ByRef OutPutID As Boolean)
        ' Stores the builder in the shared module field projectCurveBuilderPublic, replacing any
        ' earlier builder held there.
        projectCurveBuilderPublic = theWorkPart.Features.CreateProjectCurveBuilder(nullNXOpen_Features_Feature)

        projectCurveBuilderPublic.CurveFitData.Tolerance = 0.0254
        projectCurveBuilderPublic.CurveFitData.AngleTolerance = 0.5

        projectCurveBuilderPublic.ProjectionDirectionMethod = NXOpen.Features.ProjectCurveBuilder.DirectionType.AlongVector
        projectCurveBuilderPublic.NearestPointOption = True
        projectCurveBuilderPublic.InputCurvesOption.Associative = False
        projectCurveBuilderPublic.InputCurvesOption.InputCurveOption = NXOpen.GeometricUtilities.CurveOptions.InputCurve.Retain

        projectCurveBuilderPublic.SectionToProject.DistanceTolerance = 0.0254
        projectCurveBuilderPublic.SectionToProject.ChainingTolerance = 0.02413
        projectCurveBuilderPublic.SectionToProject.AngleTolerance = 0.5
        ' Only points are allowed in the section, because a single point, not a curve, is
        ' projected.
        projectCurveBuilderPublic.SectionToProject.SetAllowedEntityTypes(NXOpen.Section.AllowTypes.OnlyPoints)

        Dim InputPts As NXOpen.Point3d
        InputPts = New NXOpen.Point3d(InputPt(0), InputPt(1), InputPt(2))
        Dim pointList1(0) As NXOpen.Point
        pointList1(0) = theWorkPart.Points.CreatePoint(InputPts)
        ' The dumb rule is built from the new point and stored in the shared curveDumbRulePublic
        ' field.
        curveDumbRulePublic = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumbFromPoints(pointList1)

        projectCurveBuilderPublic.SectionToProject.AllowSelfIntersection(True)
        Dim selectionIntentRuleOptions1(0) As NXOpen.SelectionIntentRule
        Dim nullNXOpen_NXObject As NXOpen.NXObject = Nothing
        selectionIntentRuleOptions1(0) = curveDumbRulePublic
        Dim helpPoint1 As NXOpen.Point3d
        helpPoint1 = New NXOpen.Point3d(InputPt(0), InputPt(1), InputPt(2))
        projectCurveBuilderPublic.SectionToProject.AddToSection(selectionIntentRuleOptions1, nullNXOpen_NXObject, nullNXOpen_NXObject, nullNXOpen_NXObject, helpPoint1, NXOpen.Section.Mode.Create, False)

        ' Every face of the extrude feature becomes a projection target through a dumb face rule
        ' in a collector.
        Dim FeaFaces() As Face = InputExtrude.GetFaces()

        Dim scCollector1 As NXOpen.ScCollector = Nothing
        scCollector1 = theWorkPart.ScCollectors.CreateCollector()
        Dim faceDumbRule1 As NXOpen.FaceDumbRule = Nothing
        faceDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(FeaFaces)
        Dim selectionIntentRuleOptions2(0) As NXOpen.SelectionIntentRule
        selectionIntentRuleOptions2(0) = faceDumbRule1
        scCollector1.ReplaceRules(selectionIntentRuleOptions2, False)
        projectCurveBuilderPublic.FaceToProjectTo.Add(scCollector1)

        Dim point1 As NXOpen.Point3d
        point1 = New NXOpen.Point3d(InputCenPt(0), InputCenPt(1), InputCenPt(2))
        Dim point2 As NXOpen.Point
        point2 = theWorkPart.Points.CreatePoint(point1)
        Dim point3 As NXOpen.Point
        point3 = pointList1(0)
        Dim direction1 As NXOpen.Direction
        ' The direction runs from the input point to the centre point, so the projection heads
        ' toward InputCenPt.
        direction1 = theWorkPart.Directions.CreateDirection(point3, point2, NXOpen.SmartObject.UpdateOption.WithinModeling)

        projectCurveBuilderPublic.ProjectionVector = direction1

        projectCurveBuilderPublic.NearestPointOption = True

        projectCurveBuilderPublic.Commit()

        Dim objs() As NXOpen.NXObject = projectCurveBuilderPublic.GetCommittedObjects()
        Try
            ' The projected objects are queued for deletion at the next update; any exception from
            ' queuing is ignored, and the point data is read before that update.
            TheSess.UpdateManager.AddObjectsToDeleteList(objs)
        Catch ex As Exception
        End Try

        If objs.Length - 1 < 0 Then
            OutPutID = False
        Else
            OutPutID = True
            ' Only the first committed object is read, and its tag must be a point for
            ' AskPointData to return coordinates.
            ufSess.Curve.AskPointData(objs(0).Tag, OutPoint)
        End If

        projectCurveBuilderPublic.Destroy()

    End Sub
    ''' <summary>
    ''' Extrudes the curves InputCurveTag(0) through InputCurveTag(InputIndex) into a sheet body
    ''' along WCS Z, from -10 to 10, and returns the extrude feature. InputIndex is the last index,
    ''' not a count: InputIndex = 2 uses three curves.
    ''' </summary>
    Public Sub CreateExtrudeCurve(ByVal InputCurveTag() As Tag, ByVal InputIndex As Integer, ByRef OutPutExtrude As NXOpen.Features.Extrude)
        ' Stores the builder in the shared module field extrudeBuilderPublic.
        extrudeBuilderPublic = theWorkPart.Features.CreateExtrudeBuilder(nullNXOpen_Features_Feature)

        Dim section1 As NXOpen.Section = Nothing
        section1 = theWorkPart.Sections.CreateSection(0.02413, 0.0254, 0.5)

        extrudeBuilderPublic.Section = section1

        extrudeBuilderPublic.AllowSelfIntersectingSection(True)
        extrudeBuilderPublic.DistanceTolerance = 0.0254
        extrudeBuilderPublic.BooleanOperation.Type = NXOpen.GeometricUtilities.BooleanOperation.BooleanType.Create
        ' The start limit is -10 and the end is 10, giving a sheet 20 units tall centred on the
        ' curves along the extrude direction.
        extrudeBuilderPublic.Limits.StartExtend.Value.RightHandSide = "-10.0"
        extrudeBuilderPublic.Limits.EndExtend.Value.RightHandSide = "10.0"
        section1.DistanceTolerance = 0.0254
        section1.ChainingTolerance = 0.02413
        section1.SetAllowedEntityTypes(NXOpen.Section.AllowTypes.OnlyCurves)

        Dim i As Integer
        Dim baseCurves1(InputIndex) As NXOpen.IBaseCurve
        For i = 0 To InputIndex
            baseCurves1(i) = NXOpen.Utilities.NXObjectManager.Get(InputCurveTag(i))
        Next i

        Dim curveDumbRule1 As NXOpen.CurveDumbRule = Nothing
        curveDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(baseCurves1)

        section1.AllowSelfIntersection(True)

        Dim selectionIntentRuleOptions1(0) As NXOpen.SelectionIntentRule
        Dim nullNXOpen_NXObject As NXOpen.NXObject = Nothing
        selectionIntentRuleOptions1(0) = curveDumbRule1
        section1.AddToSection(selectionIntentRuleOptions1, nullNXOpen_NXObject, nullNXOpen_NXObject, nullNXOpen_NXObject, New NXOpen.Point3d(0.0, 0.0, 0.0), NXOpen.Section.Mode.Create, False)

        Dim InputVect(2), InputPoints(2) As Double
        InputPoints(0) = 0.0 : InputPoints(1) = 0.0 : InputPoints(2) = 0.0
        InputVect(0) = 0.0 : InputVect(1) = 0.0 : InputVect(2) = 1.0

        ' WCS origin and WCS Z are mapped in place to absolute coordinates so the direction
        ' follows the current WCS.
        Call Comput.MapWCS_to_ACS(InputPoints)
        Call Comput.MapVectWCS_to_ACS(InputVect)

        Dim point5 As NXOpen.Point3d
        point5 = New NXOpen.Point3d(InputPoints(0), InputPoints(1), InputPoints(2))
        Dim vector1 As NXOpen.Vector3d
        vector1 = New NXOpen.Vector3d(InputVect(0), InputVect(1), InputVect(2))
        Dim direction1 As NXOpen.Direction = Nothing
        direction1 = theWorkPart.Directions.CreateDirection(point5, vector1, NXOpen.SmartObject.UpdateOption.WithinModeling)
        extrudeBuilderPublic.Direction = direction1

        extrudeBuilderPublic.BooleanOperation.Type = NXOpen.GeometricUtilities.BooleanOperation.BooleanType.Create
        ' Sheet body style makes the extrude produce a surface rather than a solid, even from
        ' closed curves.
        extrudeBuilderPublic.FeatureOptions.BodyType = NXOpen.GeometricUtilities.FeatureOptions.BodyStyle.Sheet
        extrudeBuilderPublic.ParentFeatureInternal = False

        Dim feature1 As NXOpen.Features.Feature = Nothing
        feature1 = extrudeBuilderPublic.CommitFeature()
        ' CommitFeature returns a Feature; with Option Strict Off it is cast implicitly to Extrude
        ' when assigned to the ByRef argument.
        OutPutExtrude = feature1
        extrudeBuilderPublic.Destroy()

    End Sub

    ''' <summary>
    ''' Offsets one spline by OffsetValue and returns the tag of the first offset result, keeping
    ''' the input spline. ThisSplineTag must be a spline, since it is assigned to a Spline variable,
    ''' and the commit must return at least one object for results1(0) to exist.
    ''' </summary>
    Public Sub OnlySimplyOffsetCurve(ByVal ThisSplineTag As Tag, ByVal OffsetValue As Double, ByVal ThisRoughOffset As Boolean, ByRef OutSplineTag As Tag)
        Dim offsetCurveBuilder1 As NXOpen.Features.OffsetCurveBuilder = Nothing
        offsetCurveBuilder1 = theWorkPart.Features.CreateOffsetCurveBuilder(nullNXOpen_Features_Feature)

        offsetCurveBuilder1.CurveFitData.Tolerance = 0.0254
        offsetCurveBuilder1.CurveFitData.AngleTolerance = 0.5
        offsetCurveBuilder1.InputCurvesOptions.Associative = False
        offsetCurveBuilder1.InputCurvesOptions.InputCurveOption = NXOpen.GeometricUtilities.CurveOptions.InputCurve.Retain
        ' Extending tangents decides how gaps or overlaps between offset segments are closed.
        offsetCurveBuilder1.TrimMethod = NXOpen.Features.OffsetCurveBuilder.TrimOption.ExtendTangents
        offsetCurveBuilder1.RoughOffset = ThisRoughOffset

        ' The law spine is bound to the curves being offset, so spine and offset input are the
        ' same section.
        offsetCurveBuilder1.LawControl.AlongSpineData.SetFeatureSpine(offsetCurveBuilder1.CurvesToOffset)

        offsetCurveBuilder1.CurvesToOffset.DistanceTolerance = 0.0254
        offsetCurveBuilder1.CurvesToOffset.ChainingTolerance = 0.02413
        offsetCurveBuilder1.LawControl.AlongSpineData.Spine.DistanceTolerance = 0.0254
        offsetCurveBuilder1.LawControl.AlongSpineData.Spine.ChainingTolerance = 0.02413
        offsetCurveBuilder1.LawControl.LawCurve.DistanceTolerance = 0.0254
        offsetCurveBuilder1.LawControl.LawCurve.ChainingTolerance = 0.02413
        offsetCurveBuilder1.CurvesToOffset.AngleTolerance = 0.5
        offsetCurveBuilder1.LawControl.AlongSpineData.Spine.AngleTolerance = 0.5
        offsetCurveBuilder1.LawControl.LawCurve.AngleTolerance = 0.5

        ' The distance goes in as expression text via CStr, which uses the current culture's
        ' number format.
        offsetCurveBuilder1.OffsetDistance.RightHandSide = CStr(OffsetValue)

        offsetCurveBuilder1.CurvesToOffset.SetAllowedEntityTypes(NXOpen.Section.AllowTypes.OnlyCurves)

        Dim baseCurves1(0) As NXOpen.IBaseCurve
        Dim ThisSpline As NXOpen.Spline
        ThisSpline = NXOpen.Utilities.NXObjectManager.Get(ThisSplineTag)
        baseCurves1(0) = ThisSpline

        Dim curveDumbRule1 As NXOpen.CurveDumbRule = Nothing
        curveDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(baseCurves1)

        offsetCurveBuilder1.CurvesToOffset.AllowSelfIntersection(True)

        Dim selectionIntentRuleOptions1(0) As NXOpen.SelectionIntentRule
        Dim nullNXOpen_NXObject As NXOpen.NXObject = Nothing
        selectionIntentRuleOptions1(0) = curveDumbRule1
        Dim helpPoint1(2), CurveTanVect(2), CurveNormalVect(2) As Double
        ' The help point is the point returned by Comput.AskCurveTanAndNormal at parameter 0; the
        ' tangent and normal outputs are not used afterward.
        Call Comput.AskCurveTanAndNormal(ThisSplineTag, 0, helpPoint1, CurveTanVect, CurveNormalVect)

        Dim helpPoint2 As NXOpen.Point3d
        helpPoint2 = New NXOpen.Point3d(helpPoint1(0), helpPoint1(1), helpPoint1(2))

        offsetCurveBuilder1.CurvesToOffset.AddToSection(selectionIntentRuleOptions1, ThisSpline, nullNXOpen_NXObject, nullNXOpen_NXObject, helpPoint2, NXOpen.Section.Mode.Create, False)

        offsetCurveBuilder1.Commit()

        Dim results1() As NXOpen.NXObject = Nothing
        results1 = offsetCurveBuilder1.GetCommittedObjects()
        OutSplineTag = results1(0).Tag

        offsetCurveBuilder1.Destroy()


    End Sub
    ''' <summary>
    ''' Builds a closed, periodic degree-3 studio spline through the points SplinePtSlopeUgCurve(0)
    ''' to SplinePtSlopeUgCurve(ThisBound), so ThisBound = 5 gives six through-points. The drawing
    ''' plane is the WCS XY plane mapped to absolute coordinates.
    ''' </summary>
    Public Sub CreateSingleCloseEnveLopeSpline(ByVal ThisBound As Integer, ByRef OutSplineTag As Tag)
        Dim nullNXOpen_NXObject As NXOpen.NXObject = Nothing
        Dim studioSplineBuilderEx1 As NXOpen.Features.StudioSplineBuilderEx = Nothing
        studioSplineBuilderEx1 = theWorkPart.Features.CreateStudioSplineBuilderEx(nullNXOpen_NXObject)

        Dim InputVect(2), InputPoints(2) As Double
        InputPoints(0) = 0.0 : InputPoints(1) = 0.0 : InputPoints(2) = 0.0
        InputVect(0) = 0.0 : InputVect(1) = 0.0 : InputVect(2) = 1.0

        Call Comput.MapWCS_to_ACS(InputPoints)
        Call Comput.MapVectWCS_to_ACS(InputVect)
        Dim point1 As NXOpen.Point3d
        point1 = New NXOpen.Point3d(InputPoints(0), InputPoints(1), InputPoints(2))
        Dim vector1 As NXOpen.Vector3d
        vector1 = New NXOpen.Vector3d(InputVect(0), InputVect(1), InputVect(2))
        Dim plane1 As NXOpen.Plane = Nothing
        plane1 = theWorkPart.Planes.CreatePlane(point1, vector1, NXOpen.SmartObject.UpdateOption.WithinModeling)

        ' The plane is evaluated before it is set as the builder's drawing plane.
        plane1.Evaluate()

        studioSplineBuilderEx1.DrawingPlane = plane1
        studioSplineBuilderEx1.OrientExpress.ReferenceOption = NXOpen.GeometricUtilities.OrientXpressBuilder.Reference.LocalCsys
        studioSplineBuilderEx1.DrawingPlaneOption = NXOpen.Features.StudioSplineBuilderEx.DrawingPlaneOptions.WorkView
        studioSplineBuilderEx1.MovementMethod = NXOpen.Features.StudioSplineBuilderEx.MovementMethodType.EditPoles

        ' WCSOption is set here and again below; the later value, Z, is the one in effect at
        ' commit.
        studioSplineBuilderEx1.WCSOption = NXOpen.Features.StudioSplineBuilderEx.WCSOptionType.ZX

        studioSplineBuilderEx1.Degree = 3

        studioSplineBuilderEx1.Extender.StartValue.RightHandSide = "0"
        studioSplineBuilderEx1.Extender.EndValue.RightHandSide = "0"
        studioSplineBuilderEx1.IsAssociative = False
        studioSplineBuilderEx1.InputCurveOption = NXOpen.Features.StudioSplineBuilderEx.InputCurveOptions.Hide

        studioSplineBuilderEx1.MatchKnotsType = NXOpen.Features.StudioSplineBuilderEx.MatchKnotsTypes.None

        studioSplineBuilderEx1.OrientExpress.PlaneOption = NXOpen.GeometricUtilities.OrientXpressBuilder.Plane.XY
        ' IsPeriodic closes the spline back on its first point, so the last point need not repeat
        ' the first.
        studioSplineBuilderEx1.IsPeriodic = True
        studioSplineBuilderEx1.DrawingPlaneOption = NXOpen.Features.StudioSplineBuilderEx.DrawingPlaneOptions.WorkView
        studioSplineBuilderEx1.OrientExpress.AxisOption = NXOpen.GeometricUtilities.OrientXpressBuilder.Axis.Z
        studioSplineBuilderEx1.WCSOption = NXOpen.Features.StudioSplineBuilderEx.WCSOptionType.Z

        Dim i As Integer
        Dim points1(ThisBound) As NXOpen.Point3d
        Dim scratchPoints1(ThisBound) As NXOpen.Point
        Dim geometricConstraintData1(ThisBound) As NXOpen.Features.GeometricConstraintData

        For i = 0 To ThisBound
            points1(i).X = SplinePtSlopeUgCurve(i).pt(0)
            points1(i).Y = SplinePtSlopeUgCurve(i).pt(1)
            points1(i).Z = SplinePtSlopeUgCurve(i).pt(2)

            ' Each through-point is a real Point in the part, and each becomes one appended
            ' geometric constraint.
            scratchPoints1(i) = theWorkPart.Points.CreatePoint(points1(i))

            geometricConstraintData1(i) = studioSplineBuilderEx1.ConstraintManager.CreateGeometricConstraintData()
            geometricConstraintData1(i).Point = scratchPoints1(i)

            studioSplineBuilderEx1.ConstraintManager.Append(geometricConstraintData1(i))
        Next i

        studioSplineBuilderEx1.Commit()
        ' The first committed object is taken as the spline, and its tag is returned.
        OutSplineTag = studioSplineBuilderEx1.GetCommittedObjects()(0).Tag

        studioSplineBuilderEx1.Destroy()
    End Sub
End Module
