' Builds temporary N-sided patch surfaces from loops of drive curves. For each loop, it projects a
' point onto those patches and counts the results to decide whether the loop lies inside the
' others. It then tags the curves with the outcome and deletes the patches. CreateN_SideFace
' drives the work and calls CreateProjectPoint2 once per loop, passing every patch face built in
' its first pass, so all patches exist before any classification starts. Both share module-level
' session, work-part and builder objects. The remaining routines stand alone: a tag search, a
' running radius and angle range for points, and creation of an MCS group and a fixed-contour
' operation.
#Region "Imports"
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
#End Region

Partial Module Module_NX_CAM
    ''' <summary>
    ''' Runs two passes over entries 0 to DriveStructIndex. The first commits one N-sided surface
    ''' per curve loop and keeps its first face. The second classifies each loop against all kept
    ''' faces and writes InSideBoundary and ProjPtNum back into the ByRef array. ThisSuccfull_Str
    ''' returns "NoTrim", an exception text or an empty string, whichever was assigned last, so a
    ''' "NoTrim" from an early patch survives later patches that do not pass the test.
    ''' </summary>
    Private Sub CreateN_SideFace(ByRef CamCurveDriveStruct() As CurveObject_Structure, ByRef DriveStructIndex As Integer, ByVal DistTolerance As Double, ByVal AngleTolearnce As Double, ByRef ThisSuccfull_Str As String)
        Dim BuildDate_Index As Integer, iCurve As Integer
        Dim ThisNSideSurface As NXOpen.Features.NSidedSurface = Nothing
        Dim ThisHelpPoint3D As NXOpen.Point3d
        Dim ThisCurvePt(2) As Double
        Dim ThisNullObj As NXOpen.NXObject = Nothing
        Dim ThisNSideSurface_New As NXOpen.Features.NSidedSurface = Nothing
        '
        Dim ThisBodyObj() As NXObject = Nothing
        '
        Dim ThisRule(0) As NXOpen.SelectionIntentRule
        '
        Dim ThisMultiCurvesArr() As NXOpen.IBaseCurve
        Dim CurveNum As Integer
        '
        Dim ThisNSidedSurfaceBuilder As NXOpen.Features.NSidedSurfaceBuilder
        '
        Dim ThisUVMima(3) As Double
        '
        Dim MinCurveArcLenght# = 1
        Dim CamCurveLinkTol_Str As String = "0.0254"
        '
        TheSess.UpdateManager.InterpartDelay = True
        ' The invisible undo mark is the target of the DoUpdate in Finally, which carries out
        ' every deletion queued on the update manager's delete list: the patch bodies and the
        ' projected objects.
        Dim DeleteMarkId = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "Delete")
        Try
            Dim TheSuccfull_Str As String = ""
            '
            Dim NewNSided_FaceTagIndex As Integer = -1
            ThisSuccfull_Str = ""
            '
            Dim NewNSided_FaceTag(DriveStructIndex) As NXOpen.Tag
            '
            For BuildDate_Index = 0 To DriveStructIndex
                Try
                    '
                    ThisNSidedSurfaceBuilder = TheWorkPart.Features.CreateNSidedSurfaceBuilder(ThisNSideSurface)
                    ' CurveIndex is the last valid index into CurvTag, so the array holds
                    ' CurveIndex+1 curves.
                    ReDim ThisMultiCurvesArr(CamCurveDriveStruct(BuildDate_Index).CurveIndex)
                    '
                    AskCurvePt(CamCurveDriveStruct(BuildDate_Index).CurvTag(0), 0.5, ThisCurvePt)
                    ThisHelpPoint3D = New Point3d(ThisCurvePt(0), ThisCurvePt(1), ThisCurvePt(2))
                    '
                    For iCurve = 0 To CamCurveDriveStruct(BuildDate_Index).CurveIndex
                        ThisMultiCurvesArr(iCurve) = NXOpen.Utilities.NXObjectManager.Get(CamCurveDriveStruct(BuildDate_Index).CurvTag(iCurve))
                        ufSess.Curve.AskArcLength(CamCurveDriveStruct(BuildDate_Index).CurvTag(iCurve), 0, 1, NXOpen.UF.ModlUnits.ModlUnitsPart, MinCurveArcLenght)
                        ' Each curve's arc length is measured, and DistTolerance is clamped to 95%
                        ' of any curve shorter than it. Example: DistTolerance 0.1 and a curve of
                        ' length 0.05 give 0.0475. The clamped value is never restored, so it also
                        ' applies to later loops and to the projection pass.
                        If DistTolerance > 0.95 * MinCurveArcLenght Then
                            DistTolerance = 0.95 * MinCurveArcLenght
                        End If
                    Next
                    '
                    CamCurveLinkTol_Str = DistTolerance.ToString
                    '
                    For iCurve = 0 To CamCurveDriveStruct(BuildDate_Index).CurveIndex
                        ' Each curve records the tolerance actually used, as text, in the string
                        ' attribute StringCurveLinkTolearnce.
                        ufSess.Attr.SetStringUserAttribute(CamCurveDriveStruct(BuildDate_Index).CurvTag(iCurve), "StringCurveLinkTolearnce", 0, CamCurveLinkTol_Str, False)
                    Next
                    '
                    With ThisNSidedSurfaceBuilder
                        .TangentTolerance = AngleTolearnce
                        .CurvatureTolerance = AngleTolearnce
                        .UVOrientation = NXOpen.Features.NSidedSurfaceBuilder.UVOrientationType.Area
                        .OuterLoop.DistanceTolerance = DistTolerance
                        ' Chaining tolerance is kept at 95% of the distance tolerance for both the
                        ' outer loop and the spine.
                        .OuterLoop.ChainingTolerance = 0.95 * DistTolerance
                        .SpineCurve.DistanceTolerance = DistTolerance
                        .SpineCurve.ChainingTolerance = 0.95 * DistTolerance
                        .OuterLoop.AngleTolerance = AngleTolearnce
                        .SpineCurve.AngleTolerance = AngleTolearnce
                        .OuterLoop.SetAllowedEntityTypes(NXOpen.Section.AllowTypes.OnlyCurves)
                        .CenterControlTrimFlat.RightHandSide = "0"
                        .TrimToBoundary = True
                        .PositionTolerance = DistTolerance
                        .OuterLoop.AllowSelfIntersection(True)
                        ' A dumb base-curve rule selects exactly the listed curves without
                        ' following connected geometry.
                        ThisRule(0) = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(ThisMultiCurvesArr)
                    End With
                    '
                    ThisNSidedSurfaceBuilder.OuterLoop.Clear()
                    ' Clearing first and then adding this single rule makes the outer loop exactly
                    ' this entry's curves.
                    ThisNSidedSurfaceBuilder.OuterLoop.AddToSection(ThisRule, ThisNullObj, ThisNullObj, ThisNullObj, ThisHelpPoint3D, NXOpen.Section.Mode.Create, False)
                    ' If CommitFeature returns Nothing, no face is recorded and the face index
                    ' does not advance.
                    ThisNSideSurface_New = ThisNSidedSurfaceBuilder.CommitFeature()
                    '
                    If Not ThisNSideSurface_New Is Nothing Then
                        '
                        Dim ThisFace_Arr() As Face
                        ThisFace_Arr = ThisNSideSurface_New.GetFaces
                        ' NewNSided_FaceTagIndex counts only successful patches, so face slots
                        ' stay contiguous when some loops fail. ThisBodyObj grows in step so that
                        ' Finally can delete whatever was built.
                        NewNSided_FaceTagIndex += 1
                        NewNSided_FaceTag(NewNSided_FaceTagIndex) = ThisFace_Arr(0).Tag
                        ReDim Preserve ThisBodyObj(NewNSided_FaceTagIndex)
                        ThisBodyObj(NewNSided_FaceTagIndex) = ThisFace_Arr(0).GetBody
                        '
                        Try
                            ' AskFaceUvMinmax fills ThisUVMima as u-min, u-max, v-min, v-max,
                            ' which the assignments below unpack.
                            Dim U_Max#, U_Min#, V_max#, V_min#
                            '
                            ufSess.Modl.AskFaceUvMinmax(NewNSided_FaceTag(NewNSided_FaceTagIndex), ThisUVMima)
                            '
                            U_Min = ThisUVMima(0)
                            U_Max = ThisUVMima(1)
                            '
                            V_max = ThisUVMima(3)
                            V_min = ThisUVMima(2)
                            '
                            Dim ThisIsoCurveNum As Integer, ThisIsoCurveTagArr() As Tag
                            ' Six isoparameter curves are measured: direction 2 at v-min, mid-v
                            ' and v-max, and direction 1 at u-min, mid-u and u-max. Only the first
                            ' returned piece of each is measured, and every returned piece is
                            ' deleted straight away. Any failure in this block is swallowed and
                            ' leaves the status string unchanged.
                            Dim ArcLenght1#, ArcLenght2#, ArcLenght3#
                            Dim ArcLenght4#, ArcLenght5#, ArcLenght6#
                            '
                            'Ave U Min
                            ufSess.Modl.CreateIsocurve(NewNSided_FaceTag(NewNSided_FaceTagIndex), 2, V_min, NX_Tolerance, ThisIsoCurveTagArr, ThisIsoCurveNum)
                            ufSess.Curve.AskArcLength(ThisIsoCurveTagArr(0), 0, 1, NXOpen.UF.ModlUnits.ModlUnitsPart, ArcLenght1)
                            '
                            For CurveNum = 0 To ThisIsoCurveNum - 1
                                ufSess.Obj.DeleteObject(ThisIsoCurveTagArr(CurveNum))
                            Next
                            'Ave U mid
                            ufSess.Modl.CreateIsocurve(NewNSided_FaceTag(NewNSided_FaceTagIndex), 2, 0.5 * (V_min + V_max), NX_Tolerance, ThisIsoCurveTagArr, ThisIsoCurveNum)
                            ufSess.Curve.AskArcLength(ThisIsoCurveTagArr(0), 0, 1, NXOpen.UF.ModlUnits.ModlUnitsPart, ArcLenght2)
                            '
                            For CurveNum = 0 To ThisIsoCurveNum - 1
                                ufSess.Obj.DeleteObject(ThisIsoCurveTagArr(CurveNum))
                            Next
                            'Ave U Max
                            ufSess.Modl.CreateIsocurve(NewNSided_FaceTag(NewNSided_FaceTagIndex), 2, V_max, NX_Tolerance, ThisIsoCurveTagArr, ThisIsoCurveNum)
                            ufSess.Curve.AskArcLength(ThisIsoCurveTagArr(0), 0, 1, NXOpen.UF.ModlUnits.ModlUnitsPart, ArcLenght3)
                            '
                            For CurveNum = 0 To ThisIsoCurveNum - 1
                                ufSess.Obj.DeleteObject(ThisIsoCurveTagArr(CurveNum))
                            Next
                            'Ave V Min
                            ufSess.Modl.CreateIsocurve(NewNSided_FaceTag(NewNSided_FaceTagIndex), 1, U_Min, NX_Tolerance, ThisIsoCurveTagArr, ThisIsoCurveNum)
                            ufSess.Curve.AskArcLength(ThisIsoCurveTagArr(0), 0, 1, NXOpen.UF.ModlUnits.ModlUnitsPart, ArcLenght4)
                            '
                            For CurveNum = 0 To ThisIsoCurveNum - 1
                                ufSess.Obj.DeleteObject(ThisIsoCurveTagArr(CurveNum))
                            Next
                            'Ave V mid
                            ufSess.Modl.CreateIsocurve(NewNSided_FaceTag(NewNSided_FaceTagIndex), 1, 0.5 * (U_Min + U_Max), NX_Tolerance, ThisIsoCurveTagArr, ThisIsoCurveNum)
                            ufSess.Curve.AskArcLength(ThisIsoCurveTagArr(0), 0, 1, NXOpen.UF.ModlUnits.ModlUnitsPart, ArcLenght5)
                            '
                            For CurveNum = 0 To ThisIsoCurveNum - 1
                                ufSess.Obj.DeleteObject(ThisIsoCurveTagArr(CurveNum))
                            Next
                            'Ave V Max
                            ufSess.Modl.CreateIsocurve(NewNSided_FaceTag(NewNSided_FaceTagIndex), 1, U_Max, NX_Tolerance, ThisIsoCurveTagArr, ThisIsoCurveNum)
                            ufSess.Curve.AskArcLength(ThisIsoCurveTagArr(0), 0, 1, NXOpen.UF.ModlUnits.ModlUnitsPart, ArcLenght6)
                            '
                            For CurveNum = 0 To ThisIsoCurveNum - 1
                                ufSess.Obj.DeleteObject(ThisIsoCurveTagArr(CurveNum))
                            Next
                            '
                            If (Math.Abs(ArcLenght2 - ArcLenght1) < 1.05 * DistTolerance And Math.Abs(ArcLenght2 - ArcLenght3) < 1.05 * DistTolerance) AndAlso (Math.Abs(ArcLenght5 - ArcLenght4) < 1.05 * DistTolerance And Math.Abs(ArcLenght5 - ArcLenght6) < 1.05 * DistTolerance) Then
                                TheSuccfull_Str = "NoTrim"
                            End If

                        Catch ex As Exception

                        End Try
                        '
                    End If
                Catch ex As Exception
                    ' A failure in one loop records its exception text and moves to the next loop;
                    ' Finally still destroys the builder.
                    TheSuccfull_Str = ex.ToString
                Finally
                    ThisNSidedSurfaceBuilder.Destroy()
                End Try
            Next
            '
            ThisSuccfull_Str = TheSuccfull_Str
            '
            ReDim Preserve CamCurveDriveStruct(DriveStructIndex)
            ' Shrinks the face-tag array to the patches actually built; if none were built it
            ' becomes empty.
            ReDim Preserve NewNSided_FaceTag(NewNSided_FaceTagIndex)
            '
            Dim TheCurvePoint3D As Point3d
            Dim TheCurvesPoint As NXOpen.Point
            Dim TheProCurvePoint As Integer
            Dim ThisCurveOutProPointObj() As NXObject = Nothing
            '
            For BuildDate_Index = 0 To DriveStructIndex
                '
                Call AskCurvePt(CamCurveDriveStruct(BuildDate_Index).CurvTag(0), 0, ThisCurvePt)
                TheCurvePoint3D = New Point3d(ThisCurvePt(0), ThisCurvePt(1), ThisCurvePt(2))
                ' A temporary point at parameter 0 of the loop's first curve is what gets
                ' projected, and it is deleted at the end of this iteration.
                TheCurvesPoint = TheWorkPart.Points.CreatePoint(TheCurvePoint3D)
                '
                TheProCurvePoint = 1
                Try
                    ThisCurveOutProPointObj = Nothing
                    ' The point is projected along face normals to both sides onto every patch
                    ' face, and the number of committed objects becomes the count.
                    Call CreateProjectPoint2(TheCurvesPoint, TheCurvePoint3D, DistTolerance, AngleTolearnce, NewNSided_FaceTag, ThisCurveOutProPointObj)
                    If Not ThisCurveOutProPointObj Is Nothing Then
                        ' Projected results matter only for their count, so they are queued for
                        ' deletion at the final DoUpdate.
                        TheProCurvePoint = ThisCurveOutProPointObj.Length
                        '
                        TheSess.UpdateManager.AddObjectsToDeleteList(ThisCurveOutProPointObj)
                    Else
                        TheProCurvePoint = 1
                    End If
                Catch ex As Exception
                    TheProCurvePoint = 1
                End Try
                '
                If TheProCurvePoint Mod 2 = 0 Then
                    ' An even count marks the loop as inside and an odd count as outside. Example:
                    ' 2 projected objects give inside, 3 give outside.
                    CamCurveDriveStruct(BuildDate_Index).InSideBoundary = True
                Else
                    CamCurveDriveStruct(BuildDate_Index).InSideBoundary = False
                End If
                CamCurveDriveStruct(BuildDate_Index).ProjPtNum = TheProCurvePoint
                '
                For iCurve = 0 To CamCurveDriveStruct(BuildDate_Index).CurveIndex
                    ' TheAttribCamInfo is a shared attribute record reused for every curve. Each
                    ' curve receives the count as the string attribute TheNSideSurfaceProjPtNum,
                    ' applied immediately.
                    TheAttribCamInfo.Title = "TheNSideSurfaceProjPtNum"
                    TheAttribCamInfo.StringValue = TheProCurvePoint.ToString()
                    CType(NXObjectManager.Get(CamCurveDriveStruct(BuildDate_Index).CurvTag(iCurve)), NXOpen.Curve).SetUserAttribute(TheAttribCamInfo, NXOpen.Update.Option.Now)
                Next
                Call ufSess.Obj.DeleteObject(TheCurvesPoint.Tag)
            Next
            '
            ReDim ThisBodyObj(NewNSided_FaceTagIndex)
            For BuildDate_Index = 0 To NewNSided_FaceTagIndex
                ' Collects the patch bodies so Finally can delete them; if an exception occurs
                ' before this point, ThisBodyObj holds the bodies gathered as each patch was made.
                ThisBodyObj(BuildDate_Index) = CType(NXOpen.Utilities.NXObjectManager.Get(NewNSided_FaceTag(BuildDate_Index)), NXOpen.Face).GetBody
            Next
        Catch ex As Exception
            ' An error outside the per-loop handling replaces the status string with the exception
            ' text.
            ThisSuccfull_Str = ex.ToString
        Finally
            ' Cleanup runs even after an error: any collected bodies are queued, and DoUpdate
            ' against the undo mark performs all queued deletions.
            If ThisBodyObj IsNot Nothing AndAlso ThisBodyObj.Length > 0 Then
                TheSess.UpdateManager.AddObjectsToDeleteList(ThisBodyObj)
            End If
            Call TheSess.UpdateManager.DoUpdate(DeleteMarkId)
        End Try
        '
    End Sub
    ''' <summary>
    ''' Projects one point onto the given faces with a new project-curve feature and returns its
    ''' committed objects through ThisOutProjObj, which stays untouched if Commit throws. The
    ''' builder and the curve rule live in module-level variables. Finally destroys the builder,
    ''' while any exception still reaches the caller.
    ''' </summary>
    Private Sub CreateProjectPoint2(ByVal ThisPoint As NXOpen.Point, ByVal ThisHelpPoint3D As NXOpen.Point3d, ByVal DistanceTolerance As Double, ByVal AngleTolearnce As Double, ByVal ThisFaceTag() As NXOpen.Tag, ByRef ThisOutProjObj() As NXOpen.NXObject)

        ' TheFaceCount is the last index, so an empty tag array gives -1 and no faces are
        ' gathered.
        Dim TheFaceCount As Integer = ThisFaceTag.Length - 1
        '
        Dim CurvePFaceArr(TheFaceCount) As NXOpen.Face, i As Integer
        Dim ScCollectorOne As NXOpen.ScCollector
        Dim faceRuleOne As NXOpen.FaceDumbRule
        Dim selectionIntentRuleOptionsOne() As NXOpen.SelectionIntentRule
        '
        projectCurveBuilderPublic = TheWorkPart.Features.CreateProjectCurveBuilder(nullNXOpen_Features_Feature)
        projectCurveBuilderPublic.CurveFitData.Tolerance = DistanceTolerance
        projectCurveBuilderPublic.CurveFitData.AngleTolerance = AngleTolearnce
        '
        projectCurveBuilderPublic.AngleToProjectionVector.RightHandSide = "0"
        ' Non-associative input with the Retain option keeps the input point after projection, so
        ' the caller deletes it itself.
        projectCurveBuilderPublic.InputCurvesOption.Associative = False
        projectCurveBuilderPublic.InputCurvesOption.InputCurveOption = NXOpen.GeometricUtilities.CurveOptions.InputCurve.Retain
        projectCurveBuilderPublic.SectionToProject.DistanceTolerance = DistanceTolerance
        projectCurveBuilderPublic.SectionToProject.ChainingTolerance = 0.95 * DistanceTolerance
        projectCurveBuilderPublic.SectionToProject.AngleTolerance = AngleTolearnce
        projectCurveBuilderPublic.SectionToProject.SetAllowedEntityTypes(NXOpen.Section.AllowTypes.CurvesAndPoints)
        projectCurveBuilderPublic.SectionToProject.AllowSelfIntersection(True)
        ' Projecting along face normals on both sides reaches faces on either side of the point.
        projectCurveBuilderPublic.ProjectionDirectionMethod = NXOpen.Features.ProjectCurveBuilder.DirectionType.AlongFaceNormal
        projectCurveBuilderPublic.ProjectionOption = NXOpen.Features.ProjectCurveBuilder.ProjectionOptionType.ProjectBothSides
        '
        Dim ThisPointArr(0) As NXOpen.Point
        ThisPointArr(0) = ThisPoint
        ' A dumb curve rule built from points puts exactly this one point into the section.
        curveDumbRulePublic = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumbFromPoints(ThisPointArr)
        Dim selectionIntentRuleArrayOne(0) As NXOpen.SelectionIntentRule
        selectionIntentRuleArrayOne(0) = curveDumbRulePublic
        '
        projectCurveBuilderPublic.SectionToProject.AddToSection(selectionIntentRuleArrayOne, Nothing, Nothing, Nothing, ThisHelpPoint3D, NXOpen.Section.Mode.Create, False)
        '
        For i = 0 To TheFaceCount
            CurvePFaceArr(i) = NXOpen.Utilities.NXObjectManager.Get(ThisFaceTag(i))
        Next
        '
        ScCollectorOne = TheWorkPart.ScCollectors.CreateCollector()
        ' All faces go into one dumb face rule inside a new collector, so the projection targets
        ' exactly these faces.
        faceRuleOne = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(CurvePFaceArr)
        selectionIntentRuleOptionsOne = New NXOpen.SelectionIntentRule(0) {}
        selectionIntentRuleOptionsOne(0) = faceRuleOne
        ScCollectorOne.ReplaceRules(selectionIntentRuleOptionsOne, False)
        projectCurveBuilderPublic.FaceToProjectTo.Add(ScCollectorOne)
        Try
            projectCurveBuilderPublic.Commit()
            '
            ThisOutProjObj = projectCurveBuilderPublic.GetCommittedObjects
            '
        Finally
            projectCurveBuilderPublic.Destroy()
        End Try
        '
    End Sub
    ''' <summary>
    ''' Linear search of ThisCurveTagGroup over indices 0 to ThisCurveTagIndex inclusive. It returns
    ''' True at the first match and False when the group is Nothing; ThisCurveTagIndex must be below
    ''' the group's length.
    ''' </summary>
    Public Function FoundCurveInMyselfTag(ByRef ThisCurveTag As Tag, ByVal ThisCurveTagGroup() As Tag, ByVal ThisCurveTagIndex As Integer) As Boolean
        '
        Dim iParm As Integer
        FoundCurveInMyselfTag = False
        If Not ThisCurveTagGroup Is Nothing Then
            For iParm = 0 To ThisCurveTagIndex
                If ThisCurveTag = ThisCurveTagGroup(iParm) Then
                    FoundCurveInMyselfTag = True
                    Exit For
                End If
            Next
        End If
    End Function
    ''' <summary>
    ''' Widens running bounds with one point, applying MapACS_to_WCS to a copy so ThisPt itself is
    ''' not passed. rMax and rMin track the squared XY distance without a square root, and angMax
    ''' and angMin track the Atan2 angle in radians between -π and π. The caller seeds the bounds,
    ''' with rMax low and rMin high, before the first point. Example: a mapped point (3, 4, z) gives
    ''' 25 and about 0.927.
    ''' </summary>
    Public Sub GetHzkMaxMinDistPointCenPt(ByRef rMax As Double, ByRef rMin As Double, ByRef angMax As Double, ByRef angMin As Double, ByVal ThisPt() As Double)
        Dim ThisPtXV(2) As Double
        Dim TheAngle As Double
        '
        ThisPtXV(0) = ThisPt(0)
        ThisPtXV(1) = ThisPt(1)
        ThisPtXV(2) = ThisPt(2)
        '
        MapACS_to_WCS(ThisPtXV)
        '
        Dim TheR As Double = ThisPtXV(0) * ThisPtXV(0) + ThisPtXV(1) * ThisPtXV(1)
        If rMax < TheR Then
            rMax = TheR
        End If
        If rMin > TheR Then
            rMin = TheR
        End If
        '
        TheAngle = Math.Atan2(ThisPtXV(1), ThisPtXV(0))
        If angMax < TheAngle Then
            angMax = TheAngle
        End If
        If angMin > TheAngle Then
            angMin = TheAngle
        End If
    End Sub
    ''' <summary>
    ''' Creates an MCS group named ThisMcsName under the geometry-view root and sets its coordinate
    ''' system from an origin plus X and Y direction vectors at scale 1. The coordinate system
    ''' object is deleted right after Commit. Errors appear in a message box, and the builder is
    ''' destroyed either way.
    ''' </summary>
    Public Sub CreateMcsByVect(ByVal ThisMcsName As String, ByVal OriPtValue() As Double, ByVal xVect() As Double, ByVal yVect() As Double)
        '
        Dim ThisMcs As NXOpen.CAM.OrientGeometry = CreateMcsGroup(TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.Geometry), ThisMcsName)
        Dim ThisMcsBuilder As NXOpen.CAM.MillOrientGeomBuilder = TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillOrientGeomBuilder(ThisMcs)
        '
        Dim ThisOrigion As New NXOpen.Point3d(OriPtValue(0), OriPtValue(1), OriPtValue(2))
        Dim ThisXVector As New NXOpen.Vector3d(xVect(0), xVect(1), xVect(2))
        Dim ThisYVector As New NXOpen.Vector3d(yVect(0), yVect(1), yVect(2))
        Dim ThisXForm As NXOpen.Xform = Nothing
        '
        ThisXForm = TheWorkPart.Xforms.CreateXform(ThisOrigion, ThisXVector, ThisYVector, NXOpen.SmartObject.UpdateOption.AfterModeling, 1.0)
        '
        Try
            Dim cartesianCoordinateSystem3 As NXOpen.CartesianCoordinateSystem
            cartesianCoordinateSystem3 = TheWorkPart.CoordinateSystems.CreateCoordinateSystem(ThisXForm, NXOpen.SmartObject.UpdateOption.AfterModeling)
            ThisMcsBuilder.Mcs = cartesianCoordinateSystem3
            ThisMcsBuilder.Commit()
            ufSess.Obj.DeleteObject(cartesianCoordinateSystem3.Tag)
        Catch ex As Exception
            '记录可能存在的异常
            MsgBox(ex.ToString)
        End Try
        '
        ThisMcsBuilder.Destroy()
        '
    End Sub
    ''' <summary>
    ''' Creates an operation from template BoundaryOpen with subtype FIXED-CONTOUR in the given
    ''' program, method, tool and geometry groups, named ThisName. On failure it shows the error and
    ''' returns Nothing.
    ''' </summary>
    Public Function CreateHzkMillOperation(ByVal ThisName As String, ByVal ProgGroup As NXOpen.CAM.NCGroup, ByVal McsGroup As NXOpen.CAM.NCGroup, ByVal ToolGroup As NXOpen.CAM.NCGroup, ByVal MthGroup As NXOpen.CAM.NCGroup) As NXOpen.CAM.Operation
        '
        Dim SubTypeToUse As String
        Dim ProgToUse As String = ""
        '
        CreateHzkMillOperation = Nothing
        SubTypeToUse = "FIXED-CONTOUR"
        ProgToUse = "BoundaryOpen"
        Try
            CreateHzkMillOperation = TheWorkPart.CAMSetup.CAMOperationCollection.Create(ProgGroup, MthGroup, ToolGroup, McsGroup, ProgToUse, SubTypeToUse, NXOpen.CAM.OperationCollection.UseDefaultName.False, ThisName)
        Catch ex As Exception
            MsgBox(ex.ToString)
            CreateHzkMillOperation = Nothing
        End Try
        '
    End Function
End Module
