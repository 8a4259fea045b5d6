' Projects curves onto faces along a vector, chains curves whose free ends meet within a tolerance
' at a tangent-compatible angle, joins each chain into new curves, and averages sampled curve
' points into a centre and angle. The projection routines return the projected curves either in
' the module-level TheProjCurveTextTag/TheProjCurveTextIndex pair or in caller arrays.
' ConnectTanCurves reads module-level colour flags and update settings, adds join failures to the
' shared JoinedErrorPt accumulators, and replaces its caller's tag array in place. Because of
' Option Compare Text, string comparisons such as the one against "Text" ignore case.
Option Compare Text
Imports NXOpen
Imports System.Math
Imports System.Array
Partial Module UG_Curve

    ''' <summary>
    ''' Projects the given curves onto the given faces, dissolves the result group, and leaves the
    ''' projected curve tags in the module-level TheProjCurveTextTag, with TheProjCurveTextIndex
    ''' holding the last valid index, or -1 after any failure.
    ''' </summary>
    Public Sub CreateProjectCurveText1(ByRef ThisCurveTag() As NXOpen.Tag, ByVal ProjFaceTag() As NXOpen.Tag)
        Dim TheProjCurveTextProjCurve As NXOpen.Tag = NXOpen.Tag.Null

        Dim v() As Double = New Double(2) {}
        Dim CurveNum As Integer
        Dim FaceNum As Integer

        CurveNum = ThisCurveTag.Length
        FaceNum = ProjFaceTag.Length

        ' The vector is set in WCS as (0,0,-1) and passed to MapVectWCS_to_ACS, and the projection
        ' reads the three values back from v after that call.
        v(0) = 0
        v(1) = 0
        v(2) = -1
        Call MapVectWCS_to_ACS(v)

        Dim thisprojsetting1 As NXOpen.UF.UFCurve.Proj1 = New NXOpen.UF.UFCurve.Proj1
        thisprojsetting1.proj_data.proj_type = 3
        thisprojsetting1.proj_data.proj_vec = New Double(2) {}
        thisprojsetting1.proj_data.proj_vec(0) = v(0)
        thisprojsetting1.proj_data.proj_vec(1) = v(1)
        thisprojsetting1.proj_data.proj_vec(2) = v(2)
        thisprojsetting1.proj_data.multiplicity = 2
        thisprojsetting1.join_type = CType(1, NXOpen.UF.UFCurve.JoinTypes)
        thisprojsetting1.curve_fit_data.curve_fit_method = 0
        thisprojsetting1.x_vector_tag = NXOpen.Tag.Null
        thisprojsetting1.proj_vector = NXOpen.Tag.Null

        ' Setting -1 before the Try means callers see an empty result if anything below throws.
        ReDim TheProjCurveTextTag(CurveNum)
        TheProjCurveTextIndex = -1
        Try
            Call ufSess.Curve.CreateProjCurves1(CurveNum, ThisCurveTag, FaceNum, ProjFaceTag, 1, thisprojsetting1, TheProjCurveTextProjCurve)
            ' AskGroupData replaces the array with the group's members and returns their count
            ' rather than a last index. Ungrouping leaves the member curves in the part while
            ' removing the group object.
            Call ufSess.Group.AskGroupData(TheProjCurveTextProjCurve, TheProjCurveTextTag, TheProjCurveTextIndex)
            Call ufSess.Group.UngroupAll(TheProjCurveTextProjCurve)

            ' Converts the count to a last index, so a group of 5 curves gives 4 and the loop
            ' covers indices 0 to 4.
            TheProjCurveTextIndex = TheProjCurveTextIndex - 1

            Dim thisdisp As NXOpen.UF.UFObj.DispProps
            ' The layer of the first input curve is applied to every projected curve, so the input
            ' array must hold at least one tag. An empty array raises an exception that the Catch
            ' turns into an index of -1.
            Call ufSess.Obj.AskDisplayProperties(ThisCurveTag(0), thisdisp)

            Dim ThisLayer As Integer = thisdisp.layer

            For i As Integer = 0 To TheProjCurveTextIndex
                ' Text3DColorUseParent selects between the two module-level colours, and each
                ' projected curve also gets the fixed name "ProjTextCurve".
                If Text3DColorUseParent Then
                    Call ufSess.Obj.SetColor(TheProjCurveTextTag(i), TheTextColor)
                Else
                    Call ufSess.Obj.SetColor(TheProjCurveTextTag(i), The3DFaceTextColor)
                End If
                Call ufSess.Obj.SetName(TheProjCurveTextTag(i), "ProjTextCurve")
                Call ufSess.Obj.SetLayer(TheProjCurveTextTag(i), ThisLayer)
            Next

            ' Trims the array to exactly TheProjCurveTextIndex + 1 entries so its length matches
            ' the count.
            ReDim Preserve TheProjCurveTextTag(TheProjCurveTextIndex)

            Exit Sub
        Catch ex As Exception
            Call MsgBox(ex.ToString)
            ' Any failure shows the exception text and reports no curves, even if some projected
            ' curves were already created.
            TheProjCurveTextIndex = -1
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same projection setup as the overload above but leaves colour, name and layer
    ''' untouched, and returns the group members through OutPutCurve with OutPuCurveNum as a count,
    ''' not a last index.
    ''' </summary>
    Public Sub CreateProjectCurveText1(ByRef ThisCurveTag() As NXOpen.Tag, ByVal ProjFaceTag() As NXOpen.Tag, ByRef OutPutCurve() As NXOpen.Tag, ByRef OutPuCurveNum As Integer)
        Dim TheProjCurveTextProjCurve As NXOpen.Tag = NXOpen.Tag.Null

        Dim v() As Double = New Double(2) {}
        Dim CurveNum As Integer
        Dim FaceNum As Integer

        CurveNum = ThisCurveTag.Length
        FaceNum = ProjFaceTag.Length

        v(0) = 0
        v(1) = 0
        v(2) = -1
        Call MapVectWCS_to_ACS(v)
        OutPuCurveNum = 0

        Dim thisprojsetting1 As NXOpen.UF.UFCurve.Proj1 = New NXOpen.UF.UFCurve.Proj1
        thisprojsetting1.proj_data.proj_type = 3
        thisprojsetting1.proj_data.proj_vec = New Double(2) {}
        thisprojsetting1.proj_data.proj_vec(0) = v(0)
        thisprojsetting1.proj_data.proj_vec(1) = v(1)
        thisprojsetting1.proj_data.proj_vec(2) = v(2)
        thisprojsetting1.proj_data.multiplicity = 2
        thisprojsetting1.join_type = CType(1, NXOpen.UF.UFCurve.JoinTypes)
        Try
            Call ufSess.Curve.CreateProjCurves1(CurveNum, ThisCurveTag, FaceNum, ProjFaceTag, 1, thisprojsetting1, TheProjCurveTextProjCurve)
            Call ufSess.Group.AskGroupData(TheProjCurveTextProjCurve, OutPutCurve, OutPuCurveNum)
            Call ufSess.Group.UngroupAll(TheProjCurveTextProjCurve)
            Exit Sub
        Catch ex As Exception
            Call MsgBox(ex.ToString)
            ' On failure the count is 0. OutPutCurve is not cleared, so callers should rely only
            ' on the count.
            OutPuCurveNum = 0
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Takes CurveTag(0..TagIndex), grows a chain from a seed curve by attaching any curve whose
    ''' start or end lies within ConnectDistTolerance of the chain's free start or end and passes
    ''' the TanAngle test, then joins each finished chain with AutoJoinCurves. A curve with no
    ''' neighbour is passed through TransformObjects on its own. On return CurveTag holds only the
    ''' new curves and TagIndex their last index.
    ''' </summary>
    Public Sub ConnectTanCurves(ByRef CurveTag() As NXOpen.Tag, ByRef TagIndex As Integer, ByVal TanAngle As Double, ByVal ConnectAngleTolerance As Double, ByVal ConnectDistTolerance As Double, ByVal DeleteInputCurves As Boolean, ByVal JoinTypeNew As Integer, ByVal AutoSmooth As Boolean, ByVal CurveLenValid As Boolean)
        ' TagIndex is a last index, so -1 means no curves and nothing is done.
        If TagIndex <= -1 Then
            Exit Sub
        End If

        Dim CurveNum As Integer
        Dim i As Integer
        Dim k As Integer
        Dim NewCurveTag() As NXOpen.Tag = Nothing
        Dim NewCurveNum As Integer = 0
        Dim OutputCurve() As NXOpen.Tag = Nothing
        Dim j As Integer = 0
        Dim ThisCurveStartPt(2) As Double
        Dim ThisCurveEndPt(2) As Double
        Dim ThisCurveStartDir(2) As Double
        Dim ThisCurveEndDir(2) As Double
        Dim NextCurveStartPt(2) As Double
        Dim NextCurveStartDir(2) As Double
        Dim CurveNormal(2) As Double
        Dim CurveBinormal(2) As Double
        Dim ConnectCurveTag() As NXOpen.Tag = Nothing
        Dim ConnectedIndex As Integer = -1
        Dim HasFoundConnected As Boolean = False

        ' CurveTag(0) is always the current seed and CurveTag(1..CurveNum) the curves still to be
        ' tested. Removed curves are overwritten by the last live entry, so the order of CurveTag
        ' changes as the loop runs.
        CurveNum = TagIndex
        ' NewCurveTag gets 100 spare slots beyond the input count because one chain can join into
        ' several output curves.
        NewCurveTag = New NXOpen.Tag(TagIndex + 100) {}
        ConnectCurveTag = New NXOpen.Tag(TagIndex + 100) {}
        OutputCurve = New NXOpen.Tag(TagIndex) {}

        Dim A1 As Double
        Dim A2 As Double

        Dim TransObjNum As Integer = 1
        Dim TransMoveOrCopy As Integer = 2
        Dim TransDestLayer As Integer = 0
        Dim TransTraceCurves As Integer = 2
        Dim ThisTransMatrix(11) As Double
        Dim ThisTransTag As NXOpen.Tag = NXOpen.Tag.Null
        Dim TransStatus As Integer = 0
        Dim ArrayDim(2) As Double
        Dim ThisNewCsysTag() As NXOpen.Tag = New NXOpen.Tag(0) {}

        Dim ThisCurveIsLine As Boolean = False
        Dim ThisCurveIsLine1 As Boolean = False
        Dim ArcLen As Double = 0
        Dim ThisType As Integer = 0, ThisSubType As Integer = 0
        Dim NextCurveEndPt(2) As Double

        ' DispFit holds the display properties of the current chain's seed. Those properties are
        ' copied onto that chain's outputs before DispFit is re-read for the next seed.
        Dim DispFit As NXOpen.UF.UFObj.DispProps = New NXOpen.UF.UFObj.DispProps
        Call ufSess.Obj.AskDisplayProperties(CurveTag(0), DispFit)

        ' The modelling tolerances are replaced by the connect tolerances for the whole run, and
        ' the Finally block restores the saved values even after Exit Sub or an exception.
        Dim PlaneToler As Double, AngleToler As Double
        Call ufSess.Modl.AskDistanceTolerance(PlaneToler)
        Call ufSess.Modl.AskAngleTolerance(AngleToler)

        Call ufSess.Modl.SetDistanceTolerance(ConnectDistTolerance)
        Call ufSess.Modl.SetAngleTolerance(ConnectAngleTolerance)

        ' If the first curve carries the string user attribute read below, its value is copied
        ' onto every output. Because comparison here ignores case, a stored value of "text" counts
        ' as "Text" and is not copied.
        Dim ThisCurveIsRGroup As String = "Text"

        If Update_ReplaceFirst Then
            Dim ThisCurve As NXOpen.Curve = NXOpen.Utilities.NXObjectManager.Get(CurveTag(0))
            If ThisCurve.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXOpen.NXObject.AttributeType.String, -1) Then
                ThisCurveIsRGroup = ThisCurve.GetUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXOpen.NXObject.AttributeType.String, -1).StringValue
            End If
        End If

        ArrayDim(0) = 0
        ArrayDim(1) = 0
        ArrayDim(2) = 0

        ' A zero offset builds a translation matrix, which TransformObjects later applies to
        ' single unchained curves.
        Call ufSess.Trns.CreateTranslationMatrix(ArrayDim, ThisTransMatrix)
        ' The objects to delete are collected before the loop, because the swap removals and the
        ' final copy-back overwrite CurveTag.
        Dim DeleteObject() As NXOpen.NXObject = New NXOpen.NXObject(TagIndex) {}
        If DeleteInputCurves Then
            For i = 0 To TagIndex
                DeleteObject(i) = NXOpen.Utilities.NXObjectManager.Get(CurveTag(i))
            Next
        End If
        Call ufSess.Modl.AskCurveProps(CurveTag(0), 0.0, ThisCurveStartPt, ThisCurveStartDir, CurveNormal, CurveBinormal, A1, A2)
        Call ufSess.Modl.AskCurveProps(CurveTag(0), 1.0, ThisCurveEndPt, ThisCurveEndDir, CurveNormal, CurveBinormal, A1, A2)
        ' The end tangent is negated so that both stored free-end directions point back into the
        ' chain. A tangent continuation then shows up as a candidate direction opposite to the
        ' stored one.
        ThisCurveEndDir(0) = -ThisCurveEndDir(0)
        ThisCurveEndDir(1) = -ThisCurveEndDir(1)
        ThisCurveEndDir(2) = -ThisCurveEndDir(2)
        ConnectCurveTag(0) = CurveTag(0)
        ' With CurveLenValid set, a line whose end points are farther apart than
        ' CurveThinkToLineLen, or any other curve longer than CurveThinkToArcLen, is flagged. A
        ' flagged seed or candidate never passes the chaining tests, so a flagged seed always
        ' leaves on its own.
        If CurveLenValid Then
            Call ufSess.Obj.AskTypeAndSubtype(ConnectCurveTag(0), ThisType, ThisSubType)
            If ThisType = UFConstants.UF_line_type Then
                If AskTwoPointDistance(ThisCurveStartPt, ThisCurveEndPt) > CurveThinkToLineLen Then
                    ThisCurveIsLine = True
                End If
            Else
                Call ufSess.Curve.AskArcLength(ConnectCurveTag(0), 0.0, 1.0, NXOpen.UF.ModlUnits.ModlUnitsPart, ArcLen)
                If ArcLen > CurveThinkToArcLen Then
                    ThisCurveIsLine = True
                End If
            End If
        End If

        Try
            ConnectedIndex = -1
            ' The loop stops once only CurveTag(0) is left. That last seed, with any neighbours
            ' already gathered for it, is finished after the loop.
            While CurveNum >= 1
                HasFoundConnected = False
                ' After a match, CurveNum changes and Exit For restarts the scan from index 1
                ' against the chain's updated free ends.
                For i = 1 To CurveNum
                    Call ufSess.Modl.AskCurveProps(CurveTag(i), 0.0, NextCurveStartPt, NextCurveStartDir, CurveNormal, CurveBinormal, A1, A2)

                    ThisCurveIsLine1 = False
                    If CurveLenValid Then
                        Call ufSess.Obj.AskTypeAndSubtype(CurveTag(i), ThisType, ThisSubType)
                        If ThisType = UFConstants.UF_line_type Then
                            ' Only lines read their end point here. Their tangent is the same at
                            ' both ends, so overwriting NextCurveStartDir does not change the
                            ' start-direction tests.
                            Call ufSess.Modl.AskCurveProps(CurveTag(i), 1.0, NextCurveEndPt, NextCurveStartDir, CurveNormal, CurveBinormal, A1, A2)
                            If AskTwoPointDistance(NextCurveStartPt, NextCurveEndPt) > CurveThinkToLineLen Then
                                ThisCurveIsLine1 = True
                            End If
                        Else
                            Call ufSess.Curve.AskArcLength(CurveTag(i), 0.0, 1.0, NXOpen.UF.ModlUnits.ModlUnitsPart, ArcLen)
                            If ArcLen > CurveThinkToArcLen Then
                                ThisCurveIsLine1 = True
                            End If
                        End If
                    End If

                    ' Four cases are tried in turn: candidate start against chain start, candidate
                    ' start against chain end, and then candidate end against each. Two joined
                    ' ends whose inward directions are exactly opposite give the largest angle, so
                    ' TanAngle is a minimum that sharp corners fail.
                    If DistOfTwoPt(NextCurveStartPt, ThisCurveStartPt) <= ConnectDistTolerance AndAlso VectAngle(ThisCurveStartDir, NextCurveStartDir) >= TanAngle AndAlso Not ThisCurveIsLine AndAlso Not ThisCurveIsLine1 Then
                        ConnectedIndex = ConnectedIndex + 1
                        ConnectCurveTag(ConnectedIndex) = CurveTag(i)

                        ' The candidate's far end, at parameter 1, becomes the chain's new free
                        ' start. Its tangent is negated so it points back into the chain.
                        Call ufSess.Modl.AskCurveProps(CurveTag(i), 1.0, ThisCurveStartPt, ThisCurveStartDir, CurveNormal, CurveBinormal, A1, A2)
                        ThisCurveStartDir(0) = -ThisCurveStartDir(0)
                        ThisCurveStartDir(1) = -ThisCurveStartDir(1)
                        ThisCurveStartDir(2) = -ThisCurveStartDir(2)
                        HasFoundConnected = True
                        '此曲线与其它曲线连接
                        CurveTag(i) = CurveTag(CurveNum)
                        CurveNum = CurveNum - 1
                        Exit For
                    End If
                    ' A match at the chain end moves the free end to the candidate's parameter-1
                    ' end, again with an inward-pointing direction.
                    If DistOfTwoPt(NextCurveStartPt, ThisCurveEndPt) <= ConnectDistTolerance AndAlso VectAngle(ThisCurveEndDir, NextCurveStartDir) >= TanAngle AndAlso Not ThisCurveIsLine AndAlso Not ThisCurveIsLine1 Then
                        ConnectedIndex = ConnectedIndex + 1
                        ConnectCurveTag(ConnectedIndex) = CurveTag(i)
                        Call ufSess.Modl.AskCurveProps(CurveTag(i), 1.0, ThisCurveEndPt, ThisCurveEndDir, CurveNormal, CurveBinormal, A1, A2)
                        ThisCurveEndDir(0) = -ThisCurveEndDir(0)
                        ThisCurveEndDir(1) = -ThisCurveEndDir(1)
                        ThisCurveEndDir(2) = -ThisCurveEndDir(2)
                        HasFoundConnected = True
                        '此曲线与其它曲线连接
                        CurveTag(i) = CurveTag(CurveNum)
                        CurveNum = CurveNum - 1
                        Exit For
                    End If

                    ' Reuses the start-point variables for the candidate's end at parameter 1,
                    ' negated so that the same two comparisons test the reversed candidate.
                    Call ufSess.Modl.AskCurveProps(CurveTag(i), 1.0, NextCurveStartPt, NextCurveStartDir, CurveNormal, CurveBinormal, A1, A2)
                    NextCurveStartDir(0) = -NextCurveStartDir(0)
                    NextCurveStartDir(1) = -NextCurveStartDir(1)
                    NextCurveStartDir(2) = -NextCurveStartDir(2)

                    If DistOfTwoPt(NextCurveStartPt, ThisCurveStartPt) <= ConnectDistTolerance AndAlso VectAngle(ThisCurveStartDir, NextCurveStartDir) >= TanAngle AndAlso Not ThisCurveIsLine AndAlso Not ThisCurveIsLine1 Then
                        ConnectedIndex = ConnectedIndex + 1
                        ConnectCurveTag(ConnectedIndex) = CurveTag(i)

                        ' When the candidate touches through its end, its start at parameter 0
                        ' becomes the new free end. The tangent there already points into the
                        ' candidate, so it is not negated.
                        Call ufSess.Modl.AskCurveProps(CurveTag(i), 0.0, ThisCurveStartPt, ThisCurveStartDir, CurveNormal, CurveBinormal, A1, A2)
                        HasFoundConnected = True
                        '此曲线与其它曲线连接
                        CurveTag(i) = CurveTag(CurveNum)
                        CurveNum = CurveNum - 1
                        Exit For
                    End If
                    If DistOfTwoPt(NextCurveStartPt, ThisCurveEndPt) <= ConnectDistTolerance AndAlso VectAngle(ThisCurveEndDir, NextCurveStartDir) >= TanAngle AndAlso Not ThisCurveIsLine AndAlso Not ThisCurveIsLine1 Then
                        ConnectedIndex = ConnectedIndex + 1
                        ConnectCurveTag(ConnectedIndex) = CurveTag(i)

                        Call ufSess.Modl.AskCurveProps(CurveTag(i), 0.0, ThisCurveEndPt, ThisCurveEndDir, CurveNormal, CurveBinormal, A1, A2)
                        HasFoundConnected = True
                        '此曲线与其它曲线连接
                        CurveTag(i) = CurveTag(CurveNum)
                        CurveNum = CurveNum - 1
                        Exit For
                    End If
                Next

                Try
                    ' No candidate matched in this pass, so the current chain is complete. With at
                    ' least one neighbour it is joined, otherwise the seed leaves alone.
                    If Not HasFoundConnected Then
                        If ConnectedIndex >= 0 Then
                            ConnectedIndex = ConnectedIndex + 1

                            ' The seed is stored last, after all gathered neighbours, and then
                            ' removed from the pool by the same swap used for candidates.
                            ConnectCurveTag(ConnectedIndex) = CurveTag(0)

                            CurveTag(0) = CurveTag(CurveNum)

                            CurveNum = CurveNum - 1

                            ' The array is trimmed so AutoJoinCurves gets exactly ConnectedIndex +
                            ' 1 tags. j is reset so that a failed join adds no outputs.
                            ReDim Preserve ConnectCurveTag(ConnectedIndex)
                            j = 0
                            Try
                                Call ufSess.Curve.AutoJoinCurves(ConnectCurveTag, ConnectedIndex + 1, JoinTypeNew, OutputCurve, j)
                            Catch ex As Exception
                                ' For a failed join, the point at parameter 0.5 of each chain
                                ' member is appended after JoinedErrorNum and tagged with the
                                ' failure's ordinal. For example, with JoinedErrorNum 3 and four
                                ' members, entries 4 to 7 are written and JoinedErrorNum becomes
                                ' 7.
                                JoinedCurveErrorOccur = True
                                JoinedCurveErrorOccurNum = JoinedCurveErrorOccurNum + 1

                                Dim ThisArray() As Double = New Double(2) {}
                                For i1 As Integer = 0 To ConnectedIndex
                                    Call AskCurvePt(ConnectCurveTag(i1), 0.5, ThisArray)
                                    JoinedErrorPt(JoinedErrorNum + i1 + 1).xThis = ThisArray(0)
                                    JoinedErrorPt(JoinedErrorNum + i1 + 1).yThis = ThisArray(1)
                                    JoinedErrorPt(JoinedErrorNum + i1 + 1).zThis = ThisArray(2)
                                    JoinedErrorPt(JoinedErrorNum + i1 + 1).Index = JoinedCurveErrorOccurNum
                                Next
                                JoinedErrorNum = JoinedErrorNum + ConnectedIndex + 1
                            End Try

                            ' Restores ConnectCurveTag to full size for the next chain, because
                            ' the trim above may have shrunk it.
                            ReDim ConnectCurveTag(TagIndex)
                            ConnectedIndex = -1

                            ' The curve swapped into slot 0 becomes the next seed. Its free ends,
                            ' inward directions and long-curve flag are recomputed exactly as for
                            ' the first seed.
                            Call ufSess.Modl.AskCurveProps(CurveTag(0), 0.0, ThisCurveStartPt, ThisCurveStartDir, CurveNormal, CurveBinormal, A1, A2)
                            Call ufSess.Modl.AskCurveProps(CurveTag(0), 1.0, ThisCurveEndPt, ThisCurveEndDir, CurveNormal, CurveBinormal, A1, A2)
                            ThisCurveEndDir(0) = -ThisCurveEndDir(0)
                            ThisCurveEndDir(1) = -ThisCurveEndDir(1)
                            ThisCurveEndDir(2) = -ThisCurveEndDir(2)

                            ThisCurveIsLine = False

                            If CurveLenValid Then
                                Call ufSess.Obj.AskTypeAndSubtype(CurveTag(0), ThisType, ThisSubType)
                                If ThisType = UFConstants.UF_line_type Then
                                    If AskTwoPointDistance(ThisCurveStartPt, ThisCurveEndPt) > CurveThinkToLineLen Then
                                        ThisCurveIsLine = True
                                    End If
                                Else
                                    Call ufSess.Curve.AskArcLength(CurveTag(0), 0.0, 1.0, NXOpen.UF.ModlUnits.ModlUnitsPart, ArcLen)
                                    If ArcLen > CurveThinkToArcLen Then
                                        ThisCurveIsLine = True
                                    End If
                                End If
                            End If

                            ' Every curve returned by the join is optionally smoothed, appended to
                            ' NewCurveTag at NewCurveNum, and given the seed's colour or
                            ' The3DFaceTextColor, plus the seed's font and layer.
                            For k = 0 To j - 1
                                If AutoSmooth Then
                                    SmoothSingleSpline(OutputCurve(k))
                                End If
                                NewCurveTag(NewCurveNum + k) = OutputCurve(k)

                                If Text3DColorUseParent Then
                                    Call ufSess.Obj.SetColor(OutputCurve(k), DispFit.color)
                                Else
                                    Call ufSess.Obj.SetColor(OutputCurve(k), The3DFaceTextColor)
                                End If

                                Call ufSess.Obj.SetFont(OutputCurve(k), DispFit.font)
                                Call ufSess.Obj.SetLayer(OutputCurve(k), DispFit.layer)

                                ' The attribute is written only when Update_ReplaceFirst is set
                                ' and the first curve's value differs from "Text". TheAttribInfo
                                ' is shared module state, and its StringValue is overwritten here.
                                If Update_ReplaceFirst And ThisCurveIsRGroup <> "Text" Then
                                    TheAttribInfo.StringValue = ThisCurveIsRGroup
                                    Dim ThisCurve As NXOpen.Curve = NXOpen.Utilities.NXObjectManager.Get(OutputCurve(k))
                                    Call ThisCurve.SetUserAttribute(TheAttribInfo, CType(1, NXOpen.Update.Option))
                                End If
                            Next
                            NewCurveNum = NewCurveNum + j
                            ' Read after the outputs are styled, so the next chain takes its
                            ' display properties from its own seed.
                            Call ufSess.Obj.AskDisplayProperties(CurveTag(0), DispFit)
                        Else
                            ' A seed with no neighbour is handled as a one-element chain. The tag
                            ' returned in ThisNewCsysTag(0) from the zero translation becomes its
                            ' single output.
                            ConnectedIndex = 0
                            ConnectCurveTag(0) = CurveTag(0)

                            ReDim Preserve ConnectCurveTag(0)
                            Try
                                Call ufSess.Trns.TransformObjects(ThisTransMatrix, ConnectCurveTag, TransObjNum, TransMoveOrCopy, TransDestLayer, TransTraceCurves, ThisNewCsysTag, ThisTransTag, TransStatus)
                            Catch ex As Exception
                                '这个曲线创建无效。
                            End Try

                            ReDim OutputCurve(0)
                            j = 1
                            OutputCurve(0) = ThisNewCsysTag(0)

                            CurveTag(0) = CurveTag(CurveNum)

                            CurveNum = CurveNum - 1

                            ReDim ConnectCurveTag(TagIndex)
                            ConnectedIndex = -1

                            For k = 0 To j - 1
                                NewCurveTag(NewCurveNum + k) = OutputCurve(k)

                                If Text3DColorUseParent Then
                                    Call ufSess.Obj.SetColor(OutputCurve(k), DispFit.color)
                                Else
                                    Call ufSess.Obj.SetColor(OutputCurve(k), The3DFaceTextColor)
                                End If

                                Call ufSess.Obj.SetFont(OutputCurve(k), DispFit.font)
                                Call ufSess.Obj.SetLayer(OutputCurve(k), DispFit.layer)

                                If Update_ReplaceFirst And ThisCurveIsRGroup <> "Text" Then
                                    TheAttribInfo.StringValue = ThisCurveIsRGroup
                                    Dim ThisCurve As NXOpen.Curve = NXOpen.Utilities.NXObjectManager.Get(OutputCurve(k))
                                    Call ThisCurve.SetUserAttribute(TheAttribInfo, CType(1, NXOpen.Update.Option))
                                End If
                            Next
                            NewCurveNum = NewCurveNum + j
                            Call ufSess.Obj.AskDisplayProperties(CurveTag(0), DispFit)
                            ' OutputCurve was shrunk to one slot for this case and is resized back
                            ' to the input size before the next join.
                            ReDim OutputCurve(TagIndex)

                            Call ufSess.Modl.AskCurveProps(CurveTag(0), 0.0, ThisCurveStartPt, ThisCurveStartDir, CurveNormal, CurveBinormal, A1, A2)
                            Call ufSess.Modl.AskCurveProps(CurveTag(0), 1.0, ThisCurveEndPt, ThisCurveEndDir, CurveNormal, CurveBinormal, A1, A2)
                            ThisCurveEndDir(0) = -ThisCurveEndDir(0)
                            ThisCurveEndDir(1) = -ThisCurveEndDir(1)
                            ThisCurveEndDir(2) = -ThisCurveEndDir(2)

                            ThisCurveIsLine = False

                            If CurveLenValid Then
                                Call ufSess.Obj.AskTypeAndSubtype(CurveTag(0), ThisType, ThisSubType)
                                If ThisType = UFConstants.UF_line_type Then
                                    If AskTwoPointDistance(ThisCurveStartPt, ThisCurveEndPt) > CurveThinkToLineLen Then
                                        ThisCurveIsLine = True
                                    End If
                                Else
                                    Call ufSess.Curve.AskArcLength(CurveTag(0), 0.0, 1.0, NXOpen.UF.ModlUnits.ModlUnitsPart, ArcLen)
                                    If ArcLen > CurveThinkToArcLen Then
                                        ThisCurveIsLine = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' Any failure while closing a chain stops the loop and cancels deletion of the
                    ' inputs. The chain state is still finished by the code after the loop.
                    ProgramRunContinue = False
                    DeleteInputCurves = False
                    Exit While
                End Try
            End While

            ' Finishes the last seed in the same two ways as inside the loop: join it with its
            ' gathered neighbours, or pass it alone through the transform.
            If ConnectedIndex >= 0 Then
                ConnectedIndex = ConnectedIndex + 1

                ConnectCurveTag(ConnectedIndex) = CurveTag(0)

                ReDim Preserve ConnectCurveTag(ConnectedIndex)

                j = 0
                Try
                    Call ufSess.Curve.AutoJoinCurves(ConnectCurveTag, ConnectedIndex + 1, JoinTypeNew, OutputCurve, j)
                Catch ex As Exception
                    JoinedCurveErrorOccur = True
                    JoinedCurveErrorOccurNum = JoinedCurveErrorOccurNum + 1

                    Dim ThisArray() As Double = New Double(2) {}
                    For i1 As Integer = 0 To ConnectedIndex
                        Call AskCurvePt(ConnectCurveTag(i1), 0.5, ThisArray)
                        JoinedErrorPt(JoinedErrorNum + i1 + 1).xThis = ThisArray(0)
                        JoinedErrorPt(JoinedErrorNum + i1 + 1).yThis = ThisArray(1)
                        JoinedErrorPt(JoinedErrorNum + i1 + 1).zThis = ThisArray(2)
                        JoinedErrorPt(JoinedErrorNum + i1 + 1).Index = JoinedCurveErrorOccurNum
                    Next
                    JoinedErrorNum = JoinedErrorNum + ConnectedIndex + 1
                End Try

                ConnectedIndex = -1

                For k = 0 To j - 1
                    If AutoSmooth Then
                        SmoothSingleSpline(OutputCurve(k))
                    End If

                    NewCurveTag(NewCurveNum + k) = OutputCurve(k)

                    If Text3DColorUseParent Then
                        Call ufSess.Obj.SetColor(OutputCurve(k), DispFit.color)
                    Else
                        Call ufSess.Obj.SetColor(OutputCurve(k), The3DFaceTextColor)
                    End If

                    Call ufSess.Obj.SetFont(OutputCurve(k), DispFit.font)
                    Call ufSess.Obj.SetLayer(OutputCurve(k), DispFit.layer)

                    If Update_ReplaceFirst And ThisCurveIsRGroup <> "Text" Then
                        TheAttribInfo.StringValue = ThisCurveIsRGroup
                        Dim ThisCurve As NXOpen.Curve = NXOpen.Utilities.NXObjectManager.Get(OutputCurve(k))
                        Call ThisCurve.SetUserAttribute(TheAttribInfo, CType(1, NXOpen.Update.Option))
                    End If
                Next
                NewCurveNum = NewCurveNum + j
            Else
                ' Also covers a single input curve (TagIndex 0): the loop never runs and that
                ' curve goes straight through the transform.
                ConnectedIndex = 0
                ConnectCurveTag(0) = CurveTag(0)

                ReDim Preserve ConnectCurveTag(0)
                Try
                    Call ufSess.Trns.TransformObjects(ThisTransMatrix, ConnectCurveTag, TransObjNum, TransMoveOrCopy, TransDestLayer, TransTraceCurves, ThisNewCsysTag, ThisTransTag, TransStatus)
                Catch ex As Exception
                    '这个曲线创建无效。
                End Try

                ReDim OutputCurve(0)
                j = 1
                OutputCurve(0) = ThisNewCsysTag(0)
                ConnectedIndex = -1

                For k = 0 To j - 1
                    NewCurveTag(NewCurveNum + k) = OutputCurve(k)

                    If Text3DColorUseParent Then
                        Call ufSess.Obj.SetColor(OutputCurve(k), DispFit.color)
                    Else
                        Call ufSess.Obj.SetColor(OutputCurve(k), The3DFaceTextColor)
                    End If

                    Call ufSess.Obj.SetFont(OutputCurve(k), DispFit.font)
                    Call ufSess.Obj.SetLayer(OutputCurve(k), DispFit.layer)

                    If Update_ReplaceFirst And ThisCurveIsRGroup <> "Text" Then
                        TheAttribInfo.StringValue = ThisCurveIsRGroup
                        Dim ThisCurve As NXOpen.Curve = NXOpen.Utilities.NXObjectManager.Get(OutputCurve(k))
                        Call ThisCurve.SetUserAttribute(TheAttribInfo, CType(1, NXOpen.Update.Option))
                    End If
                Next
                NewCurveNum = NewCurveNum + j
            End If

            ' NewCurveNum was a count and becomes a last index here. Three chains joined into one
            ' curve each, for example, give 3, then TagIndex 2.
            NewCurveNum = NewCurveNum - 1

            TagIndex = NewCurveNum
            ' The caller's array is overwritten with the new tags and trimmed, so the original
            ' input tags are no longer reachable through CurveTag.
            For i = 0 To NewCurveNum
                CurveTag(i) = NewCurveTag(i)
            Next
            ReDim Preserve CurveTag(NewCurveNum)

            If DeleteInputCurves Then
                Try
                    ' Deletion of the input curves is queued under an invisible undo mark and
                    ' applied by DoUpdate.
                    TheSess.UpdateManager.InterpartDelay = True
                    Dim myMark As NXOpen.Session.UndoMarkId = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Invisible, "Delete1")
                    TheSess.UpdateManager.AddObjectsToDeleteList(DeleteObject)
                    TheSess.UpdateManager.DoUpdate(myMark)
                Catch ex As Exception
                    ' If queuing or updating fails, a fresh mark is set and only DoUpdate runs
                    ' again.
                    Dim myMark As NXOpen.Session.UndoMarkId = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Invisible, "Delete2")
                    TheSess.UpdateManager.DoUpdate(myMark)
                End Try
            End If
            Exit Sub
        Catch ex As Exception
            Call MsgBox(ex.ToString)
            Exit Sub
        Finally
            ' Runs on every exit path, including the Exit Sub lines inside the Try.
            Call ufSess.Modl.SetDistanceTolerance(PlaneToler)
            Call ufSess.Modl.SetAngleTolerance(AngleToler)
        End Try

    End Sub

    ''' <summary>
    ''' Averages evenly spaced parameter samples over the curves CurveTag(0..ThisIndex) into
    ''' CenterPoint. Each curve gives PointIndex + 1 samples, whatever its length.
    ''' </summary>
    Public Sub GetCurvesCenterPt(ByVal InputCurve() As NXOpen.Tag, ByVal ThisIndex As Integer, ByVal PointIndex As Integer, ByRef CenterPoint() As Double)
        ' At least 2 is enforced, so each curve is sampled at least at its two ends and its
        ' midpoint.
        If PointIndex < 2 Then
            PointIndex = 2
        End If

        Dim i As Integer
        Dim j As Integer
        Dim Pt(2) As Double
        Dim TheCount As Integer = 0
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double


        For i = 0 To ThisIndex
            For j = 0 To PointIndex
                ' With PointIndex 2, each curve is sampled at parameters 0, 0.5 and 1, so two
                ' curves contribute 6 points.
                Call AskCurvePt(InputCurve(i), j / PointIndex, Pt)
                TheCount = TheCount + 1
                If TheCount = 1 Then
                    X1 = Pt(0)
                    Y1 = Pt(1)
                    Z1 = Pt(2)
                Else
                    X1 = X1 + Pt(0)
                    Y1 = Y1 + Pt(1)
                    Z1 = Z1 + Pt(2)
                End If
            Next
        Next

        ' A negative ThisIndex leaves TheCount at 0, and the Double divisions then yield NaN.
        CenterPoint(0) = X1 / TheCount
        CenterPoint(1) = Y1 / TheCount
        CenterPoint(2) = Z1 / TheCount

    End Sub

    ''' <summary>
    ''' Averages points spaced about CurveDelatLen apart along each curve, maps the average to WCS,
    ''' and returns its offset from RotCenPtWcs together with the XY-plane angle of that offset.
    ''' </summary>
    Public Sub GetCurvesCenterAngleByCenPt(ByVal InputCurve() As NXOpen.Tag, ByVal ThisIndex As Integer, ByVal CurveDelatLen As Double, ByVal RotCenPtWcs() As Double, ByRef CenterAngle As Double, ByRef CenterPointWcs() As Double)
        ' A lower bound of 0.5 limits how many samples a long curve can produce.
        If CurveDelatLen < 0.5 Then
            CurveDelatLen = 0.5
        End If

        Dim i As Integer
        Dim j As Integer
        Dim Pt(2) As Double
        Dim TheCount As Integer = 0
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double

        Dim ThisCurveLen As Double
        Dim TheM As Integer

        Dim RotCenPt(2) As Double
        For i = 0 To ThisIndex
            Call ufSess.Curve.AskArcLength(InputCurve(i), 0.0, 1.0, NXOpen.UF.ModlUnits.ModlUnitsPart, ThisCurveLen)
            ' The number of intervals scales with arc length. A curve 10.3 long with a spacing of
            ' 1 gives CInt(10.8) = 11 intervals, and so 12 samples.
            TheM = CInt(0.5 + ThisCurveLen / CurveDelatLen)
            For j = 0 To TheM
                Call AskCurvePt(InputCurve(i), j / TheM, Pt)
                TheCount = TheCount + 1
                If TheCount = 1 Then
                    X1 = Pt(0)
                    Y1 = Pt(1)
                    Z1 = Pt(2)
                Else
                    X1 = X1 + Pt(0)
                    Y1 = Y1 + Pt(1)
                    Z1 = Z1 + Pt(2)
                End If
            Next
        Next

        RotCenPt(0) = X1 / TheCount
        RotCenPt(1) = Y1 / TheCount
        RotCenPt(2) = Z1 / TheCount

        ' The sums are taken from AskCurvePt's points, and only the final average is passed to
        ' MapACS_to_WCS.
        Call MapACS_to_WCS(RotCenPt)

        '这个是旋转中心点(坐标系中心） 
        RotCenPt(0) = RotCenPt(0) - RotCenPtWcs(0)
        RotCenPt(1) = RotCenPt(1) - RotCenPtWcs(1)
        RotCenPt(2) = RotCenPt(2) - RotCenPtWcs(2)

        ' Atan2 returns radians in the range -π to π from the Y and X of the offset. For example,
        ' an offset of (0,2,1) gives π/2.
        CenterAngle = System.Math.Atan2(RotCenPt(1), RotCenPt(0))

        ' CenterPointWcs receives the offset from RotCenPtWcs, not the absolute WCS average.
        CenterPointWcs(0) = RotCenPt(0)
        CenterPointWcs(1) = RotCenPt(1)
        CenterPointWcs(2) = RotCenPt(2)
    End Sub
End Module
