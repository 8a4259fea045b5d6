' Turns single-line stroke curves into solid text bodies in the NX work part, in two variants that
' differ in how depth is trimmed and which direction the taper follows. For each curve index from
' 0 through CurveNum, a fresh section and the module-level extrude builder make a solid with a
' two-sided offset of half the line width. The two end faces, found by sampling face normals, are
' offset, and the body is blended. Each body goes into a local list and into the module-wide
' TheSolidTextBodyTag array. After all curves, the local list is trimmed twice against the tire
' side face, coloured, optionally tapered and stripped of feature parameters. The builder must be
' assigned before CommitStrokeExtrude runs, because that helper works on whatever shared builder
' it finds.
Option Strict Off
Imports System
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports System.IO
Imports System.Math
Imports System.Exception
Imports NXOpen.Features
Imports NXOpen.GeometricUtilities.FeatureOptions
Imports NXOpen.Annotations
Imports NXOpen.GeometricUtilities
Imports NXOpen.BlockStyler
Imports NXOpen.GeometricUtilities.SetValueOptions
Imports NXOpen.GeometricUtilities.CurveExtendPositionOptions

Partial Module gate

    ''' <summary>
    ''' Builds solid lettering from single-line curves CurveTag(0) to CurveTag(CurveNum), so
    ''' CurveNum is the last index, not a count. Each curve is extruded, its ends are rounded, and
    ''' the bodies are trimmed, coloured and optionally tapered. Returns False and increments
    ''' ThisExtrodeErrIndex if the outer block throws; a committed object that throws is counted too.
    ''' </summary>
    Public Function CreateCombinSingleCurveSolidTextByExtrusion(ByRef CurveTag() As Tag, ByRef CurveNum As Integer, ByVal ThisStartValue As Double, ByVal ThisEndValue As Double, ByVal DistanceTolerance As Double, ByVal AngleTolearnce As Double, ByVal ExtrudeIniPt() As Double, ByVal ExtrudeDirVect() As Double, ByVal ExtendTapeAngle As Double, ByVal TextHeight As Double, ByVal MainTextHeight As Double, ByVal ThisObjColor As Integer, ByVal SingleLineWidth As Double, ByRef ThisExtrodeErrIndex As Integer, ByRef ThisTapeErrIndex As Integer, ByVal CreateSolidSinkText_ID As Boolean, ByVal SingleSinkLineToSolid As Boolean) As Boolean
        ' A negative CurveNum means there are no curves; the function then returns False without
        ' touching either error counter.
        If CurveNum < 0 Then Return False
        ' Both extrude limits are doubled before use, so a start value of 1.5 reaches the builder
        ' as the expression "3".
        ThisStartValue = 2 * ThisStartValue
        ThisEndValue = 2 * ThisEndValue
        Dim i, j As Integer
        ' Two points are built from the same coordinates: the first anchors the curve in each
        ' section, and the second is the origin of the one shared extrude direction.
        Dim ExtrudeIniPtCur1 As New Point3d(ExtrudeIniPt(0), ExtrudeIniPt(1), ExtrudeIniPt(2))
        Dim ExtrudeIniPtCur2 As New Point3d(ExtrudeIniPt(0), ExtrudeIniPt(1), ExtrudeIniPt(2))
        Dim TheVect As New Vector3d(ExtrudeDirVect(0), ExtrudeDirVect(1), ExtrudeDirVect(2))
        Dim PlaneDir As NXOpen.Direction
        ' Holds up to 10001 bodies before it has to grow; ExtrudeBodyIndex is the last filled slot
        ' and starts at -1 for none.
        Dim ExtrudeBody(10000) As Body
        Dim ExtrudeBodyIndex As Integer = -1
        Dim CurveTagStPt(2) As Double
        Dim CurveTagEnPt(2) As Double
        Dim StPtNormVect(2) As Double
        Dim EnPtNormVect(2) As Double
        Dim Ext05FacePtNormVect(2) As Double
        Dim Ext50FacePtNormVect(2) As Double
        Dim Ext95FacePtNormVect(2) As Double

        Try
            ' Created once and reused as the direction of every stroke's extrude, so all strokes
            ' are pushed the same way.
            PlaneDir = TheWorkPart.Directions.CreateDirection(ExtrudeIniPtCur2, TheVect, SmartObject.UpdateOption.WithinModeling)
            For j = 0 To CurveNum Step 1
                Dim CurveStart(0) As Curve
                ' Each stroke is extruded on its own, with a dumb-curve rule holding exactly this
                ' one curve.
                CurveStart(0) = NXObjectManager.Get(CurveTag(j))
                ' AskCurvePt is called at parameters 0 and 1 to get the start and end points and a
                ' vector at each; these vectors are later compared with face normals to find the
                ' stroke's end faces.
                Call Comput.AskCurvePt(CurveTag(j), 0, CurveTagStPt, StPtNormVect)
                Call Comput.AskCurvePt(CurveTag(j), 1, CurveTagEnPt, EnPtNormVect)
                Dim theCurveSection As Section
                theCurveSection = TheWorkPart.Sections.CreateSection(DistanceTolerance, DistanceTolerance, AngleTolearnce)
                theCurveSection.DistanceTolerance = DistanceTolerance
                ' The chaining tolerance is kept just under the distance tolerance, so 0.01 gives
                ' 0.0095.
                theCurveSection.ChainingTolerance = 0.95 * DistanceTolerance
                theCurveSection.AllowSelfIntersection(True)
                ' extrudeBuilderPublic is module-level state and must be assigned here, before
                ' CommitStrokeExtrude commits whatever builder it holds.
                extrudeBuilderPublic = TheWorkPart.Features.CreateExtrudeBuilder(nullNXOpen_Features_Feature)
                extrudeBuilderPublic.Section = theCurveSection
                extrudeBuilderPublic.DistanceTolerance = DistanceTolerance
                extrudeBuilderPublic.FeatureOptions.BodyType = NXOpen.GeometricUtilities.FeatureOptions.BodyStyle.Solid
                extrudeBuilderPublic.Draft.DraftOption = NXOpen.GeometricUtilities.SimpleDraft.SimpleDraftType.None
                curveDumbRulePublic = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(CurveStart)
                Dim nullNXObject As NXObject = Nothing
                Dim selectionIntentRuleOptions4(0) As SelectionIntentRule
                selectionIntentRuleOptions4(0) = curveDumbRulePublic
                theCurveSection.AddToSection(selectionIntentRuleOptions4, nullNXObject, Nothing, Nothing, ExtrudeIniPtCur1, NXOpen.Section.Mode.Create, False)
                extrudeBuilderPublic.Direction = PlaneDir
                extrudeBuilderPublic.Limits.StartExtend.Value.RightHandSide = ThisStartValue.ToString
                extrudeBuilderPublic.Limits.EndExtend.Value.RightHandSide = ThisEndValue.ToString
                extrudeBuilderPublic.ParentFeatureInternal = False
                ' The two-sided offset widens the stroke by half the line width on each side, so a
                ' SingleLineWidth of 0.8 gives 0.4 per side and a stroke 0.8 wide.
                extrudeBuilderPublic.Offset.Option = NXOpen.GeometricUtilities.Type.TwoSidedOffset
                extrudeBuilderPublic.Offset.StartOffset.RightHandSide = (0.5 * SingleLineWidth).ToString
                extrudeBuilderPublic.Offset.EndOffset.RightHandSide = (0.5 * SingleLineWidth).ToString
                ' On a failed commit the helper rethrows, which ends the whole function through
                ' the outer Catch.
                CommitStrokeExtrude(theCurveSection)
                Dim bd() As NXObject = Nothing
                bd = extrudeBuilderPublic.GetCommittedObjects
                Dim LastObjectIndex As Integer = bd.Length - 1
                Dim TheFaces() As Face = Nothing
                Dim FaceValue(1) As Face
                Dim TheSideFaceIndex As Integer = -1
                Dim IsExtended As Boolean = False
                ' Each committed object is cast to an Extrude. An object that is not one, or any
                ' error while handling its bodies, is counted in ThisExtrodeErrIndex, and the loop
                ' goes on with the next object.
                For gg = 0 To LastObjectIndex Step 1
                    Try
                        Dim SolidBody() As Body
                        SolidBody = CType(bd(gg), Features.Extrude).GetBodies
                        For ggg = 0 To SolidBody.Length - 1 Step 1
                            TheFaces = SolidBody(ggg).GetFaces
                            Dim LastFaceIndex As Integer = TheFaces.Length - 1
                            ' The side-face state is reset for each body, so faces found on one
                            ' body never carry over to the next.
                            TheSideFaceIndex = -1
                            FaceValue(0) = Nothing
                            FaceValue(1) = Nothing
                            IsExtended = False
                            For i = 0 To LastFaceIndex Step 1
                                If Not (DistOfTwoPt(CurveTagStPt, CurveTagEnPt) < -0.2) Then
                                    ' At most two end faces are collected, since FaceValue has two
                                    ' slots; the scan stops as soon as the second one is stored.
                                    If TheSideFaceIndex >= 1 Then
                                        Exit For
                                    End If

                                    ' Normals are sampled at three parameter positions: near one
                                    ' corner, at the middle and near the opposite corner. A face
                                    ' is accepted only when all three point the right way, not
                                    ' just one spot.
                                    Call AskFaceNormal(TheFaces(i).Tag, 0.05, 0.05, Ext05FacePtNormVect)
                                    Call AskFaceNormal(TheFaces(i).Tag, 0.5, 0.5, Ext50FacePtNormVect)
                                    Call AskFaceNormal(TheFaces(i).Tag, 0.95, 0.95, Ext95FacePtNormVect)

                                    ' A face counts when all three normals are more than 150
                                    ' degrees from the start vector, or all three are within 30
                                    ' degrees of the end vector. For example, a face whose normals
                                    ' read 170, 165 and 160 degrees from the start vector is
                                    ' taken.
                                    Dim IsSideFace As Boolean = (RadianToDegree * Comput.VectAngle(Ext05FacePtNormVect, StPtNormVect)) > 150 And (RadianToDegree * Comput.VectAngle(Ext50FacePtNormVect, StPtNormVect)) > 150 And (RadianToDegree * Comput.VectAngle(Ext95FacePtNormVect, StPtNormVect)) > 150
                                    IsExtended = (RadianToDegree * Comput.VectAngle(Ext05FacePtNormVect, EnPtNormVect)) < 30 And (RadianToDegree * Comput.VectAngle(Ext50FacePtNormVect, EnPtNormVect)) < 30 And (RadianToDegree * Comput.VectAngle(Ext95FacePtNormVect, EnPtNormVect)) < 30
                                    'Is it near to the vector
                                    If IsSideFace = True Or IsExtended = True Then
                                        TheSideFaceIndex = TheSideFaceIndex + 1
                                        FaceValue(TheSideFaceIndex) = TheFaces(i)
                                    End If
                                End If
                            Next
                            ' Offset and blend run only when two end faces were found; with zero
                            ' or one, the body is kept as extruded.
                            If TheSideFaceIndex >= 1 Then
                                ' Both faces are pushed out by half the line width, and the body
                                ' is then blended with the same half width, using the extrude
                                ' direction to choose its edges.
                                Call CreateSolidFaceOffset(FaceValue, 0.5 * SingleLineWidth)
                                Call CreateBlendByEdgeVect(SolidBody(ggg), ExtrudeDirVect, 0.5 * SingleLineWidth, DistanceTolerance)
                            End If
                            ExtrudeBodyIndex = ExtrudeBodyIndex + 1
                            ' Past slot 10000 the array grows by one slot per body, so the index
                            ' stays in range.
                            If ExtrudeBodyIndex > 10000 Then ReDim Preserve ExtrudeBody(ExtrudeBodyIndex)
                            ExtrudeBody(ExtrudeBodyIndex) = SolidBody(ggg)

                            ' TheSolidTextBodyTag and its index are module-wide and are not reset
                            ' here, so bodies from earlier calls stay listed; the array is only
                            ' grown once the index passes 65535.
                            TheSolidTextBodyIndex = TheSolidTextBodyIndex + 1
                            If TheSolidTextBodyIndex > 65535 Then
                                ReDim Preserve TheSolidTextBodyTag(TheSolidTextBodyIndex)
                            End If
                            TheSolidTextBodyTag(TheSolidTextBodyIndex) = SolidBody(ggg).Tag

                        Next
                    Catch Exx As Exception
                        ThisExtrodeErrIndex = ThisExtrodeErrIndex + 1
                    End Try
                Next
                ' The builder and section are destroyed per stroke, only after GetCommittedObjects
                ' has read the bodies from the live builder.
                extrudeBuilderPublic.Destroy()
                theCurveSection.Destroy()

            Next

            ' Shrinks the list to exactly the bodies made; with none, the upper bound of -1 gives
            ' an empty array and the colour loop below does nothing.
            ReDim Preserve ExtrudeBody(ExtrudeBodyIndex)
            ' TrimVector starts as the extrude direction and is later given to the taper; it is
            ' reversed in the two branches where SingleSinkLineToSolid is False.
            Dim TrimVector(2) As Double
            TrimVector(0) = ExtrudeDirVect(0)
            TrimVector(1) = ExtrudeDirVect(1)
            TrimVector(2) = ExtrudeDirVect(2)
            Dim theFace2() As NXOpen.Face = Nothing
            ' Each branch makes two trims against the tire side face, each with its own offset and
            ' Boolean flag; what the flag selects is decided inside TrimSolidBodyByFaceAndOffset.
            If CreateSolidSinkText_ID = True Then
                If SingleSinkLineToSolid = True Then
                    Call TrimSolidBodyByFaceAndOffset(UG_Curve.TheTireSideFace, ExtrudeBody, DistanceTolerance, Module_CreatCurve.TheSolidFillBoolean3DStock + MainTextHeight, True, theFace2)
                    ' With TextHeight 1.2 and MainTextHeight 0.5, this second trim uses an offset
                    ' of 0.7.
                    Call TrimSolidBodyByFaceAndOffset(UG_Curve.TheTireSideFace, ExtrudeBody, DistanceTolerance, TextHeight - MainTextHeight, False, theFace2)
                Else
                    Call TrimSolidBodyByFaceAndOffset(TheTireSideFace, ExtrudeBody, DistanceTolerance, TextHeight, True, theFace2)
                    Call TrimSolidBodyByFaceAndOffset(TheTireSideFace, ExtrudeBody, DistanceTolerance, Module_CreatCurve.TheSolidFillBoolean3DStock, False, theFace2)
                    TrimVector(0) = -ExtrudeDirVect(0)
                    TrimVector(1) = -ExtrudeDirVect(1)
                    TrimVector(2) = -ExtrudeDirVect(2)
                End If
            Else
                If SingleSinkLineToSolid = True Then
                    Call TrimSolidBodyByFaceAndOffset(TheTireSideFace, ExtrudeBody, DistanceTolerance, TextHeight, False, theFace2)
                    Call TrimSolidBodyByFaceAndOffset(TheTireSideFace, ExtrudeBody, DistanceTolerance, Module_CreatCurve.TheSolidFillBoolean3DStock, True, theFace2)
                Else
                    Call TrimSolidBodyByFaceAndOffset(TheTireSideFace, ExtrudeBody, DistanceTolerance, TextHeight, False, theFace2)
                    Call TrimSolidBodyByFaceAndOffset(TheTireSideFace, ExtrudeBody, DistanceTolerance, Module_CreatCurve.TheSolidFillBoolean3DStock, True, theFace2)
                    TrimVector(0) = -ExtrudeDirVect(0)
                    TrimVector(1) = -ExtrudeDirVect(1)
                    TrimVector(2) = -ExtrudeDirVect(2)
                End If
            End If

            ' Collects the tags of all bodies, so colour, taper and parameter removal act on the
            ' same set.
            Dim ExtrudeBodyTag(ExtrudeBodyIndex) As Tag
            For j = 0 To ExtrudeBodyIndex Step 1
                ExtrudeBodyTag(j) = ExtrudeBody(j).Tag
                ufSess.Obj.SetColor(ExtrudeBodyTag(j), ThisObjColor)
                Try
                    ' The taper runs only when the angle is nonzero after rounding to three
                    ' decimals, so 0.0004 means no taper; it receives half the angle. Any
                    ' exception from it is swallowed, so one body's failure never stops colouring
                    ' the rest.
                    If Abs(Round(ExtendTapeAngle, 3)) <> 0 Then Call MakeBodyTaper(ExtrudeBodyTag(j), ExtrudeIniPt, TrimVector, 0.5 * ExtendTapeAngle, DistanceTolerance, AngleTolearnce, ThisTapeErrIndex)
                Catch ex As Exception

                End Try
            Next
            ' Removes the feature parameters from every listed body in one call, leaving bodies
            ' without modelling history.
            ufSess.Modl.DeleteObjectParms(ExtrudeBodyTag)
            Return True

        Catch ex As Exception
            ' Any error outside the per-object handlers, including a rethrown commit failure,
            ' counts one error and returns False; bodies made before the error are not removed
            ' here.
            ThisExtrodeErrIndex = ThisExtrodeErrIndex + 1
            Return False
        End Try

    End Function

    ' Commits the stroke's extrude. If the commit throws, the builder and the section are
    ' destroyed before the error goes on to the caller.
    Private Sub CommitStrokeExtrude(ByVal theCurveSection As Section)
        Try
            extrudeBuilderPublic.Commit()
        Catch
            extrudeBuilderPublic.Destroy()
            theCurveSection.Destroy()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same stroke-to-solid process as CreateCombinSingleCurveSolidTextByExtrusion, with these
    ''' differences for sink text: it negates ExtrudeDirVect first, also records every body in
    ''' TheSolidSinkTextBody, and trims with fixed offsets of TextHeight and 0.2 instead of stock
    ''' and main height. The taper always follows ExtrudeDirVect as it stands after any negation.
    ''' </summary>
    Public Function CreateSingleCurveSolidTextByExtrusion(ByRef CurveTag() As Tag, ByRef CurveNum As Integer, ByVal ThisStartValue As Double, ByVal ThisEndValue As Double, ByVal DistanceTolerance As Double, ByVal AngleTolearnce As Double, ByVal ExtrudeIniPt() As Double, ByVal ExtrudeDirVect() As Double, ByVal ExtendTapeAngle As Double, ByVal TextHeight As Double, ByVal ThisObjColor As Integer, ByVal SingleLineWidth As Double, ByRef ThisExtrodeErrIndex As Integer, ByRef ThisTapeErrIndex As Integer, ByVal CreateSolidSinkText_ID As Boolean, ByVal SingleSinkLineToSolid As Boolean) As Boolean
        If CurveNum < 0 Then Return False
        ThisStartValue = 2 * ThisStartValue
        ThisEndValue = 2 * ThisEndValue
        If CreateSolidSinkText_ID = True Then
            ' Arrays are reference types even when passed ByVal, so this negation changes the
            ' caller's ExtrudeDirVect, and a second call with the same array flips it back.
            ExtrudeDirVect(0) = -ExtrudeDirVect(0)
            ExtrudeDirVect(1) = -ExtrudeDirVect(1)
            ExtrudeDirVect(2) = -ExtrudeDirVect(2)
        End If
        Dim i, j As Integer
        Dim ExtrudeIniPtCur1 As New Point3d(ExtrudeIniPt(0), ExtrudeIniPt(1), ExtrudeIniPt(2))
        Dim ExtrudeIniPtCur2 As New Point3d(ExtrudeIniPt(0), ExtrudeIniPt(1), ExtrudeIniPt(2))
        ' TheVect is read after the negation, so sink strokes extrude opposite to the direction
        ' given.
        Dim TheVect As New Vector3d(ExtrudeDirVect(0), ExtrudeDirVect(1), ExtrudeDirVect(2))
        Dim PlaneDir As NXOpen.Direction
        Dim ExtrudeBody(10000) As Body
        Dim ExtrudeBodyIndex As Integer = -1
        Dim CurveTagStPt(2) As Double
        Dim CurveTagEnPt(2) As Double
        Dim StPtNormVect(2) As Double
        Dim EnPtNormVect(2) As Double
        Dim Ext05FacePtNormVect(2) As Double
        Dim Ext50FacePtNormVect(2) As Double
        Dim Ext95FacePtNormVect(2) As Double

        Try
            '要不要考虑曲线的方向问题 - 需要的！
            PlaneDir = TheWorkPart.Directions.CreateDirection(ExtrudeIniPtCur2, TheVect, SmartObject.UpdateOption.WithinModeling)

            ' Per curve, the steps are the same as in the combined version: one section, one
            ' commit, a scan for end faces, then builder and section are destroyed.
            For j = 0 To CurveNum Step 1
                Dim CurveStart(0) As Curve
                CurveStart(0) = NXObjectManager.Get(CurveTag(j))
                Call Comput.AskCurvePt(CurveTag(j), 0, CurveTagStPt, StPtNormVect)
                Call Comput.AskCurvePt(CurveTag(j), 1, CurveTagEnPt, EnPtNormVect)
                Dim theCurveSection As Section
                theCurveSection = TheWorkPart.Sections.CreateSection(DistanceTolerance, DistanceTolerance, AngleTolearnce)
                theCurveSection.DistanceTolerance = DistanceTolerance
                theCurveSection.ChainingTolerance = 0.95 * DistanceTolerance
                theCurveSection.AllowSelfIntersection(True)
                extrudeBuilderPublic = TheWorkPart.Features.CreateExtrudeBuilder(nullNXOpen_Features_Feature)
                extrudeBuilderPublic.Section = theCurveSection
                extrudeBuilderPublic.DistanceTolerance = DistanceTolerance
                extrudeBuilderPublic.FeatureOptions.BodyType = NXOpen.GeometricUtilities.FeatureOptions.BodyStyle.Solid
                extrudeBuilderPublic.Draft.DraftOption = NXOpen.GeometricUtilities.SimpleDraft.SimpleDraftType.None
                'Set up the extrude 
                curveDumbRulePublic = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(CurveStart)
                Dim nullNXObject As NXObject = Nothing
                Dim selectionIntentRuleOptions4(0) As SelectionIntentRule
                selectionIntentRuleOptions4(0) = curveDumbRulePublic
                theCurveSection.AddToSection(selectionIntentRuleOptions4, nullNXObject, Nothing, Nothing, ExtrudeIniPtCur1, NXOpen.Section.Mode.Create, False)
                extrudeBuilderPublic.Direction = PlaneDir
                extrudeBuilderPublic.Limits.StartExtend.Value.RightHandSide = ThisStartValue.ToString
                extrudeBuilderPublic.Limits.EndExtend.Value.RightHandSide = ThisEndValue.ToString
                extrudeBuilderPublic.ParentFeatureInternal = False
                'Make the single line text with offset 
                extrudeBuilderPublic.Offset.Option = NXOpen.GeometricUtilities.Type.TwoSidedOffset
                extrudeBuilderPublic.Offset.StartOffset.RightHandSide = (0.5 * SingleLineWidth).ToString
                extrudeBuilderPublic.Offset.EndOffset.RightHandSide = (0.5 * SingleLineWidth).ToString
                ' A failed commit is rethrown here too, so control jumps to the outer Catch and no
                ' later curve is extruded.
                CommitStrokeExtrude(theCurveSection)
                'Find the side face of this extrude curve 
                Dim bd() As NXObject = Nothing
                bd = extrudeBuilderPublic.GetCommittedObjects
                Dim LastObjectIndex As Integer = bd.Length - 1
                Dim TheFaces() As Face = Nothing
                Dim FaceValue(1) As Face
                Dim TheSideFaceIndex As Integer = -1
                Dim IsExtended As Boolean = False
                ' A failed cast or body error is counted and skipped, so the remaining committed
                ' objects are still processed.
                For gg = 0 To LastObjectIndex Step 1
                    Try

                        Dim SolidBody() As Body
                        SolidBody = CType(bd(gg), Features.Extrude).GetBodies
                        For ggg = 0 To SolidBody.Length - 1 Step 1
                            TheFaces = SolidBody(ggg).GetFaces
                            Dim LastFaceIndex As Integer = TheFaces.Length - 1
                            TheSideFaceIndex = -1
                            FaceValue(0) = Nothing
                            FaceValue(1) = Nothing
                            IsExtended = False
                            For i = 0 To LastFaceIndex Step 1
                                If Not (DistOfTwoPt(CurveTagStPt, CurveTagEnPt) < -0.2) Then
                                    If TheSideFaceIndex >= 1 Then
                                        Exit For
                                    End If

                                    Call AskFaceNormal(TheFaces(i).Tag, 0.05, 0.05, Ext05FacePtNormVect)
                                    Call AskFaceNormal(TheFaces(i).Tag, 0.5, 0.5, Ext50FacePtNormVect)
                                    Call AskFaceNormal(TheFaces(i).Tag, 0.95, 0.95, Ext95FacePtNormVect)

                                    Dim IsSideFace As Boolean = (RadianToDegree * Comput.VectAngle(Ext05FacePtNormVect, StPtNormVect)) > 150 And (RadianToDegree * Comput.VectAngle(Ext50FacePtNormVect, StPtNormVect)) > 150 And (RadianToDegree * Comput.VectAngle(Ext95FacePtNormVect, StPtNormVect)) > 150
                                    IsExtended = (RadianToDegree * Comput.VectAngle(Ext05FacePtNormVect, EnPtNormVect)) < 30 And (RadianToDegree * Comput.VectAngle(Ext50FacePtNormVect, EnPtNormVect)) < 30 And (RadianToDegree * Comput.VectAngle(Ext95FacePtNormVect, EnPtNormVect)) < 30
                                    'Is it near to the vector
                                    If IsSideFace = True Or IsExtended = True Then
                                        TheSideFaceIndex = TheSideFaceIndex + 1
                                        FaceValue(TheSideFaceIndex) = TheFaces(i)
                                    End If
                                End If
                            Next
                            ' Without two matching end faces, the body is neither offset nor
                            ' blended but is still recorded below.
                            If TheSideFaceIndex >= 1 Then
                                Call CreateSolidFaceOffset(FaceValue, 0.5 * SingleLineWidth)
                                Call CreateBlendByEdgeVect(SolidBody(ggg), ExtrudeDirVect, 0.5 * SingleLineWidth, DistanceTolerance)
                            End If
                            ExtrudeBodyIndex = ExtrudeBodyIndex + 1
                            If ExtrudeBodyIndex > 10000 Then ReDim Preserve ExtrudeBody(ExtrudeBodyIndex)
                            ExtrudeBody(ExtrudeBodyIndex) = SolidBody(ggg)

                            TheSolidTextBodyIndex = TheSolidTextBodyIndex + 1
                            If TheSolidTextBodyIndex > 65535 Then ReDim Preserve TheSolidTextBodyTag(TheSolidTextBodyIndex)
                            TheSolidTextBodyTag(TheSolidTextBodyIndex) = SolidBody(ggg).Tag

                            'Add new code dated on 2018-12-04
                            If CreateSolidSinkText_ID = True Then
                                ' Sink bodies are also kept in the module-wide
                                ' TheSolidSinkTextBody, which, like TheSolidTextBodyTag, is never
                                ' reset here and only grows once its index passes 65535.
                                TheSolidSinkTextIndex = TheSolidSinkTextIndex + 1
                                If TheSolidSinkTextIndex > 65535 Then
                                    ReDim Preserve TheSolidSinkTextBody(TheSolidSinkTextIndex)
                                End If
                                TheSolidSinkTextBody(TheSolidSinkTextIndex) = SolidBody(ggg)
                            End If
                        Next
                    Catch Exx As Exception
                        ThisExtrodeErrIndex = ThisExtrodeErrIndex + 1
                    End Try
                Next
                extrudeBuilderPublic.Destroy()
                theCurveSection.Destroy()
            Next

            ' Cuts the list down to the bodies actually made before they are trimmed and tagged.
            ReDim Preserve ExtrudeBody(ExtrudeBodyIndex)
            Dim theFace2() As NXOpen.Face = Nothing
            If CreateSolidSinkText_ID = True Then
                ' For sink text the trims use TextHeight with True and then a fixed 0.2 with
                ' False; raised text uses the same offsets with the flags swapped.
                Call TrimSolidBodyByFaceAndOffset(TheTireSideFace, ExtrudeBody, DistanceTolerance, TextHeight, True, theFace2)
                Call TrimSolidBodyByFaceAndOffset(TheTireSideFace, ExtrudeBody, DistanceTolerance, 0.2, False, theFace2)
            Else
                Call TrimSolidBodyByFaceAndOffset(TheTireSideFace, ExtrudeBody, DistanceTolerance, TextHeight, False, theFace2)
                Call TrimSolidBodyByFaceAndOffset(TheTireSideFace, ExtrudeBody, DistanceTolerance, 0.2, True, theFace2)
            End If

            ' One tag per kept body, filled in the same order as ExtrudeBody.
            Dim ExtrudeBodyTag(ExtrudeBodyIndex) As Tag
            For j = 0 To ExtrudeBodyIndex Step 1
                ExtrudeBodyTag(j) = ExtrudeBody(j).Tag
                ufSess.Obj.SetColor(ExtrudeBodyTag(j), ThisObjColor)
                Try
                    ' Unlike the combined version, there is no separate trim vector: the taper
                    ' direction is ExtrudeDirVect, which is already negated for sink text.
                    If Abs(Round(ExtendTapeAngle, 3)) <> 0 Then Call MakeBodyTaper(ExtrudeBodyTag(j), ExtrudeIniPt, ExtrudeDirVect, 0.5 * ExtendTapeAngle, DistanceTolerance, AngleTolearnce, ThisTapeErrIndex)
                Catch ex As Exception

                End Try
            Next
            ' Strips the feature parameters from all bodies at once after colour and taper are
            ' done.
            ufSess.Modl.DeleteObjectParms(ExtrudeBodyTag)
            Return True

        Catch ex As Exception
            ' No Return follows, so after counting the error the function returns the Boolean
            ' default, False.
            ThisExtrodeErrIndex = ThisExtrodeErrIndex + 1
        End Try

    End Function



End Module
