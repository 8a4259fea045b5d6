' Builds extruded sheet bodies from sets of NX curves and post-processes them for the automatic
' filling flow. Both extrusion functions filter the input tags the same way and put the kept
' curves into one section. They extrude along the WCS Z axis mapped into absolute coordinates and
' return the resulting faces through ByRef arrays. They share the module-level builder
' UG_Curve.extrudeBuilderPublic, which is destroyed after each commit and, on failure, by
' DestroyExtrudeBuilderAfterFailure. The two offset subs hand the work to helper routines, then
' merge the new curve tags into the caller's CurveTag array and advance CurveIndex so repeated
' calls keep appending.
Partial Module gate

    ''' <summary>
    ''' Extrudes the given curves between the start and end limit expressions and returns the
    ''' extrude's faces in SheetFace and its committed objects in ThisObj. CurveNum is the last
    ''' valid index of CurveTag, not a count. Returns False when no curve survives filtering or when
    ''' any step throws, and the error text is then shown in a message box.
    ''' </summary>
    Public Function CreateCurveSheetByExtrusion(ByVal CurveTag() As NXOpen.Tag, CurveNum As Integer, ThisStartValue As String, ThisEndValue As String,
                                                ByVal DistanceTolerance As Double, ByVal AngleTolearnce As Double, ByVal TypeCheck As Boolean, ByRef SheetFace() As NXOpen.Face, ByRef ThisObj() As NXOpen.NXObject, TapeExt As Boolean, ExtendTapeAngle As String) As Boolean

        Dim nowSection As NXOpen.Section

        ' The section is destroyed below if no curve is kept; otherwise it becomes the builder's
        ' section.
        nowSection = TheWorkPart.Sections.CreateSection(DistanceTolerance, DistanceTolerance, AngleTolearnce)
        '创建一个section

        Dim i As Integer
        Dim j As Integer
        Dim BuilderMade As Boolean = False
        ' Sized to CurveNum+1 so every tag could be kept; NowCurveNum tracks the last filled slot
        ' and starts at -1 for none.
        Dim AllCurve(CurveNum) As NXOpen.Curve
        Dim NowCurveNum As Integer
        NowCurveNum = -1
        Dim ThisObjType As Integer
        Dim ThisObjSubType As Integer
        Dim ThisCurveName(CurveNum) As String
        Try

            CreateCurveSheetByExtrusion = True

            For i = 0 To CurveNum
                ' With TypeCheck, curves whose name ends in _ARC or _LINE or contains HZK are
                ' skipped, and only circle, line and spline objects are kept; an error while
                ' asking about one tag drops just that tag. Without TypeCheck every tag is taken
                ' as is.
                If TypeCheck Then
                    Try
                        ufSess.Obj.AskTypeAndSubtype(CurveTag(i), ThisObjType, ThisObjSubType)
                        ufSess.Obj.AskName(CurveTag(i), ThisCurveName(i))
                        If ThisCurveName(i).EndsWith("_ARC") Or ThisCurveName(i).EndsWith("_LINE") Or ThisCurveName(i).Contains("HZK") Then
                        Else
                            If ThisObjType = UFConstants.UF_circle_type Or ThisObjType = UFConstants.UF_line_type Or ThisObjType = UFConstants.UF_spline_type Then
                                NowCurveNum = NowCurveNum + 1
                                AllCurve(NowCurveNum) = NXOpen.Utilities.NXObjectManager.Get(CurveTag(i))
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                Else
                    NowCurveNum = NowCurveNum + 1
                    AllCurve(NowCurveNum) = NXOpen.Utilities.NXObjectManager.Get(CurveTag(i))
                End If
            Next
            ' No usable curve: the section is destroyed because no builder will own it, and the
            ' function returns False.
            If NowCurveNum < 0 Then
                CreateCurveSheetByExtrusion = False
                nowSection.Destroy()
                Exit Function
            End If
            ' Trims the array to the kept curves, so the dumb rule gets no trailing Nothing
            ' entries.
            ReDim Preserve AllCurve(NowCurveNum)

            ' The builder is held in a shared module field, so a second extrusion started before
            ' this one ends would overwrite the reference.
            UG_Curve.extrudeBuilderPublic = TheWorkPart.Features.CreateExtrudeBuilder(UG_Curve.nullNXOpen_Features_Feature)
            BuilderMade = True
            UG_Curve.extrudeBuilderPublic.Section = nowSection
            UG_Curve.extrudeBuilderPublic.DistanceTolerance = DistanceTolerance
            nowSection.DistanceTolerance = DistanceTolerance
            ' Chaining tolerance is kept just below the distance tolerance, e.g. 0.01 gives
            ' 0.0095.
            nowSection.ChainingTolerance = 0.95 * DistanceTolerance

            ' ExtendTapeAngle is an expression string applied as a draft measured from the start
            ' limit.
            If TapeExt Then
                UG_Curve.extrudeBuilderPublic.Draft.DraftOption = NXOpen.GeometricUtilities.SimpleDraft.SimpleDraftType.SimpleFromStart
                UG_Curve.extrudeBuilderPublic.Draft.FrontDraftAngle.RightHandSide = ExtendTapeAngle
            End If

            Dim CurveRule1 As NXOpen.CurveDumbRule = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(AllCurve)

            nowSection.AllowSelfIntersection(True)

            Dim rules1(0) As NXOpen.SelectionIntentRule
            rules1(0) = CurveRule1

            Dim nullNXOpen_NXObject As NXOpen.NXObject = Nothing

            Dim origin_8(2) As Double

            origin_8(0) = 0
            origin_8(1) = 0
            origin_8(2) = 0

            Comput.MapWCS_to_ACS(origin_8)
            Dim point1 As NXOpen.Point3d = New NXOpen.Point3d(origin_8(0), origin_8(1), origin_8(2))
            ' The curves go in as one dumb rule, with the help point at the WCS origin after
            ' mapping to absolute coordinates.
            nowSection.AddToSection(rules1, nullNXOpen_NXObject, nullNXOpen_NXObject, nullNXOpen_NXObject, point1, NXOpen.Section.Mode.Create, False)

            Dim point_5 As NXOpen.Point3d = New NXOpen.Point3d(origin_8(0), origin_8(1), origin_8(2))

            Dim direction1_ACS(2) As Double
            Dim direction2_ACS(2) As Double
            Dim MyVector_ACS(2) As Double

            direction1_ACS(0) = 0
            direction1_ACS(1) = 0
            direction1_ACS(2) = 0
            direction2_ACS(0) = 0
            direction2_ACS(1) = 0
            direction2_ACS(2) = 1

            ' Mapping (0,0,0) and (0,0,1) and subtracting them gives the WCS Z axis in absolute
            ' coordinates, since the origin's translation cancels out; UnitVect then normalises
            ' it.
            Comput.MapWCS_to_ACS(direction1_ACS)
            Comput.MapWCS_to_ACS(direction2_ACS)
            MyVector_ACS(0) = direction2_ACS(0) - direction1_ACS(0)
            MyVector_ACS(1) = direction2_ACS(1) - direction1_ACS(1)
            MyVector_ACS(2) = direction2_ACS(2) - direction1_ACS(2)
            Comput.UnitVect(MyVector_ACS)
            '还原为单位向量

            Dim vector_9 As NXOpen.Vector3d = New NXOpen.Vector3d(MyVector_ACS(0), MyVector_ACS(1), MyVector_ACS(2))
            Dim direction1 As NXOpen.Direction = TheWorkPart.Directions.CreateDirection(point_5, vector_9, NXOpen.SmartObject.UpdateOption.WithinModeling)
            '如果直接用向量，在v9版本下会报错

            UG_Curve.extrudeBuilderPublic.Direction = direction1

            ' Both limits are expression strings set exactly as passed and measured along the
            ' direction above.
            UG_Curve.extrudeBuilderPublic.Limits.StartExtend.Value.RightHandSide = ThisStartValue

            UG_Curve.extrudeBuilderPublic.Limits.EndExtend.Value.RightHandSide = ThisEndValue

            UG_Curve.extrudeBuilderPublic.ParentFeatureInternal = False
            UG_Curve.extrudeBuilderPublic.Commit()

            Dim ThisFaceNum As Integer = -1
            ' Faces are read from each committed object cast to Extrude; an object that fails the
            ' cast or GetFaces is skipped. SheetFace starts with room for 10001 faces and grows
            ' only when one object has more.
            ThisObj = UG_Curve.extrudeBuilderPublic.GetCommittedObjects()
            ReDim SheetFace(10000)
            For i = 0 To ThisObj.Length - 1
                Try
                    Dim Faces() As NXOpen.Face = CType(ThisObj(i), NXOpen.Features.Extrude).GetFaces()
                    Dim ThisFaceNum1 As Integer = Faces.Length - 1

                    If ThisFaceNum1 > 10000 Then
                        ReDim Preserve SheetFace(ThisFaceNum1)
                    End If
                    ' Each object's faces are copied from index 0, and ThisFaceNum takes that
                    ' object's last index, so after the loop SheetFace holds the faces of the last
                    ' object read.
                    For j = 0 To ThisFaceNum1
                        SheetFace(j) = Faces(j)

                    Next
                    ThisFaceNum = ThisFaceNum1

                Catch ex As Exception
                End Try


            Next
            ' Trims to the copied faces; if ThisFaceNum is still -1 this gives an empty array
            ' while the function still returns True.
            ReDim Preserve SheetFace(ThisFaceNum)

            UG_Curve.extrudeBuilderPublic.Destroy()
            ' Cleared so the Catch below does not destroy the builder a second time.
            BuilderMade = False
            '完成后删除创建拉伸体对象，若不删除，会在此上进行参数更改。
            TheWorkPart.FacetedBodies.DeleteTemporaryFacesAndEdges()
            '删除无参数的面
        Catch ex As Exception
            CreateCurveSheetByExtrusion = False
            MsgBox(ex.ToString)
            ' The builder is destroyed only if it was created in this call; otherwise the shared
            ' field may still hold an earlier builder.
            If BuilderMade Then DestroyExtrudeBuilderAfterFailure()
        End Try
    End Function

    ' A failed call destroys the shared extrude builder it made, or the next call works on the same
    ' feature. An error here is dropped, as the caller already reports the failure.
    Private Sub DestroyExtrudeBuilderAfterFailure()
        Try
            UG_Curve.extrudeBuilderPublic.Destroy()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Extrudes the curves one unit along WCS Z with no draft or offset, then sorts each body's
    ''' faces by height against ThisZ_OnWcs, offsets the side faces by ExtendValue and blends edges.
    ''' SheetFace returns the faces found within 0.25 of ThisZ_OnWcs.
    ''' </summary>
    Public Function CreateFillCurveSheetByExtrusionOnlyForAuto(ByVal CurveTag() As NXOpen.Tag, CurveNum As Integer, ByVal DistanceTolerance As Double, ByVal AngleTolearnce As Double,
                                                ByVal TypeCheck As Boolean, ByRef SheetFace() As NXOpen.Face, ByRef ThisObj() As NXOpen.NXObject, ExtendValue As Double, IniOffsetValue As Double, ThisZ_OnWcs As Double,
                                                             BlendTextVert As Boolean, UseMaxNotchAngle As Boolean, MaxNotchAngle As Double, NotchRad As Double, SingleSideOffsetValue As Double) As Boolean

        Dim nowSection As NXOpen.Section
        nowSection = TheWorkPart.Sections.CreateSection(DistanceTolerance, DistanceTolerance, AngleTolearnce)
        '创建一个section

        Dim i As Integer
        Dim j As Integer
        Dim thisCurve As NXOpen.Curve
        Dim BuilderMade As Boolean = False
        Dim AllCurve(CurveNum) As NXOpen.Curve
        Dim NowCurveNum As Integer
        NowCurveNum = -1
        Dim ThisObjType As Integer
        Dim ThisObjSubType As Integer
        Dim ThisCurveName(CurveNum) As String
        Try

            CreateFillCurveSheetByExtrusionOnlyForAuto = True

            For i = 0 To CurveNum

                If TypeCheck Then
                    Try
                        ' The curve is looked up before the type check, so a tag that cannot be
                        ' resolved is dropped by the Catch like any other failure.
                        thisCurve = NXOpen.Utilities.NXObjectManager.Get(CurveTag(i))
                        ufSess.Obj.AskTypeAndSubtype(CurveTag(i), ThisObjType, ThisObjSubType)
                        ufSess.Obj.AskName(CurveTag(i), ThisCurveName(i))
                        If ThisCurveName(i).EndsWith("_ARC") Or ThisCurveName(i).EndsWith("_LINE") Or ThisCurveName(i).Contains("HZK") Then
                        Else
                            If ThisObjType = UFConstants.UF_circle_type Or ThisObjType = UFConstants.UF_line_type Or ThisObjType = UFConstants.UF_spline_type Then
                                NowCurveNum = NowCurveNum + 1
                                AllCurve(NowCurveNum) = thisCurve
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                Else
                    thisCurve = NXOpen.Utilities.NXObjectManager.Get(CurveTag(i))
                    NowCurveNum = NowCurveNum + 1
                    AllCurve(NowCurveNum) = thisCurve
                End If
            Next
            If NowCurveNum < 0 Then
                CreateFillCurveSheetByExtrusionOnlyForAuto = False
                nowSection.Destroy()
                Exit Function
            End If
            ReDim Preserve AllCurve(NowCurveNum)

            UG_Curve.extrudeBuilderPublic = TheWorkPart.Features.CreateExtrudeBuilder(UG_Curve.nullNXOpen_Features_Feature)
            BuilderMade = True
            UG_Curve.extrudeBuilderPublic.Section = nowSection
            UG_Curve.extrudeBuilderPublic.DistanceTolerance = DistanceTolerance
            nowSection.DistanceTolerance = DistanceTolerance
            nowSection.ChainingTolerance = 0.95 * DistanceTolerance


            Dim CurveRule1 As NXOpen.CurveDumbRule = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(AllCurve)

            nowSection.AllowSelfIntersection(True)
            Dim rules1(0) As NXOpen.SelectionIntentRule
            rules1(0) = CurveRule1

            Dim nullNXOpen_NXObject As NXOpen.NXObject = Nothing

            Dim origin_8(2) As Double

            origin_8(0) = 0
            origin_8(1) = 0
            origin_8(2) = 0

            Comput.MapWCS_to_ACS(origin_8)
            Dim point1 As NXOpen.Point3d = New NXOpen.Point3d(origin_8(0), origin_8(1), origin_8(2))
            nowSection.AddToSection(rules1, nullNXOpen_NXObject, nullNXOpen_NXObject, nullNXOpen_NXObject, point1, NXOpen.Section.Mode.Create, False)

            Dim point_5 As NXOpen.Point3d = New NXOpen.Point3d(origin_8(0), origin_8(1), origin_8(2))

            Dim direction1_ACS(2) As Double
            Dim direction2_ACS(2) As Double
            Dim MyVector_ACS(2) As Double

            direction1_ACS(0) = 0
            direction1_ACS(1) = 0
            direction1_ACS(2) = 0
            direction2_ACS(0) = 0
            direction2_ACS(1) = 0
            direction2_ACS(2) = 1

            Comput.MapWCS_to_ACS(direction1_ACS)
            Comput.MapWCS_to_ACS(direction2_ACS)
            MyVector_ACS(0) = direction2_ACS(0) - direction1_ACS(0)
            MyVector_ACS(1) = direction2_ACS(1) - direction1_ACS(1)
            MyVector_ACS(2) = direction2_ACS(2) - direction1_ACS(2)
            Comput.UnitVect(MyVector_ACS)
            '还原为单位向量

            Dim vector_9 As NXOpen.Vector3d = New NXOpen.Vector3d(MyVector_ACS(0), MyVector_ACS(1), MyVector_ACS(2))
            Dim direction1 As NXOpen.Direction = TheWorkPart.Directions.CreateDirection(point_5, vector_9, NXOpen.SmartObject.UpdateOption.WithinModeling)
            '如果直接用向量，在v9版本下会报错

            UG_Curve.extrudeBuilderPublic.Direction = direction1

            ' Fixed limits of 0 and 1 give a body one unit tall, which the 0.25 and 0.75 height
            ' bands below rely on.
            UG_Curve.extrudeBuilderPublic.Limits.StartExtend.Value.RightHandSide = "0.0"

            UG_Curve.extrudeBuilderPublic.Limits.EndExtend.Value.RightHandSide = "1.0"

            UG_Curve.extrudeBuilderPublic.Draft.DraftOption = NXOpen.GeometricUtilities.SimpleDraft.SimpleDraftType.NoDraft
            UG_Curve.extrudeBuilderPublic.Offset.Option = NXOpen.GeometricUtilities.Type.NoOffset
            UG_Curve.extrudeBuilderPublic.ParentFeatureInternal = False
            UG_Curve.extrudeBuilderPublic.Commit()

            Dim ThisFaceNum As Integer = -1
            ThisObj = UG_Curve.extrudeBuilderPublic.GetCommittedObjects()
            Dim ThisZKInvalidIndex As Integer = ThisObj.Length - 1
            Dim ThisFeat As NXOpen.Features.Extrude = UG_Curve.extrudeBuilderPublic.GetFeature()
            Dim FeaExt As NXOpen.Features.Extrude
            FeaExt = Nothing
            ReDim SheetFace(10000)
            Dim faceuv(1) As Double
            Dim point1_FindFace(2) As Double
            Dim direction1_FindFace(2) As Double
            Dim normal_FindFace(2) As Double
            Dim tan_dir_FindFace(2) As Double
            Dim min_curv_dir_FindFace(2) As Double
            Dim max_curv_dir_FindFace(2) As Double
            Dim radii_FindFace(1) As Double
            Dim bounds_FindFace(3) As Double

            Dim ThisFaceNum1 As Integer
            Dim IsFillOnlyJudge As Boolean = False
            Dim IsNeedBlend As Boolean = False
            '20241016 强制根部要进行Blend处理
            If Math.Round(IniOffsetValue, 3) > 0 Then
                IsNeedBlend = True
            Else
                IsNeedBlend = False
            End If
            'If we need to blend text edge 2024-07-12
            If BlendTextVert And Math.Round(NotchRad, 4) = 0 Then
                NotchRad = SingleSideOffsetValue
            Else

            End If
            NotchRad = NotchRad - IniOffsetValue
            ThisFaceNum = -1
            ThisFaceNum1 = -1

            For i = 0 To ThisZKInvalidIndex
                FeaExt = ThisObj(i)
                ThisFaceNum1 = -1
                Try
                    ' DirectCast throws if the object is not a BodyFeature; the Catch reports it
                    ' and the loop moves to the next object.
                    Dim Faces() As NXOpen.Face = DirectCast(FeaExt, NXOpen.Features.BodyFeature).GetFaces()
                    Dim ThisFaceNum2 As Integer = Faces.Length - 1

                    If ThisFaceNum2 > 10000 Then
                        ReDim Preserve SheetFace(ThisFaceNum2)
                    End If
                    Dim SheetFace1(Faces.Length - 1) As NXOpen.Face
                    For j = 0 To ThisFaceNum2
                        ' Each face is probed at the centre of its UV bounds, e.g. u in 0..2 and v
                        ' in 0..4 give (1, 2).
                        ufSess.Modl.AskFaceUvMinmax(Faces(j).Tag, bounds_FindFace)
                        faceuv(0) = 0.5 * (bounds_FindFace(0) + bounds_FindFace(1))
                        faceuv(1) = 0.5 * (bounds_FindFace(2) + bounds_FindFace(3))
                        ufSess.Modl.AskFaceProps((Faces(j).Tag), faceuv, point1_FindFace, direction1_FindFace, normal_FindFace, tan_dir_FindFace, min_curv_dir_FindFace, max_curv_dir_FindFace, radii_FindFace)
                        Comput.MapACS_to_WCS(point1_FindFace)
                        '这里要把ACS中的坐标变成WCS中点的坐标,这一步之前不能执行
                        Dim ThisZ As Double = Math.Abs(point1_FindFace(2) - ThisZ_OnWcs)
                        ' Height bands are relative to ThisZ_OnWcs. For curves lying at that
                        ' height, the start cap probes at 0 and goes to SheetFace, side faces
                        ' probe near 0.5 and go to SheetFace1, and the end cap at 1.0 is kept in
                        ' neither. A face exactly at 0.25 or 0.75 also falls outside both bands.
                        If ThisZ < 0.25 Then
                            'If the face is filled face.
                            ThisFaceNum = ThisFaceNum + 1
                            ' SheetFace gathers filled faces across all objects, while SheetFace1
                            ' is rebuilt for each object.
                            SheetFace(ThisFaceNum) = Faces(j)
                        End If
                        If ThisZ > 0.25 And ThisZ < 0.75 Then
                            'If the face is side/bottom face.
                            ThisFaceNum1 = ThisFaceNum1 + 1
                            SheetFace1(ThisFaceNum1) = Faces(j)

                        End If
                    Next
                    ' With no side face ThisFaceNum1 stays -1, and this leaves an empty array.
                    ReDim Preserve SheetFace1(ThisFaceNum1)
                    ' Here we need to extrude the bottom/side surface by Z direction offset of X mm 
                    If Math.Round(ExtendValue, 3) = 0 Then
                        'Do nothing
                    Else
                        ' The offset is skipped when ExtendValue rounds to 0 at three places.
                        OffsetSolidBodyFace(SheetFace1, ThisFaceNum1, ExtendValue)
                    End If

                    If BlendTextVert Or IsNeedBlend Then
                        ' IsFillOnlyJudge starts as UseMaxNotchAngle and is forced False when the
                        ' root blend is needed; it feeds the fourth argument of the second blend.
                        IsFillOnlyJudge = UseMaxNotchAngle
                        Dim ThisEdges() As NXOpen.Edge
                        If BlendTextVert Then
                            ' The text-edge blend uses a negative radius taken from NotchRad,
                            ' together with the maximum notch angle settings.
                            ThisEdges = DirectCast(FeaExt, NXOpen.Features.BodyFeature).GetEdges()

                            'I Want the outer side edge could be filleted 2024-07-12

                            CreateSingleEdgeBlend(ThisEdges, -Math.Abs(NotchRad), DistanceTolerance, UseMaxNotchAngle, MaxNotchAngle)

                        End If
                        If IsNeedBlend Then
                            IsFillOnlyJudge = False
                        End If

                        ' Edges are fetched again after the first blend, so the second blend, with
                        ' radius |IniOffsetValue|, works on the body as it stands then.
                        ThisEdges = DirectCast(FeaExt, NXOpen.Features.BodyFeature).GetEdges()
                        CreateSingleEdgeBlend(ThisEdges, Math.Abs(IniOffsetValue), DistanceTolerance, IsFillOnlyJudge, MaxNotchAngle)


                    End If

                Catch ex As Exception
                    ' A failure on one object is shown, and the loop continues with the next
                    ' object.
                    MsgBox("报警信息来自CreateFillCurveSheetByExtrusionOnlyForAuto()函数：" & vbCrLf & ex.ToString)
                End Try
            Next
            ' Trims SheetFace to the collected filled faces, or to an empty array if there are
            ' none.
            ReDim Preserve SheetFace(ThisFaceNum)
            UG_Curve.extrudeBuilderPublic.Destroy()
            '完成后删除创建拉伸体对象，若不删除，会在此上进行参数更改。
        Catch ex As Exception
            MsgBox(ex.ToString)
            CreateFillCurveSheetByExtrusionOnlyForAuto = False
            If BuilderMade Then DestroyExtrudeBuilderAfterFailure()
            ' Unlike the plain extrusion, a failure here also clears UG_Curve.ProgramRunContinue.
            UG_Curve.ProgramRunContinue = False
        End Try
    End Function

    ''' <summary>
    ''' Runs the single-side offset helper and appends the curves it returns to CurveTag after
    ''' position CurveIndex.
    ''' </summary>
    Public Sub CreateCurveSingleOffsetByByExtrusionOnlyForAuto(ByRef CurveTag() As NXOpen.Tag, ByRef CurveIndex As Integer, ByVal DistanceTolerance As Double, ByVal AngleTolearnce As Double, ByVal TypeCheck As Boolean,
                                                            ByVal SingleOffsetValue As Double, ThisZCenPtWcs As Double, BlendTextVert As Boolean, UseMaxNotchAngle As Boolean, MaxNotchAngle As Double, BlendNotchRad As Double)

        Dim FillTag_ThisZKStart As Integer = -1
        Dim OriFilledCurve() As NXOpen.Tag = Nothing
        ' A negative BlendNotchRad turns text-edge blending off. When blending is on and the
        ' radius is exactly 0, the radius takes SingleOffsetValue.
        If BlendNotchRad < 0 Then
            BlendTextVert = False

        End If
        '20240705 负数要求不倒角
        If BlendTextVert And BlendNotchRad = 0 Then
            BlendNotchRad = SingleOffsetValue
        Else

        End If
        '20221116 如果这个值为0，那么说明ThisNotchRad不断连续小，这里默认用原来的值--Bug3206
        Call CreateCurveSingleOffsetByByExtrusionOnlyForAuto_Sub(CurveTag, CurveIndex, DistanceTolerance, AngleTolearnce, TypeCheck, BlendNotchRad, ThisZCenPtWcs, OriFilledCurve, FillTag_ThisZKStart, BlendTextVert, UseMaxNotchAngle, MaxNotchAngle, SingleOffsetValue)

        ' The helper returns the new tags in OriFilledCurve and their last index in
        ' FillTag_ThisZKStart, which stays -1 for none. E.g. CurveIndex 4 and two new curves give
        ' an upper bound of 6, tags at 5 and 6, and CurveIndex 6 on return. With no new curves,
        ' the array and CurveIndex are unchanged.
        ReDim Preserve CurveTag(CurveIndex + FillTag_ThisZKStart + 1)
        Dim i As Integer
        '把新生成的曲线编号赋到CurveTag中
        For i = 0 To FillTag_ThisZKStart
            CurveTag(CurveIndex + i + 1) = OriFilledCurve(i)
            ' The phantom font is applied only for a positive offset value.
            If SingleOffsetValue > 0 Then
                '20240705 如果只有负边偏置，那里不需要进行Font Change
                ufSess.Obj.SetFont(OriFilledCurve(i), UFConstants.UF_OBJ_FONT_PHANTOM)
                '设置曲线类型为点线
            Else

            End If
        Next
        '将CurveIndex增加FillTag_ThisZKStart+1个数，即若输入一个编号，输入的时候CurveIndex=0,
        '出来以后，有个填充曲线需要生成，那么CurveIndex=0+1，每次函数共用。
        CurveIndex = CurveIndex + FillTag_ThisZKStart + 1

    End Sub


    ''' <summary>
    ''' Works like the single-side sub but offsets on both sides, and it can replace the input
    ''' curves with the new ones.
    ''' </summary>
    Public Sub CreateCurveDoubleOffsetByByExtrusionOnlyForAuto(ByRef CurveTag() As NXOpen.Tag, ByRef CurveIndex As Integer, ByVal DistanceTolerance As Double, ByVal AngleTolearnce As Double,
                                                             ByVal TypeCheck As Boolean, ByVal SingleOffsetValue As Double, ThisZCenPtWcs As Double, DeleteInputCurve As Boolean, BlendTextVert As Boolean,
                 UseMaxNotchAngle As Boolean, MaxNotchAngle As Double, BlendNotchRad As Double)

        Dim FillTag_ThisZKStart As Integer = -1
        Dim OriFilledCurve() As NXOpen.Tag = Nothing
        Dim i As Integer

        ' The value is a total width split over two sides, e.g. 0.6 gives 0.3 per side, which also
        ' becomes the default blend radius below.
        SingleOffsetValue = 0.5 * SingleOffsetValue
        If BlendNotchRad < 0 Then
            BlendTextVert = False

        End If
        '20240705 负数要求不倒角
        If BlendTextVert And BlendNotchRad = 0 Then
            BlendNotchRad = SingleOffsetValue
        End If
        '20221116 如果这个值为0，那么说明ThisNotchRad不断连续小，这里默认用原来的值--Bug3206
        Call CreateCurveDoubleOffsetByByExtrusionOnlyForAuto_Sub(CurveTag, CurveIndex, DistanceTolerance, AngleTolearnce, TypeCheck,
                                                                 BlendNotchRad, ThisZCenPtWcs, OriFilledCurve, FillTag_ThisZKStart, BlendTextVert, UseMaxNotchAngle, MaxNotchAngle, SingleOffsetValue)

        ' With DeleteInputCurve, the input curves are deleted and CurveTag is reallocated without
        ' Preserve, so the new tags start at index 0. E.g. three new curves give CurveTag(0..2)
        ' and CurveIndex 2.
        If DeleteInputCurve Then
            '把Curve删除
            Module_CreatCurve.DeleteDefinedUgCurve(CurveTag, CurveIndex)
            '更新完的曲线从0编号出来
            CurveIndex = -1
            ReDim CurveTag(CurveIndex + FillTag_ThisZKStart + 1)
        Else
            ReDim Preserve CurveTag(CurveIndex + FillTag_ThisZKStart + 1)
        End If
        '原来的填充曲线赋到curveTag中
        For i = 0 To FillTag_ThisZKStart
            CurveTag(CurveIndex + i + 1) = OriFilledCurve(i)
        Next
        '将CurveIndex增加FillTag_ThisZKStart+1个数，即若输入一个编号，输入的时候CurveIndex=0,
        '出来以后，有个填充曲线需要生成，那么CurveIndex=0+1，每次函数共用。
        CurveIndex = CurveIndex + FillTag_ThisZKStart + 1

    End Sub


End Module
