' Builds solid bodies in the NX work part from curves, tags or faces: curve extrusions that are
' later trimmed against TheTireSideFace, raised or sunk text solids, centred sheet thickenings,
' face offsets and blends on edges that run along a direction. Both extrusion functions drive the
' shared module field extrudeBuilderPublic, commit it, gather the bodies from the committed
' Extrude features into a large preallocated array and then shrink it to the count found. They
' then call TrimSolidBodyByFaceAndOffset in pairs, colour each body and finally strip its feature
' parameters with DeleteObjectParms. Because the builder field is shared, these extrusion calls
' must not overlap.
Option Strict Off
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.GeometricUtilities
Imports NXOpen.Features
Imports System.Math
Partial Module gate

    '-----创建实体，厚度拉伸
    Public Function CreateSolidHzkExtrusion(ByVal CurveObject() As NXOpen.Curve, ByVal CurveNum As Integer, ByVal ThisStartValue As Double, ByVal ThisEndValue As Double, ByVal DistanceTolerance As Double, ByVal AngleTolearnce As Double, ByVal ExtrudeIniPt() As Double, ByVal ExtrudeDirVect() As Double, ByVal ThisObjColor As Integer, ByVal MateWidth As Double, ByVal TrimTimes As Integer, ByVal SideOffsetValueThis As Double, _
                         ByVal ThisSideChamfAngle As Double, ByRef ThisBody() As Body, ByRef ThisSideFace() As Face, ByVal ThisCreateM2 As Boolean, ByVal ClosedKongDao_OneID As Boolean) As Boolean
        Dim section1 As NXOpen.Section
        ' Starting capacity for the body and face arrays; an array grows one slot at a time with
        ' ReDim Preserve only after its index passes this bound.
        Dim MaxBodyQuantity As Integer = 10000

        ' The section is created before the CurveNum check, so an early exit still leaves it in
        ' the part.
        section1 = TheWorkPart.Sections.CreateSection(DistanceTolerance, DistanceTolerance, AngleTolearnce)
        ' CurveNum is the last index, not a count: 0 means one curve, and only a negative value is
        ' rejected.
        If CurveNum < 0 Then
            CreateSolidHzkExtrusion = False
            Exit Function
        End If
        Dim i As Integer
        Dim curves1() As NXOpen.Curve = New NXOpen.Curve(CurveNum) {}
        Dim LiveExtrudeBuilder As NXOpen.Features.ExtrudeBuilder = Nothing

        Try
            ' True is set before any modelling; a failed extrusion, offset or trim gives False
            ' below.
            CreateSolidHzkExtrusion = True
            '获取拉伸曲线，创建截面线串
            For i = 0 To CurveNum
                curves1(i) = CurveObject(i)
            Next
            ' The builder lives in the module field, so LiveExtrudeBuilder keeps a local handle
            ' that the Catch block can destroy; it is cleared right after Destroy so a later
            ' failure does not destroy it twice.
            extrudeBuilderPublic = TheWorkPart.Features.CreateExtrudeBuilder(nullNXOpen_Features_Feature)
            LiveExtrudeBuilder = extrudeBuilderPublic
            extrudeBuilderPublic.Section = section1
            extrudeBuilderPublic.DistanceTolerance = DistanceTolerance
            section1.DistanceTolerance = DistanceTolerance
            ' Chaining tolerance is kept just below the distance tolerance, for example 0.0095 for
            ' a tolerance of 0.01.
            section1.ChainingTolerance = 0.95 * DistanceTolerance
            extrudeBuilderPublic.FeatureOptions.BodyType = NXOpen.GeometricUtilities.FeatureOptions.BodyStyle.Solid
            extrudeBuilderPublic.Draft.DraftOption = NXOpen.GeometricUtilities.SimpleDraft.SimpleDraftType.NoDraft
            curveDumbRulePublic = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(curves1)
            section1.AllowSelfIntersection(True)
            Dim rules1(0) As SelectionIntentRule
            rules1(0) = curveDumbRulePublic
            Dim helpPoint1 As NXOpen.Point3d
            Dim nullNXOpen_NXObject As NXOpen.NXObject = Nothing
            helpPoint1 = New NXOpen.Point3d(ExtrudeIniPt(0), ExtrudeIniPt(1), ExtrudeIniPt(2))
            Dim section1_section1 As NXOpen.Section
            section1_section1 = section1
            ' The help point is the extrusion start point, and self intersection was allowed above
            ' so that crossing curves still form a section.
            section1_section1.AddToSection(rules1, nullNXOpen_NXObject, nullNXOpen_NXObject, nullNXOpen_NXObject, helpPoint1, NXOpen.Section.Mode.Create, False)
            '设置拉伸方向
            Dim origin1 As NXOpen.Point3d = New NXOpen.Point3d(ExtrudeIniPt(0), ExtrudeIniPt(1), ExtrudeIniPt(2))
            Dim vector1 As NXOpen.Vector3d = New NXOpen.Vector3d(ExtrudeDirVect(0), ExtrudeDirVect(1), ExtrudeDirVect(2))
            Dim direction1 As NXOpen.Direction = TheWorkPart.Directions.CreateDirection(origin1, vector1, NXOpen.SmartObject.UpdateOption.WithinModeling)
            extrudeBuilderPublic.Direction = direction1
            '确定拉伸范围
            extrudeBuilderPublic.Limits.StartExtend.Value.RightHandSide = ThisStartValue.ToString()
            extrudeBuilderPublic.Limits.EndExtend.Value.RightHandSide = ThisEndValue.ToString()
            extrudeBuilderPublic.ParentFeatureInternal = False
            extrudeBuilderPublic.Commit()
            '获取拉伸的实体对象
            Dim objs1() As NXOpen.NXObject = Nothing
            objs1 = extrudeBuilderPublic.GetCommittedObjects()
            Dim ExtrudeObjectNum As Integer = objs1.Length - 1
            Dim ExtrudeBodyIndex As Integer = -1
            ' ThisBody is replaced by 10001 empty slots; only indexes 0 to ExtrudeBodyIndex end up
            ' filled.
            ReDim ThisBody(MaxBodyQuantity)
            For i = 0 To ExtrudeObjectNum Step 1
                Dim j As Integer
                Dim body() As Body
                Dim ExtrudeBodyNum As Integer
                Try
                    ' A committed object that fails the cast to Extrude or whose GetBodies throws
                    ' is skipped without stopping the loop.
                    body = CType(objs1(i), NXOpen.Features.Extrude).GetBodies()
                    ExtrudeBodyNum = body.Length - 1
                    For j = 0 To ExtrudeBodyNum
                        ExtrudeBodyIndex = ExtrudeBodyIndex + 1
                        If ExtrudeBodyIndex > MaxBodyQuantity Then
                            ReDim Preserve ThisBody(ExtrudeBodyIndex)
                        End If
                        ThisBody(ExtrudeBodyIndex) = body(j)
                    Next
                Catch ex As Exception

                End Try
            Next
            extrudeBuilderPublic.Destroy()
            LiveExtrudeBuilder = Nothing
            ReDim ThisSideFace(MaxBodyQuantity)
            Dim ThisSideFaceIndex As Integer = -1
            ' Cases 1, 3, 4, 5 and 6 sort every face of every body by how its normal lies against
            ' the extrusion direction; other cases leave ThisSideFace as 10001 empty slots.
            If TrimTimes = 1 Or TrimTimes = 3 Or TrimTimes = 4 Or TrimTimes = 5 Or TrimTimes = 6 Then
                Dim MateRtFaceIndex As Integer = -1
                Dim MateRtFace(MaxBodyQuantity) As Face
                Dim VertPt(2) As Double
                Dim FaceNormVect(2) As Double
                Dim FaceU1(2) As Double
                Dim FaceV1(2) As Double
                Dim FaceU2(2) As Double
                Dim FaceV2(2) As Double
                Dim FaceRadii(1) As Double
                Dim BodyFaceArray() As NXOpen.Tag

                For i = 0 To ExtrudeBodyIndex
                    BodyFaceArray = Nothing
                    ufSess.Modl.AskBodyFaces(ThisBody(i).Tag, BodyFaceArray)
                    Dim BodyFaceNum As Integer = BodyFaceArray.Length - 1
                    Dim BodyPdim() As Double = New Double(1) {}
                    Dim AngleValue As Double = 0.0
                    Dim BodyCountTerminus As Integer
                    ' Each face is sampled once, at the fixed parameter pair (0.5, 0.5), to obtain
                    ' its normal.
                    BodyPdim(0) = 0.5
                    BodyPdim(1) = 0.5
                    For BodyCountTerminus = 0 To BodyFaceNum

                        ufSess.Modl.AskFaceProps(BodyFaceArray(BodyCountTerminus), BodyPdim, VertPt, FaceU1, FaceV1, FaceU2, FaceV2, FaceNormVect, FaceRadii)
                        ' The angle, scaled by RadianToDegree, is tested as degrees: a cap whose
                        ' normal follows the direction gives 0 and goes to MateRtFace, a wall at
                        ' 90 goes to ThisSideFace, and a cap facing back at 180, or a face between
                        ' 70 and 75, goes to neither.
                        AngleValue = RadianToDegree * VectAngle(FaceNormVect, ExtrudeDirVect)
                        If AngleValue <= 70.0 Then
                            MateRtFaceIndex = MateRtFaceIndex + 1
                            If MateRtFaceIndex > MaxBodyQuantity Then
                                ReDim Preserve MateRtFace(MateRtFaceIndex)
                            End If
                            MateRtFace(MateRtFaceIndex) = NXObjectManager.Get(BodyFaceArray(BodyCountTerminus))
                        End If
                        If AngleValue >= 75.0 And AngleValue <= 105.0 Then
                            ThisSideFaceIndex = ThisSideFaceIndex + 1
                            If ThisSideFaceIndex > MaxBodyQuantity Then
                                ReDim Preserve ThisSideFace(ThisSideFaceIndex)
                            End If
                            ThisSideFace(ThisSideFaceIndex) = NXObjectManager.Get(BodyFaceArray(BodyCountTerminus))
                        End If
                    Next
                Next
                ' Both lists are cut to the number found; an index of -1 leaves a zero-length
                ' array.
                ReDim Preserve MateRtFace(MateRtFaceIndex)
                ReDim Preserve ThisSideFace(ThisSideFaceIndex)

            End If

            ' Cases 1 and 4 move the side faces collected above by SideOffsetValueThis; a zero
            ' offset skips the feature.
            If (TrimTimes = 1 Or TrimTimes = 4) And (SideOffsetValueThis <> 0) Then
                Dim OffsetFaceBuilder1 As NXOpen.Features.OffsetFaceBuilder
                OffsetFaceBuilder1 = TheWorkPart.Features.CreateOffsetFaceBuilder(nullNXOpen_Features_Feature)
                Dim faceDumbRule1 As NXOpen.FaceDumbRule
                faceDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(ThisSideFace)
                Dim rules2(0) As NXOpen.SelectionIntentRule
                rules2(0) = faceDumbRule1
                OffsetFaceBuilder1.FaceCollector.ReplaceRules(rules2, False)
                OffsetFaceBuilder1.Distance.RightHandSide = SideOffsetValueThis.ToString()
                OffsetFaceBuilder1.Commit()
                OffsetFaceBuilder1.Destroy()
            End If
            ' ThisBody is shrunk before trimming so the trim calls get only real bodies and no
            ' empty slots.
            ReDim Preserve ThisBody(ExtrudeBodyIndex)

            Dim TheDeleteBody() As Face = Nothing
            ' Case 2 trims with an offset of MateWidth and flag True, then with offset 0 and flag
            ' False.
            If TrimTimes = 2 Then
                TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, DistanceTolerance, MateWidth, True, TheDeleteBody)
                TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, DistanceTolerance, 0.0, False, TheDeleteBody)
            End If
            If TrimTimes = 1 Then
                If ThisCreateM2 Then
                    ' With the M2 option the offset grows by the side offset divided by the Tan
                    ' term: MateWidth 2, offset 0.3 and a Tan value of 0.5 give -(2 + 0.6) = -2.6.
                    TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, DistanceTolerance, -(MateWidth + Abs(SideOffsetValueThis) / Tan(ThisSideChamfAngle * PiDivBy180)), False, TheDeleteBody)
                Else
                    TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, DistanceTolerance, -MateWidth, False, TheDeleteBody)
                End If
            End If

            If TrimTimes = 3 Then
                ' The first cut lies 0.5 beyond the same chamfer-widened width and the second at
                ' -MateWidth; the faces returned in TheDeleteBody then feed the taper with the
                ' chamfer angle negated.
                TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, DistanceTolerance, MateWidth + Abs(SideOffsetValueThis) / Tan(ThisSideChamfAngle * PiDivBy180) + 0.5, True, TheDeleteBody)
                TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, DistanceTolerance, -MateWidth, False, TheDeleteBody)
                '创建正极柱拔锥
                MakeBodyTaperByTopFaceAndSideFace(TheDeleteBody, ThisSideFace, ExtrudeIniPt, ExtrudeDirVect, -ThisSideChamfAngle, DistanceTolerance, AngleTolearnce)
            End If
            If TrimTimes = 4 Then  '为了生成点阵，第一个构造要素切成像片分开
                If ClosedKongDao_OneID Then
                    ' For closed channels both cuts use 1.5 times the tolerance, at MateWidth +
                    ' 0.25 and at half of -MateWidth.
                    TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, 1.5 * DistanceTolerance, MateWidth + 0.25, True, TheDeleteBody)
                    TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, 1.5 * DistanceTolerance, -MateWidth * 0.5, False, TheDeleteBody)
                Else
                    TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, DistanceTolerance, MateWidth + Abs(SideOffsetValueThis) / Tan(ThisSideChamfAngle * PiDivBy180) + 1, True, TheDeleteBody)
                    TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, DistanceTolerance, -MateWidth, False, TheDeleteBody)
                End If

            End If
            ' Colour is applied to each body first, then DeleteObjectParms strips their feature
            ' parameters in one call.
            Dim ThisBodyTag(ExtrudeBodyIndex) As NXOpen.Tag
            For i = 0 To ExtrudeBodyIndex
                ThisBodyTag(i) = ThisBody(i).Tag
                ufSess.Obj.SetColor(ThisBodyTag(i), ThisObjColor)
            Next
            ufSess.Modl.DeleteObjectParms(ThisBodyTag)

        Catch ex As Exception
            ' The builder is destroyed only if the failure came before its own Destroy call.
            If LiveExtrudeBuilder IsNot Nothing Then LiveExtrudeBuilder.Destroy()
            CreateSolidHzkExtrusion = False
        End Try


    End Function
    '创建实体，字型拉伸
    Public Function CreateSolidTextByExtrusion(ByVal CurveTag() As Tag, ByVal CurveNum As Integer, ByVal ThisStartValue As Double, ByVal ThisEndValue As Double, ByVal DistanceTolerance As Double, ByVal AngleTolearnce As Double, ByVal ExtrudeIniPt() As Double, ByVal ExtrudeDirVect() As Double, ByVal ExtendTapeAngle As Double, ByVal TextHeight As Double, _
                         ByVal ThisObjColor As Integer, ByRef ThisExtrudeErrIndex As Integer, ByRef ThisTapeErrIndex As Integer, ByVal ContinueBlendEdge As Boolean, ByVal ContinueBlendRad As Double, ByVal BlendOffsetMaxNotchAngle_ID As Boolean, ByVal UseMaxNotchAngleID As Boolean, ByVal MaxNotchAngle As Double, ByVal CreateSolidSinkText_ID As Boolean) As Boolean
        ' Extrudes text outline curves into solids and trims them against TheTireSideFace, either
        ' raised or sunk. Every body is also appended to the module arrays TheSolidTextBodyTag
        ' and, for sunk text, TheSolidSinkTextBody. Optional edge blends and a taper follow, and
        ' the parameters are removed at the end.
        Dim section1 As NXOpen.Section
        If CurveNum < 0 Then
            CreateSolidTextByExtrusion = False
            Exit Function
        End If

        ' Both limits are doubled before use, so a start of 1 and an end of 3 extrude from 2 to 6.
        ThisStartValue = 2 * ThisStartValue
        ThisEndValue = 2 * ThisEndValue

        Dim i As Integer
        Dim curves1(CurveNum) As NXOpen.Curve
        Dim IniPt As Integer
        Dim LiveExtrudeBuilder As NXOpen.Features.ExtrudeBuilder = Nothing
        Try
            section1 = TheWorkPart.Sections.CreateSection(DistanceTolerance, DistanceTolerance, AngleTolearnce)
            CreateSolidTextByExtrusion = True
            '获取拉伸曲线，创建截面线串
            For i = 0 To CurveNum
                ' Each tag is resolved to a curve object; indexes 0 to CurveNum must all be valid
                ' in CurveTag.
                curves1(i) = NXObjectManager.Get(CurveTag(i))
            Next
            extrudeBuilderPublic = TheWorkPart.Features.CreateExtrudeBuilder(nullNXOpen_Features_Feature)
            LiveExtrudeBuilder = extrudeBuilderPublic
            extrudeBuilderPublic.Section = section1
            extrudeBuilderPublic.DistanceTolerance = DistanceTolerance
            section1.DistanceTolerance = DistanceTolerance
            section1.ChainingTolerance = 0.95 * DistanceTolerance
            extrudeBuilderPublic.FeatureOptions.BodyType = NXOpen.GeometricUtilities.FeatureOptions.BodyStyle.Solid
            extrudeBuilderPublic.Draft.DraftOption = NXOpen.GeometricUtilities.SimpleDraft.SimpleDraftType.NoDraft
            curveDumbRulePublic = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(curves1)
            section1.AllowSelfIntersection(True)
            Dim rules1(0) As SelectionIntentRule
            rules1(0) = curveDumbRulePublic
            Dim helpPoint1 As NXOpen.Point3d
            Dim nullNXOpen_NXObject As NXOpen.NXObject = Nothing
            helpPoint1 = New NXOpen.Point3d(ExtrudeIniPt(0), ExtrudeIniPt(1), ExtrudeIniPt(2))
            Dim section1_section1 As NXOpen.Section
            section1_section1 = section1
            section1_section1.AddToSection(rules1, nullNXOpen_NXObject, nullNXOpen_NXObject, nullNXOpen_NXObject, helpPoint1, NXOpen.Section.Mode.Create, False)
            '设置拉伸方向
            Dim origin1 As NXOpen.Point3d = New NXOpen.Point3d(ExtrudeIniPt(0), ExtrudeIniPt(1), ExtrudeIniPt(2))
            Dim vector1 As NXOpen.Vector3d = New NXOpen.Vector3d(ExtrudeDirVect(0), ExtrudeDirVect(1), ExtrudeDirVect(2))
            Dim direction1 As NXOpen.Direction = TheWorkPart.Directions.CreateDirection(origin1, vector1, NXOpen.SmartObject.UpdateOption.WithinModeling)
            extrudeBuilderPublic.Direction = direction1
            '确定拉伸范围
            extrudeBuilderPublic.Limits.StartExtend.Value.RightHandSide = ThisStartValue.ToString()
            extrudeBuilderPublic.Limits.EndExtend.Value.RightHandSide = ThisEndValue.ToString()
            extrudeBuilderPublic.ParentFeatureInternal = False
            extrudeBuilderPublic.Commit()
            '获取拉伸的实体对象
            Dim objs1() As NXOpen.NXObject = Nothing
            Dim ThisBody() As Body = Nothing
            objs1 = extrudeBuilderPublic.GetCommittedObjects()
            Dim ExtrudeObjectNum As Integer = objs1.Length - 1
            Dim ExtrudeBodyIndex As Integer = -1
            ' 10001 slots, matching the growth threshold of 10000 checked in the loop below.
            ThisBody = New Body(10000) {}

            IniPt = 1

            For i = 0 To ExtrudeObjectNum Step 1
                Dim j As Integer
                Dim body() As Body
                Dim ExtrudeBodyNum As Integer
                Try
                    body = CType(objs1(i), NXOpen.Features.Extrude).GetBodies()
                    ExtrudeBodyNum = body.Length - 1
                    For j = 0 To ExtrudeBodyNum
                        ExtrudeBodyIndex = ExtrudeBodyIndex + 1
                        If ExtrudeBodyIndex > 10000 Then
                            ReDim Preserve ThisBody(ExtrudeBodyIndex)
                        End If
                        ThisBody(ExtrudeBodyIndex) = body(j)
                        ' The module-level counters keep running across calls, so the tag list
                        ' collects text bodies from every call; these arrays grow only after index
                        ' 65535.
                        TheSolidTextBodyIndex = TheSolidTextBodyIndex + 1
                        If TheSolidTextBodyIndex > 65535 Then
                            ReDim Preserve TheSolidTextBodyTag(TheSolidTextBodyIndex)
                        End If
                        TheSolidTextBodyTag(TheSolidTextBodyIndex) = body(j).Tag
                        If CreateSolidSinkText_ID = True Then
                            TheSolidSinkTextIndex = TheSolidSinkTextIndex + 1
                            If TheSolidSinkTextIndex > 65535 Then
                                ReDim Preserve TheSolidSinkTextBody(TheSolidSinkTextIndex)
                            End If
                            TheSolidSinkTextBody(TheSolidSinkTextIndex) = body(j)
                        End If
                    Next
                Catch ex As Exception

                End Try
            Next
            extrudeBuilderPublic.Destroy()
            LiveExtrudeBuilder = Nothing

            ReDim Preserve ThisBody(ExtrudeBodyIndex)
            '----拉伸多余的地方倒圆
            If BlendOffsetMaxNotchAngle_ID And ContinueBlendEdge And ContinueBlendRad > 0 Then
                For i = 0 To ExtrudeBodyIndex
                    CreateExistBodyEdgeBlend(ThisBody(i).GetEdges, ContinueBlendRad, DistanceTolerance, ExtrudeIniPt, ExtrudeDirVect, UseMaxNotchAngleID, MaxNotchAngle)
                Next
            End If

            Dim ThisExtrudeDirVect(2) As Double
            Dim DirMulti As Integer
            ThisExtrudeDirVect(0) = ExtrudeDirVect(0)
            ThisExtrudeDirVect(1) = ExtrudeDirVect(1)
            ThisExtrudeDirVect(2) = ExtrudeDirVect(2)
            Dim TheDeleteBody() As Face = Nothing
            ' Sunk text reverses the taper direction and trims with TextHeight and flag True, then
            ' 0.2 and flag False; raised text uses the same offsets with the flags swapped.
            If CreateSolidSinkText_ID = True Then '创建凹陷文字
                ThisExtrudeDirVect(0) = -ExtrudeDirVect(0)
                ThisExtrudeDirVect(1) = -ExtrudeDirVect(1)
                ThisExtrudeDirVect(2) = -ExtrudeDirVect(2)
                ' DirMulti is 1 on both branches, so the taper sign comes only from
                ' ThisExtrudeDirVect.
                DirMulti = 1

                TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, DistanceTolerance, TextHeight, True, TheDeleteBody)
                TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, DistanceTolerance, 0.2, False, TheDeleteBody)
            Else
                DirMulti = 1
                TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, DistanceTolerance, TextHeight, False, TheDeleteBody)
                TrimSolidBodyByFaceAndOffset(TheTireSideFace, ThisBody, DistanceTolerance, 0.2, True, TheDeleteBody)
            End If

            Dim ThisBodyTag(ExtrudeBodyIndex) As NXOpen.Tag
            For i = 0 To ExtrudeBodyIndex
                ThisBodyTag(i) = ThisBody(i).Tag
                ufSess.Obj.SetColor(ThisBodyTag(i), ThisObjColor)
                Try

                    ' Rounding to three places treats small angles as zero: 0.0004 is skipped,
                    ' while 0.0006 rounds to 0.001 and is applied at half size, 0.0005.
                    If System.Math.Round(ExtendTapeAngle, 3) <> 0.0 Then
                        MakeBodyTaper(ThisBodyTag(i), ExtrudeIniPt, ThisExtrudeDirVect, 0.5 * DirMulti * ExtendTapeAngle, DistanceTolerance, AngleTolearnce, ThisTapeErrIndex)

                    End If
                Catch ex As Exception
                    ' ExtendTapeAngle is a ByVal copy, so zeroing it only stops the taper for the
                    ' remaining bodies of this call.
                    ExtendTapeAngle = 0.0
                    MsgBox("拔锥失败！后续文字将不再进行抜锥操作")
                End Try

            Next
            ufSess.Modl.DeleteObjectParms(ThisBodyTag)
        Catch ex As Exception
            If LiveExtrudeBuilder IsNot Nothing Then LiveExtrudeBuilder.Destroy()
            ' Failure is reported by incrementing ThisExtrudeErrIndex; the return value was
            ' already set to True and stays so.
            ThisExtrudeErrIndex = ThisExtrudeErrIndex + 1
        End Try


    End Function

    '-----片体加厚创建实体
    Public Sub CreateSheetThickBody(ByVal ThisFace() As Face, ByVal ThisThickness As Double, ByVal ThisDistTol As Double, ByRef ThisBody As Body)

        ' Thickens the given faces into a new solid and returns the first body of the Thicken
        ' feature.
        Dim ThickenBuilder1 As NXOpen.Features.ThickenBuilder
        ThickenBuilder1 = TheWorkPart.Features.CreateThickenBuilder(nullNXOpen_Features_Feature)
        '设置布尔运算求实体时的公差范围
        ThickenBuilder1.Tolerance = ThisDistTol

        ' The two offsets straddle the faces evenly: a thickness of 2 gives -1 and +1, for a total
        ' of 2.
        ThickenBuilder1.FirstOffset.RightHandSide = (-0.5 * ThisThickness).ToString()

        ThickenBuilder1.SecondOffset.RightHandSide = (0.5 * ThisThickness).ToString()
        ThickenBuilder1.BooleanOperation.Type = NXOpen.GeometricUtilities.BooleanOperation.BooleanType.Create
        '设置增厚的面，默认T1顶面    
        Dim faceDumbRule1 As NXOpen.FaceDumbRule
        faceDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(ThisFace)
        Dim rules1(0) As NXOpen.SelectionIntentRule
        rules1(0) = faceDumbRule1
        ThickenBuilder1.FaceCollector.ReplaceRules(rules1, False)
        ' The builder is destroyed in Finally even when Commit or GetBodies throws; the exception
        ' still reaches the caller and ThisBody is then left unchanged.
        ThickenBuilder1.RemoveGashes = True
        Try
            ThickenBuilder1.Commit()
            Dim thicken1 As NXOpen.Features.Thicken
            thicken1 = ThickenBuilder1.GetFeature()
            '获取实体
            ThisBody = thicken1.GetBodies()(0)
        Finally
            ThickenBuilder1.Destroy()
        End Try
    End Sub

    '========================================================================
    '创造标签上的实体面偏移     
    Public Sub CreateSolidFaceOffset(ByVal ThisOffsetFace() As NXOpen.Face, ByVal ThisOffsetValue As Double)
        ' Offsets all given faces by the one distance in a single feature; exceptions from Commit
        ' pass to the caller.
        Dim OffsetFaceBuilder1 As NXOpen.Features.OffsetFaceBuilder
        OffsetFaceBuilder1 = TheWorkPart.Features.CreateOffsetFaceBuilder(nullNXOpen_Features_Feature)
        Dim faceDumbRule1 As NXOpen.FaceDumbRule
        faceDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(ThisOffsetFace)
        Dim rules1(0) As NXOpen.SelectionIntentRule
        rules1(0) = faceDumbRule1
        OffsetFaceBuilder1.FaceCollector.ReplaceRules(rules1, False)
        OffsetFaceBuilder1.Distance.RightHandSide = ThisOffsetValue.ToString()
        OffsetFaceBuilder1.Commit()
        OffsetFaceBuilder1.Destroy()

    End Sub
    '========================================================================
    '倒实体的竖直边 
    Public Sub CreateBlendByEdgeVect(ByVal ThisSolidBody As NXOpen.Body, ByVal ThisExtrudeVect() As Double, ByVal ThisRad As Double, ByVal BlendTol As Double)
        ' Collects body edges whose endpoints are more than 0.2 apart and whose chord lies within
        ' 30 degrees of ThisExtrudeVect in either sense, then blends them all with one radius.
        Dim matchedEdge() As NXOpen.Tag = Nothing  '获取的底面的边
        Dim EdgeIndex As Integer = -1
        Dim FaceEdgeNum As Integer

        Dim VertPt1(2) As Double  '直线的起点 
        Dim VertPt2(2) As Double  '直线的端点
        Dim VertPt11(2) As Double  '直线的向量 

        Dim i As Integer
        Dim FaceEdgeVertNum As Integer

        ' AskEdgeVerts overwrites this count, and an edge with a single vertex, such as a full
        ' circle, fails the test below and is skipped.
        FaceEdgeVertNum = 1
        Dim ThisEdgeVectAng As Double
        Try
            ufSess.Modl.AskBodyEdges(ThisSolidBody.Tag, matchedEdge)
            FaceEdgeNum = matchedEdge.Length - 1
            ' Sized for every edge; it is cut down to EdgeIndex before the blend call.
            Dim ThisBlendEdge(FaceEdgeNum) As Tag
            For i = 0 To FaceEdgeNum

                ufSess.Modl.AskEdgeVerts(matchedEdge(i), VertPt1, VertPt2, FaceEdgeVertNum)
                VertPt11(0) = VertPt2(0) - VertPt1(0)
                VertPt11(1) = VertPt2(1) - VertPt1(1)
                VertPt11(2) = VertPt2(2) - VertPt1(2)
                If FaceEdgeVertNum > 1 Then
                    If DistOfTwoPt(VertPt1, VertPt2) > 0.2 Then
                        UnitVect(VertPt11)
                        ' For a vector (0,0,1), the edge (0,0,0)-(0,0,5) gives 0 and a reversed
                        ' one 180, so both are kept, while (0,0,0)-(5,0,0) gives 90 and is
                        ' skipped.
                        ThisEdgeVectAng = RadianToDegree * VectAngle(VertPt11, ThisExtrudeVect)
                        If ThisEdgeVectAng < 30 Or ThisEdgeVectAng > 150 Then
                            EdgeIndex = EdgeIndex + 1
                            ThisBlendEdge(EdgeIndex) = matchedEdge(i)
                        End If
                    End If
                End If
            Next
            ' With no matching edge no blend feature is made.
            If EdgeIndex >= 0 Then
                Dim feature_id As Tag = NXOpen.Tag.Null
                ReDim Preserve ThisBlendEdge(EdgeIndex)
                ' The radius goes in as text; the three zero arguments follow the CreateBlend
                ' argument order, with BlendTol as the tolerance.
                ufSess.Modl.CreateBlend(ThisRad.ToString(), ThisBlendEdge, 0, 0, 0, BlendTol, feature_id)
            End If
        Catch ex As Exception
            ' Any failure is only shown in a message box and the sub returns normally.
            MsgBox(ex.ToString)
        End Try

    End Sub

End Module
