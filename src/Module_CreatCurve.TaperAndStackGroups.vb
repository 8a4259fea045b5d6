' Builds draft (taper) features on solid bodies, stores object handle strings as user attributes,
' keeps a numbered list of group names on a group, and joins curves. Both draft routines follow
' one pattern: a DraftBuilder gets a direction through a given point, a stationary face set and a
' collector of faces to draft, and is then committed and destroyed. The stack-group routines store
' names under titles built as the main title, an underscore and a slot index from 0 to
' TheAppendStackAttribMaxIndex. Append fills slots, Get resolves them back to tags and resets
' unresolved ones, and Clear deletes them. Several routines write through the shared TheAttribInfo
' record, so its Title and StringValue hold whatever the last call left there.
Imports NXOpen
Imports NXOpen.Features
Imports NXOpen.Utilities
Imports NXOpen.GeometricUtilities
Imports NXOpen.UF

Partial Module Module_CreatCurve

    ''' <summary>
    ''' Sorts the body's faces by the angle between each face normal and ThisDirection, then drafts
    ''' the side faces about the upward faces by ThisTaperAngle. Failures are not raised; they add
    ''' one to ThisTapeErrIndex, so a caller can compare its value before and after the call.
    ''' </summary>
    Public Sub MakeBodyTaper(ByRef ThisBodyTag As NXOpen.Tag, ByVal ThisOriPt() As Double, ByVal ThisDirection() As Double, ByRef ThisTaperAngle As Double, ByVal ThisDistTol As Double, ByVal ThisAngleTol As Double, ByRef ThisTapeErrIndex As Integer)

        Dim Draft1 As DraftBuilder = Nothing
        ' Passing the null feature makes the builder create a new draft rather than edit an
        ' existing one.
        Draft1 = TheWorkPart.Features.CreateDraftBuilder(nullNXOpen_Features_Feature)
        Draft1.DistanceTolerance = ThisDistTol
        Draft1.AngleTolerance = ThisAngleTol
        Dim direction1 As Point3d = New Point3d(ThisOriPt(0), ThisOriPt(1), ThisOriPt(2))
        Dim vector1 As Vector3d = New Vector3d(ThisDirection(0), ThisDirection(1), ThisDirection(2))
        Dim direction2 As Direction = TheWorkPart.Directions.CreateDirection(direction1, vector1, SmartObject.UpdateOption.WithinModeling)
        Draft1.Direction = direction2
        Draft1.TypeOfDraft = DraftBuilder.Type.Pitch
        ' All three lists are cleared and their objects deleted, so only the face set appended
        ' below reaches the commit.
        Draft1.TwoDimensionFaceSetsData.Clear(ObjectList.DeleteOption.True)
        Draft1.FaceSetAngleExpressionList.Clear(ObjectList.DeleteOption.True)
        Draft1.EdgeSetAngleExpressionList.Clear(ObjectList.DeleteOption.True)
        Draft1.DraftBothSides = True

        Dim sel1() As Tag = Nothing
        Try
            Dim roInitial As Double() = New Double(2) {}
            Dim rNormal As Double() = New Double(2) {}
            Dim rTangent As Double() = New Double(2) {}
            Dim rCurvature As Double() = New Double(2) {}
            Dim rDirn As Double() = New Double(2) {}
            Dim rRadius As Double() = New Double(2) {}
            Dim rRadData() As Double = New Double(1) {}
            ' Both face arrays are sized to the body's face count, so neither can overflow however
            ' the faces are classified.
            ufSess.Modl.AskBodyFaces(ThisBodyTag, sel1)
            Dim ThisUpFaceCount As Integer = sel1.Length - 1
            Dim UpFaceArr(ThisUpFaceCount) As Face
            Dim UpFaceCount As Integer = -1
            Dim SideFaceArr(ThisUpFaceCount) As Face
            Dim SideFaceCount As Integer = -1
            Dim inParam() As Double = New Double(1) {}
            Dim i As Integer
            For i = 0 To ThisUpFaceCount
                ' The point on the face nearest ThisOriPt and its parameters are found first.
                ' AskFaceProps then evaluates the face there, and its eighth output, rDirn, is the
                ' unit normal at that point.
                ufSess.Modl.AskFaceParm(sel1(i), ThisOriPt, inParam, rRadius)
                ufSess.Modl.AskFaceProps(sel1(i), inParam, rRadius, roInitial, rNormal, rTangent, rCurvature, rDirn, rRadData)
                ' Comput.RadianToDegree is 180/π, so a radian result becomes degrees; for example
                ' 1.5708 gives 90.
                Dim ThisFaceNormalAngle As Double = Comput.RadianToDegree * Comput.VectAngle(rDirn, ThisDirection)
                ' A face whose normal is within 70 degrees of ThisDirection counts as an up face,
                ' e.g. 0 for a top face. A normal between 75 and 105 degrees marks a side face,
                ' e.g. 90 for a vertical wall. Faces at 70 to 75 or over 105 degrees, such as a
                ' bottom face at 180, belong to neither set.
                If ThisFaceNormalAngle <= 70 Then
                    UpFaceCount = UpFaceCount + 1
                    UpFaceArr(UpFaceCount) = CType(NXObjectManager.Get(sel1(i)), Face)
                End If
                If ThisFaceNormalAngle >= 75 And ThisFaceNormalAngle <= 105 Then
                    SideFaceCount = SideFaceCount + 1
                    SideFaceArr(SideFaceCount) = CType(NXObjectManager.Get(sel1(i)), Face)
                End If
            Next
            ' Trims each array to the faces found; a count still at -1 leaves a zero-length array.
            ReDim Preserve UpFaceArr(UpFaceCount)
            ReDim Preserve SideFaceArr(SideFaceCount)

            Dim faceDumbRule1 As FaceDumbRule
            ' The up faces become the stationary reference that the draft keeps fixed.
            faceDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(UpFaceArr)

            Dim selectionIntentRuleOptions2 As SelectionIntentRule() = New SelectionIntentRule(0) {}
            selectionIntentRuleOptions2(0) = faceDumbRule1
            Draft1.StationaryReference.ReplaceRules(selectionIntentRuleOptions2, False)
            Dim nullScCollector As ScCollector = Nothing
            Dim draftTwoDimensionFaceSetData0 As GeometricUtilities.TwoExpressionsCollectorSet
            ' Both expressions are built from the text of ThisTaperAngle, so the two sides of the
            ' draft get the same angle.
            draftTwoDimensionFaceSetData0 = TheWorkPart.CreateTwoExpressionsCollectorSet(nullScCollector, ThisTaperAngle.ToString(), ThisTaperAngle.ToString(), "角度", GeometricUtilities.SetDataBasicOffsetOption.Default)

            Draft1.TwoDimensionFaceSetsData.Append(draftTwoDimensionFaceSetData0)

            Dim scCollector1 As ScCollector
            scCollector1 = TheWorkPart.ScCollectors.CreateCollector()

            ' The new collector is attached here and filled with the side faces at the
            ' ReplaceRules call below; these are the faces that get drafted.
            draftTwoDimensionFaceSetData0.Collector = scCollector1
            draftTwoDimensionFaceSetData0.ItemValue.RightHandSide = ThisTaperAngle.ToString()

            Dim faceDumbRule2 As FaceDumbRule
            faceDumbRule2 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(SideFaceArr)

            Dim selectionIntentRuleOptions1 As SelectionIntentRule() = New SelectionIntentRule(0) {}
            selectionIntentRuleOptions1(0) = faceDumbRule2

            scCollector1.ReplaceRules(selectionIntentRuleOptions1, False)

            Draft1.DraftIsoclineOrTruedraft = DraftBuilder.Method.FacesSteelToFaces

            Draft1.CommitFeature()
        Catch ex As Exception
            ' Draft1 is still destroyed after this handler, because the exception goes no further.
            ThisTapeErrIndex = ThisTapeErrIndex + 1
        End Try
        Draft1.Destroy()
    End Sub

    ''' <summary>
    ''' Same draft setup as MakeBodyTaper, but the caller supplies the stationary top faces and the
    ''' side faces directly. Any failure is swallowed with no count, so the caller cannot tell
    ''' whether a feature was made.
    ''' </summary>
    Public Sub MakeBodyTaperByTopFaceAndSideFace(ByVal ThisTopFace() As Face, ByVal ThisSideFace() As Face, ByVal ThisOriPt() As Double, _
                            ByVal ThisDirection() As Double, ByRef ThisTaperAngle As Double, ByVal ThisDistTol As Double, ByVal ThisAngleTol As Double)

        Dim Draft1 As DraftBuilder = Nothing
        Draft1 = TheWorkPart.Features.CreateDraftBuilder(nullNXOpen_Features_Feature)
        Draft1.DistanceTolerance = ThisDistTol
        Draft1.AngleTolerance = ThisAngleTol
        Dim direction1 As Point3d = New Point3d(ThisOriPt(0), ThisOriPt(1), ThisOriPt(2))
        Dim vector1 As Vector3d = New Vector3d(ThisDirection(0), ThisDirection(1), ThisDirection(2))
        Dim direction2 As Direction = TheWorkPart.Directions.CreateDirection(direction1, vector1, SmartObject.UpdateOption.WithinModeling)
        Draft1.Direction = direction2
        Draft1.TypeOfDraft = DraftBuilder.Type.Pitch
        Draft1.TwoDimensionFaceSetsData.Clear(ObjectList.DeleteOption.True)
        Draft1.FaceSetAngleExpressionList.Clear(ObjectList.DeleteOption.True)
        Draft1.EdgeSetAngleExpressionList.Clear(ObjectList.DeleteOption.True)
        Draft1.DraftBothSides = True
        Try
            Dim faceDumbRule1 As FaceDumbRule
            faceDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(ThisTopFace)

            Dim selectionIntentRuleOptions2 As SelectionIntentRule() = New SelectionIntentRule(0) {}
            selectionIntentRuleOptions2(0) = faceDumbRule1
            Draft1.StationaryReference.ReplaceRules(selectionIntentRuleOptions2, False)


            Dim nullScCollector As ScCollector = Nothing
            Dim draftTwoDimensionFaceSetData0 As GeometricUtilities.TwoExpressionsCollectorSet
            draftTwoDimensionFaceSetData0 = TheWorkPart.CreateTwoExpressionsCollectorSet(nullScCollector, ThisTaperAngle.ToString(), ThisTaperAngle.ToString(), "角度", GeometricUtilities.SetDataBasicOffsetOption.Default)

            Draft1.TwoDimensionFaceSetsData.Append(draftTwoDimensionFaceSetData0)

            Dim scCollector1 As ScCollector
            scCollector1 = TheWorkPart.ScCollectors.CreateCollector()

            draftTwoDimensionFaceSetData0.Collector = scCollector1
            draftTwoDimensionFaceSetData0.ItemValue.RightHandSide = ThisTaperAngle.ToString()

            Dim faceDumbRule2 As FaceDumbRule
            faceDumbRule2 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(ThisSideFace)

            Dim selectionIntentRuleOptions1 As SelectionIntentRule() = New SelectionIntentRule(0) {}
            selectionIntentRuleOptions1(0) = faceDumbRule2

            scCollector1.ReplaceRules(selectionIntentRuleOptions1, False)

            Draft1.DraftIsoclineOrTruedraft = DraftBuilder.Method.FacesSteelToFaces

            Draft1.CommitFeature()
        Catch ex As Exception
        End Try
        Draft1.Destroy()


    End Sub

    ''' <summary>
    ''' Stores the handle string of ThisInputObjTag on ThisPart under ThisTitle. Only Title and
    ''' StringValue of TheAttribInfo are set here; its other fields are used as they already stand.
    ''' </summary>
    Public Sub WriteHandleStringInfo_To_Part(ByVal ThisPart As Part, ByVal ThisInputObjTag As NXOpen.Tag, ByVal ThisTitle As String)
        TheAttribInfo.Title = ThisTitle

        ' AskHandleFromTag writes the handle text straight into TheAttribInfo.StringValue.
        ufSess.Tag.AskHandleFromTag(ThisInputObjTag, TheAttribInfo.StringValue)
        ' Every occurrence of TheDisplayPartName inside the handle is swapped for the fixed file
        ' name, so the stored text does not carry the display part's name.
        TheAttribInfo.StringValue = TheAttribInfo.StringValue.Replace(TheDisplayPartName, "VelmeVikTemp.prt")

        ThisPart.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

    End Sub

    ''' <summary>
    ''' Resolves the target tag to an NXObject and then stores the handle string exactly as the
    ''' overload that takes an NXObject does.
    ''' </summary>
    Public Sub WriteOneHandleStringInfo_To_NXObject(ByVal ThisNXObjectTag As NXOpen.Tag, ByVal ThisInputObjectTag As NXOpen.Tag, ByVal ThisTitle As String)
        Dim ThisNXObject As NXObject = CType(NXObjectManager.Get(ThisNXObjectTag), NXObject)

        TheAttribInfo.Title = ThisTitle

        ufSess.Tag.AskHandleFromTag(ThisInputObjectTag, TheAttribInfo.StringValue)
        TheAttribInfo.StringValue = TheAttribInfo.StringValue.Replace(TheDisplayPartName, "VelmeVikTemp.prt")

        ThisNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)


    End Sub

    Public Sub WriteOneHandleStringInfo_To_NXObject(ByVal ThisNXObject As NXObject, ByVal ThisInputObjectTag As NXOpen.Tag, ByVal ThisTitle As String)

        TheAttribInfo.Title = ThisTitle

        ufSess.Tag.AskHandleFromTag(ThisInputObjectTag, TheAttribInfo.StringValue)
        TheAttribInfo.StringValue = TheAttribInfo.StringValue.Replace(TheDisplayPartName, "VelmeVikTemp.prt")
        ThisNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)


    End Sub

    ''' <summary>
    ''' Deletes the string attributes ThisMainTitle_0 through ThisMainTitle_MaxIndex from the group.
    ''' Missing slots are skipped, so a partly filled list clears without error.
    ''' </summary>
    Public Sub ClearStackDroupNameToTargetGroup(ByVal ThisGroup As NXOpen.Group, ByVal ThisMainTitle As String)
        Dim i As Integer
        For i = 0 To TheAppendStackAttribMaxIndex
            If ThisGroup.HasUserAttribute(ThisMainTitle & "_" & i.ToString(), NXOpen.NXObject.AttributeType.String, -1) Then
                ThisGroup.DeleteUserAttribute(NXOpen.NXObject.AttributeType.String, ThisMainTitle & "_" & i.ToString(), True, NXOpen.Update.Option.Now)
            End If

        Next
    End Sub

    ''' <summary>
    ''' Writes ThisAttribStr into the first slot that is empty or whose stored name no longer finds
    ''' an object in the work part. Slots with the same name, ignoring case, end the call without
    ''' writing. Example: _0 is "A" and an object named A exists, _1 is absent; adding "B" writes
    ''' "B" into _1.
    ''' </summary>
    Public Sub AppendStackDroupNameToTargetGroup(ByVal ThisGroup As NXOpen.Group, ByVal ThisMainTitle As String, ByVal ThisAttribStr As String)
        Dim i As Integer
        Dim Stack_Group_Find As Boolean = False
        Dim Stack_Group_Name As String
        Dim Stack_Tag As Tag = Nothing

        For i = 0 To TheAppendStackAttribMaxIndex
            Stack_Tag = Nothing
            Stack_Group_Find = False
            If ThisGroup.HasUserAttribute(ThisMainTitle & "_" & i.ToString(), NXOpen.NXObject.AttributeType.String, -1) Then
                Stack_Group_Name = ThisGroup.GetUserAttribute(ThisMainTitle & "_" & i.ToString(), NXOpen.NXObject.AttributeType.String, -1).StringValue

                ' The scan stops at the first free or stale slot, so only the slots before it are
                ' compared with ThisAttribStr.
                If (StrComp(Stack_Group_Name, ThisAttribStr, vbTextCompare) = 0) Then

                    Stack_Group_Find = True
                    Exit Sub

                Else
                    ' A slot counts as occupied only while the work part still has an object of
                    ' that name and type code 15. Otherwise the slot is free and gets overwritten
                    ' below.
                    ufSess.Obj.CycleByNameAndType(TheWorkPart.Tag, Stack_Group_Name, 15, False, Stack_Tag)
                    If Stack_Tag <> Nothing Then Stack_Group_Find = True
                End If


            End If


            ' When every slot is occupied by other live names, the loop ends and nothing is
            ' written.
            If Not Stack_Group_Find Then
                TheAttribInfo.Title = ThisMainTitle & "_" & i.ToString()
                TheAttribInfo.StringValue = ThisAttribStr
                ThisGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Exit Sub
            End If

        Next
    End Sub

    ''' <summary>
    ''' Fills ThisReturnGroup with the tags of objects named by the group's slots, in slot order and
    ''' without duplicates. ThisIndex returns the last filled position, or -1 if none resolved. The
    ''' array always has MaxIndex+1 entries; the ones after ThisIndex stay Nothing.
    ''' </summary>
    Public Sub GetStackGroupFromTargetGroup(ByVal ThisGroup As NXOpen.Group, ByVal ThisMainTitle As String, ByRef ThisReturnGroup() As Tag, _
                                            ByRef ThisIndex As Integer)
        Dim i As Integer
        Dim ThisUserAttrib As NXOpen.NXObject.UserAttribute
        Dim ThisAttrib As String
        Dim ThisAttribName As String
        Dim ThisTag As NXOpen.Tag = Nothing
        ThisIndex = -1
        ReDim ThisReturnGroup(TheAppendStackAttribMaxIndex)
        For i = 0 To TheAppendStackAttribMaxIndex
            ThisReturnGroup(i) = Nothing
        Next
        For i = 0 To TheAppendStackAttribMaxIndex
            ThisAttribName = ThisMainTitle & "_" & i.ToString()
            If ThisGroup.HasUserAttribute(ThisAttribName, NXOpen.NXObject.AttributeType.String, -1) Then
                ThisUserAttrib = ThisGroup.GetUserAttribute(ThisAttribName, NXOpen.NXObject.AttributeType.String, -1)
                ThisAttrib = ThisUserAttrib.StringValue
                Try
                    ThisTag = Nothing
                    ufSess.Obj.CycleByNameAndType(TheWorkPart.Tag, ThisAttrib, 15, False, ThisTag)
                    ' The right-hand side uses And, so the duplicate check runs even when no tag
                    ' was found; this is harmless because it compares only filled entries.
                    If ThisTag <> Nothing And Not FindSameGroupInArray(ThisReturnGroup, ThisIndex, ThisTag) Then
                        ThisIndex = ThisIndex + 1
                        ThisReturnGroup(ThisIndex) = ThisTag
                    Else
                        ' A slot whose name no longer resolves, or that repeats an earlier group,
                        ' is reset to The_StackGroup_IniName. Reading therefore also tidies the
                        ' stored list, and a later Append can reuse that slot.
                        TheAttribInfo.Title = ThisAttribName
                        TheAttribInfo.StringValue = The_StackGroup_IniName
                        ThisGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    End If

                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Linear search of entries 0 through ThisIndex for ThisNowTag. A negative ThisIndex means the
    ''' list is empty and gives False.
    ''' </summary>
    Private Function FindSameGroupInArray(ByVal ThisGroupTag() As Tag, ByVal ThisIndex As Integer, ByVal ThisNowTag As Tag) As Boolean
        Dim i As Integer
        Dim ThisReturnValue As Boolean = False
        If ThisIndex < 0 Then
            ThisReturnValue = False
        Else
            For i = 0 To ThisIndex
                If ThisGroupTag(i) = ThisNowTag Then
                    ThisReturnValue = True
                    Exit For
                End If
            Next
        End If
        FindSameGroupInArray = ThisReturnValue
    End Function
    ''' <summary>
    ''' Case-insensitive counterpart of FindSameGroupInArray for strings, searching entries 0
    ''' through ThisIndex.
    ''' </summary>
    Private Function FindSameStrValueInArray(ByVal ThisStrValue() As String, ByVal ThisIndex As Integer, ByVal ThisNowStr As String) As Boolean
        Dim i As Integer
        Dim ThisReturnValue As Boolean = False
        If ThisIndex < 0 Then
            ThisReturnValue = False
        Else
            For i = 0 To ThisIndex
                If StrComp(ThisStrValue(i), ThisNowStr, vbTextCompare) = 0 Then
                    ThisReturnValue = True
                    Exit For
                End If
            Next
        End If
        FindSameStrValueInArray = ThisReturnValue
    End Function

    ''' <summary>
    ''' Joins the first InputCurveCount curves into new non-associative curves, leaving the inputs
    ''' in place. Output tags go to OutCurveTag and their number to OutCurveCont. InputCurveCount
    ''' must be at least 1, because the first curve supplies the seed point.
    ''' </summary>
    Public Sub ConnectCurveAuto_ByNX11(ByVal InputCurveTag() As Tag, ByVal InputCurveCount As Integer, ByVal ThisDistTol As Double, ByVal ThisAngleTol As Double, ByVal ConnectType As Integer, ByRef OutCurveTag() As Tag, ByRef OutCurveCont As Integer)
        '' 0 curve   1  bcurve
        Dim i As Integer
        Dim JoinCurve_Site() As Double = New Double(2) {}
        Dim JoinCurveBuilder1 As JoinCurvesBuilder = Nothing
        JoinCurveBuilder1 = TheWorkPart.Features.CreateJoinCurvesBuilder(nullNXOpen_Features_Feature)

        JoinCurveBuilder1.Section.SetAllowedEntityTypes(Section.AllowTypes.CurvesAndPoints)

        JoinCurveBuilder1.CurveOptions.Associative = False
        JoinCurveBuilder1.CurveOptions.InputCurveOption = CurveOptions.InputCurve.Keep

        JoinCurveBuilder1.DistanceTolerance = ThisDistTol
        JoinCurveBuilder1.Section.DistanceTolerance = ThisDistTol
        ' Chaining tolerance is kept just under the distance tolerance; e.g. a distance tolerance
        ' of 0.01 gives 0.0095.
        JoinCurveBuilder1.Section.ChainingTolerance = 0.95 * ThisDistTol
        JoinCurveBuilder1.AngleTolerance = ThisAngleTol
        JoinCurveBuilder1.Section.AngleTolerance = ThisAngleTol
        JoinCurveBuilder1.OutputCurveType = JoinCurvesBuilder.OutputCurve.Line
        If ConnectType = 1 Then
            JoinCurveBuilder1.OutputCurveType = JoinCurvesBuilder.OutputCurve.BCurve
        End If

        Dim ThisArraySum As Integer = InputCurveCount - 1

        ' A tag that does not resolve to a Curve makes this cast throw before the builder's try
        ' block, so the builder is not destroyed in that case.
        Dim ThisCurSorc(ThisArraySum) As IBaseCurve

        For i = 0 To ThisArraySum
            ThisCurSorc(i) = CType(NXObjectManager.Get(InputCurveTag(i)), Curve)
        Next

        ' curveDumbRulePublic is module-level, so each call replaces the rule left by the previous
        ' one.
        curveDumbRulePublic = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(ThisCurSorc)

        JoinCurveBuilder1.Section.AllowSelfIntersection(True)
        Dim abcd(0) As SelectionIntentRule
        abcd(0) = curveDumbRulePublic
        Dim nullNXObject As NXObject = Nothing

        ' The point AskCurvePt returns for parameter 0.0 on the first input curve is given to the
        ' section as its seed point.
        Call AskCurvePt(InputCurveTag(0), 0.0, JoinCurve_Site)
        Dim dd1 As Point3d = New Point3d()
        dd1.X = JoinCurve_Site(0)
        dd1.Y = JoinCurve_Site(1)
        dd1.Z = JoinCurve_Site(2)

        Try
        ' Exceptions from AddToSection, like those from Commit, reach the caller after the Finally
        ' block has destroyed the builder.
        JoinCurveBuilder1.Section.AddToSection(abcd, nullNXObject, nullNXObject, _
                nullNXObject, dd1, NXOpen.Section.Mode.Create, False)

        Dim Nx11Objs() As NXOpen.NXObject
        Dim ThisNx11Tag As Tag
        ' Commit sits outside the inner Try, so its exceptions reach the caller.
        JoinCurveBuilder1.Commit()
        Try
            Nx11Objs = JoinCurveBuilder1.GetCommittedObjects()
            OutCurveCont = Nx11Objs.Length
            ThisArraySum = OutCurveCont - 1
            ' When the commit yields no objects, the input tags are returned unchanged, so the
            ' caller still gets a usable list of the same count.
            If ThisArraySum >= 0 Then
                ReDim OutCurveTag(ThisArraySum)
                For i = 0 To ThisArraySum
                    ThisNx11Tag = Nx11Objs(i).Tag
                    OutCurveTag(i) = ThisNx11Tag
                Next
            Else
                OutCurveCont = InputCurveCount
                ThisArraySum = InputCurveCount - 1
                ReDim OutCurveTag(ThisArraySum)
                For i = 0 To ThisArraySum
                    OutCurveTag(i) = InputCurveTag(i)
                Next
            End If
        Catch ex As Exception

        End Try

        Finally
        ' Runs on every exit from the outer Try, including when AddToSection or Commit throws.
        JoinCurveBuilder1.Destroy()
        End Try
    End Sub

End Module
