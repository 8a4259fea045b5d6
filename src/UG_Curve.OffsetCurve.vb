' Groups connected curves into chains, offsets each chain on both sides and closes the ends of
' open chains with caps. TheOffsetCurveSub grows a chain by matching curve end points within a
' tolerance, and calls TwoTimesOffsetCurve once the chain is complete. For an open chain it then
' adds either a rectangular cap (CreatRecBoundary) or a semicircular cap (CreatArcBoundary) at
' each end. The caller's CurveTag array is replaced with the result: the kept input curves plus
' the new ones. Points are converted between ACS and WCS so that the 90° rotations about z happen
' in the working plane.
Imports NXOpen

Partial Module UG_Curve

    '==========================等距线部分
    '创建圆弧边界
    Private Sub CreatArcBoundary(ByVal Pt() As Double, ByVal vect() As Double, ByVal SideLen As Double, ByRef ArcTag As Tag)
        ' Builds a half-circle arc of diameter SideLen centered on Pt, bulging along the tangent
        ' vect, through the ends point3 and point2 and the apex. Example with WCS equal to ACS:
        ' Pt=(0,0,0), vect=(1,0,0), SideLen=10 gives ends (0,±5,0) and apex (5,0,0). A negative
        ' SideLen puts the apex behind Pt.
        Dim point1(2) As Double
        Dim point2(2) As Double
        Dim point3(2) As Double
        Dim tMidPoint1(2) As Double
        Dim tMidPoint2(2) As Double
        Dim tArcMidPoint(2) As Double
        Dim TypeArc As Integer = 1
        Dim tptc As Double()

        ' The direction is changed to WCS by mapping two points and subtracting them, because a
        ' vector cannot be mapped like a position. After this, Pt holds WCS coordinates.
        ReDim tptc(2)
        tptc(0) = Pt(0) + vect(0)
        tptc(1) = Pt(1) + vect(1)
        tptc(2) = Pt(2) + vect(2)
        MapACS_to_WCS(Pt)
        MapACS_to_WCS(tptc)
        ' vect is an array, so these writes, and the normalization below, replace the caller's
        ' tangent with the WCS unit direction.
        vect(0) = tptc(0) - Pt(0)
        vect(1) = tptc(1) - Pt(1)
        vect(2) = tptc(2) - Pt(2)
        point1(0) = vect(0)
        point1(1) = vect(1)
        point1(2) = vect(2)

        UnitVect(point1)
        ' point1 becomes the unit normal to the tangent in the WCS XY plane. It sets where the two
        ' ends of the arc lie.
        Rot_z(point1, Math.PI / 2)

        UnitVect(vect)
        point2(0) = 0.5 * SideLen * point1(0) + Pt(0)
        point2(1) = 0.5 * SideLen * point1(1) + Pt(1)
        point2(2) = 0.5 * SideLen * point1(2) + Pt(2)

        point3(0) = -0.5 * SideLen * point1(0) + Pt(0)
        point3(1) = -0.5 * SideLen * point1(1) + Pt(1)
        point3(2) = -0.5 * SideLen * point1(2) + Pt(2)

        ' Both shifted ends move half the diameter forward, so their average is Pt +
        ' 0.5*SideLen*vect, which is the apex of the arc.
        tMidPoint1(0) = 0.5 * SideLen * vect(0) + point2(0)
        tMidPoint1(1) = 0.5 * SideLen * vect(1) + point2(1)
        tMidPoint1(2) = 0.5 * SideLen * vect(2) + point2(2)

        tMidPoint2(0) = 0.5 * SideLen * vect(0) + point3(0)
        tMidPoint2(1) = 0.5 * SideLen * vect(1) + point3(1)
        tMidPoint2(2) = 0.5 * SideLen * vect(2) + point3(2)

        tArcMidPoint(0) = 0.5 * (tMidPoint1(0) + tMidPoint2(0))
        tArcMidPoint(1) = 0.5 * (tMidPoint1(1) + tMidPoint2(1))
        tArcMidPoint(2) = 0.5 * (tMidPoint1(2) + tMidPoint2(2))
        ' The three points go back to ACS before the arc is created, because the WCS values were
        ' only used for the rotation.
        MapWCS_to_ACS(point2)
        MapWCS_to_ACS(point3)
        MapWCS_to_ACS(tArcMidPoint)
        ufSess.Curve.CreateArcThru3pts(TypeArc, point3, tArcMidPoint, point2, ArcTag)
        ' The curve attribute is only set when DefaultModel is not 2.
        If DefaultModel <> 2 Then
            SetCurveAttribute(ArcTag, 0, OperProgramName)
        End If
    End Sub

    '根据一组(两个)曲线，按一定的偏置方向(正负偏置值只是表征曲线的偏置方向）生成新曲线。
    ' 参数: 
    '    CurveTag:   曲线组 
    '    TagIndex:   曲线组中的曲线数 
    '    ThisOffsetValue： 偏置值 
    '    OffsetExtensionValue ： 生成等距线时，将原线由两端延伸，延伸方向构成的线为偏置值边，延伸量为延伸的长度，可以为0，没有延伸。 
    '    RoughOffset_This     ： 是否为粗略计算，一般不用。
    '    修改后的TagIndex为数值增加的生成实体数 

    Public Sub TheOffsetCurveSub(ByRef CurveTag() As Tag, ByRef TagIndex As Integer, ByVal ThisOffsetValue As Double, ByVal OffsetTolerance As Double, ByVal InputCurveDelete As Boolean, ByVal OffsetExtensionValue As Double, ByVal RectOffsetEnd As Boolean, ByVal RoughOffset_This As Boolean)
        ' 曲线TAG组，曲线数，偏置差, 偏置宽度, 是否删除原有曲线，
        Dim tindex As Integer = TagIndex
        ' TagIndex is the highest index, not the count. InputTag keeps the original order, because
        ' CurveTag is reordered in place by swap-removal below.
        Dim TagIndex_Input As Integer = TagIndex
        Dim InputTag(TagIndex_Input) As Tag
        Dim tTagIndex As Integer
        Dim NewTag() As Tag
        Dim i1 As Integer
        Dim tPt11(2), tPt12(2) As Double
        Dim oldPt11(2), oldPt12(2), tVect2(2), tVect3(2), tpoint(2) As Double
        Dim tdble As Double
        Dim ArcR As Double
        Dim tCreating2 As Integer
        Dim PtNext11(2) As Double
        Dim NumOfSelectCurve As Integer
        Dim tRecTag(2) As Tag
        Dim newTagTemp As Tag
        Dim TagIndex_NewTag As Integer

        Dim DeleteTagIndex As Integer = -1
        ' There is one slot per input curve. Each curve joins exactly one chain, so deletion marks
        ' never exceed TagIndex+1.
        Dim ObjectToDeleteArray(TagIndex) As NXObject
        Dim tSelectOriTAG() As Tag
        Dim tpntL1() As Tag
        Dim tpntL2() As Tag
        Dim TagIndexL1, TagIndexL2 As Integer

        Dim TheOriLineCount As Integer = TagIndex
        Dim tVect_tempN(2) As Double
        tVect_tempN(0) = 0.0
        tVect_tempN(1) = 0.0
        tVect_tempN(2) = 0.0

        Dim tArcStartPoint(2) As Double
        Dim tArcMidPoint(2) As Double
        TagIndex_NewTag = -1
        ReDim NewTag(TagIndex * 4 + 1000)
        ReDim tSelectOriTAG(TagIndex + 1000)

        ' The seed curve CurveTag(0) sets up the two free ends of the chain. tPt11/oldPt11 is the
        ' start point with its tangent negated, and tPt12/oldPt12 is the end point, so both end
        ' tangents point away from the chain.
        ufSess.Modl.AskCurveProps(CurveTag(0), 0, tPt11, oldPt11, tVect3, tVect2, tdble, ArcR)
        oldPt11(0) = -oldPt11(0)
        oldPt11(1) = -oldPt11(1)
        oldPt11(2) = -oldPt11(2)
        ufSess.Modl.AskCurveProps(CurveTag(0), 1, tPt12, oldPt12, tVect3, tVect2, tdble, ArcR)
        tSelectOriTAG(0) = CurveTag(0)

        For tCreating2 = 0 To TagIndex
            InputTag(tCreating2) = CurveTag(tCreating2)
        Next

        Try
            NumOfSelectCurve = 0
            ' Invariant: slot 0 holds the chain's seed curve, and slots 1..tindex hold curves not
            ' yet used. The loop ends when no unused curve remains.
            While tindex >= 0
                Dim tf1 As Boolean = False

                ' Each pass attaches at most one curve and then restarts the scan, because the
                ' chain's free ends have moved. First the candidate's start point is tested
                ' against either free end.
                For tCreating2 = 1 To tindex
                    ufSess.Modl.AskCurveProps(CurveTag(tCreating2), 0, tpoint, PtNext11, tVect3, tVect2, tdble, ArcR)

                    If DistOfTwoPt(tpoint, tPt11) <= OffsetTolerance Then
                        NumOfSelectCurve = NumOfSelectCurve + 1
                        tSelectOriTAG(NumOfSelectCurve) = CurveTag(tCreating2)
                        ' When a curve's start touches a free end, that end moves to the curve's
                        ' far end, whose tangent already points outward.
                        ufSess.Modl.AskCurveProps(CurveTag(tCreating2), 1, tPt11, oldPt11, tVect3, tVect2, tdble, ArcR) '' 第二个点坐标、切线方向 
                        tf1 = True
                        ' Swap-removal: the used slot takes the last unused curve and the unused
                        ' range shrinks by one.
                        CurveTag(tCreating2) = CurveTag(tindex)
                        tindex = tindex - 1
                        Exit For
                    ElseIf DistOfTwoPt(tpoint, tPt12) <= OffsetTolerance Then
                        NumOfSelectCurve = NumOfSelectCurve + 1
                        tSelectOriTAG(NumOfSelectCurve) = CurveTag(tCreating2)
                        ufSess.Modl.AskCurveProps(CurveTag(tCreating2), 1, tPt12, oldPt12, tVect3, tVect2, tdble, ArcR) '' 第二个点坐标、切线方向 
                        tf1 = True
                        CurveTag(tCreating2) = CurveTag(tindex)
                        tindex = tindex - 1
                        Exit For

                    Else
                        ' If the start point matched neither end, the candidate's end point is
                        ' tested. In that case the new free end is the curve's start, and its
                        ' tangent is negated so it points outward.
                        ufSess.Modl.AskCurveProps(CurveTag(tCreating2), 1, tpoint, PtNext11, tVect3, tVect2, tdble, ArcR)

                        If DistOfTwoPt(tpoint, tPt11) <= OffsetTolerance Then
                            NumOfSelectCurve = NumOfSelectCurve + 1
                            tSelectOriTAG(NumOfSelectCurve) = CurveTag(tCreating2)
                            ufSess.Modl.AskCurveProps(CurveTag(tCreating2), 0, tPt11, oldPt11, tVect3, tVect2, tdble, ArcR)
                            oldPt11(0) = -oldPt11(0)
                            oldPt11(1) = -oldPt11(1)
                            oldPt11(2) = -oldPt11(2)
                            tf1 = True
                            CurveTag(tCreating2) = CurveTag(tindex)
                            tindex = tindex - 1
                            Exit For

                        ElseIf DistOfTwoPt(tpoint, tPt12) <= OffsetTolerance Then
                            NumOfSelectCurve = NumOfSelectCurve + 1
                            tSelectOriTAG(NumOfSelectCurve) = CurveTag(tCreating2)
                            ufSess.Modl.AskCurveProps(CurveTag(tCreating2), 0, tPt12, oldPt12, tVect3, tVect2, tdble, ArcR)
                            oldPt12(0) = -oldPt12(0)
                            oldPt12(1) = -oldPt12(1)
                            oldPt12(2) = -oldPt12(2)
                            tf1 = True
                            CurveTag(tCreating2) = CurveTag(tindex)
                            tindex = tindex - 1
                            Exit For
                        End If

                    End If
                Next

                Try
                    ' No curve touched either free end, so the chain is complete. It is trimmed to
                    ' its NumOfSelectCurve+1 members and offset.
                    If Not tf1 Then

                        ReDim Preserve tSelectOriTAG(0 To NumOfSelectCurve)
                        TheOriLineCount = NumOfSelectCurve + 1
                        tpntL1 = Nothing
                        tpntL2 = Nothing
                        ' The start point and the parameter-0.5 point of the first curve give a
                        ' chord. Rotated 90° about z and added back to the start point, it gives a
                        ' WCS point beside the chain, which is passed to TwoTimesOffsetCurve.
                        ufSess.Modl.AskCurveProps(tSelectOriTAG(0), 0, tArcStartPoint, PtNext11, tVect3, tVect2, tdble, ArcR)
                        ufSess.Modl.AskCurveProps(tSelectOriTAG(0), 0.5, tArcMidPoint, PtNext11, tVect3, tVect2, tdble, ArcR)
                        MapACS_to_WCS(tArcStartPoint)
                        MapACS_to_WCS(tArcMidPoint)
                        tVect_tempN(0) = tArcMidPoint(0) - tArcStartPoint(0)
                        tVect_tempN(1) = tArcMidPoint(1) - tArcStartPoint(1)
                        tVect_tempN(2) = tArcMidPoint(2) - tArcStartPoint(2)
                        Rot_z(tVect_tempN, Math.PI / 2)
                        tVect_tempN(0) = tVect_tempN(0) + tArcStartPoint(0)
                        tVect_tempN(1) = tVect_tempN(1) + tArcStartPoint(1)
                        tVect_tempN(2) = tVect_tempN(2) + tArcStartPoint(2)
                        TwoTimesOffsetCurve(tSelectOriTAG, tpntL1, tpntL2, ThisOffsetValue, OffsetTolerance, OffsetExtensionValue, tVect_tempN, RoughOffset_This)
                        Try
                            ' If either result array is Nothing, .Length throws and the index
                            ' stays -1, so that side adds nothing.
                            TagIndexL1 = -1
                            TagIndexL1 = tpntL1.Length
                        Catch tex As Exception

                        End Try
                        Try
                            TagIndexL2 = -1
                            TagIndexL2 = tpntL2.Length
                        Catch tex As Exception

                        End Try
                        If InputCurveDelete Then
                            For i1 = 1 To TheOriLineCount
                                DeleteTagIndex = DeleteTagIndex + 1
                                ObjectToDeleteArray(DeleteTagIndex) = NXOpen.Utilities.NXObjectManager.Get(tSelectOriTAG(i1 - 1))
                            Next
                        End If
                        If TagIndexL1 >= 1 Then
                            For i1 = 1 To TagIndexL1
                                NewTag(TagIndex_NewTag + i1) = tpntL1(i1 - 1)
                            Next
                            TagIndex_NewTag = TagIndex_NewTag + TagIndexL1
                        End If
                        If TagIndexL2 >= 1 Then
                            For i1 = 1 To TagIndexL2
                                NewTag(TagIndex_NewTag + i1) = tpntL2(i1 - 1)
                            Next
                            TagIndex_NewTag = TagIndex_NewTag + TagIndexL2
                        End If

                        ' Caps are added only for an open chain, where the two free ends are
                        ' farther apart than the tolerance. A closed loop gets none.
                        If DistOfTwoPt(tPt11, tPt12) > OffsetTolerance Then
                            If RectOffsetEnd Then
                                tRecTag(0) = 0
                                tRecTag(1) = 0
                                tRecTag(2) = 0
                                ' Each rectangular cap returns three curves, so six curves are
                                ' added per chain.
                                CreatRecBoundary(tPt11, oldPt11, ThisOffsetValue, tRecTag)
                                For i1 = 1 To 3
                                    NewTag(TagIndex_NewTag + i1) = tRecTag(i1 - 1)
                                    SetColorOnly(tRecTag(i1 - 1))
                                Next
                                TagIndex_NewTag = TagIndex_NewTag + 3
                                tRecTag(0) = 0
                                tRecTag(1) = 0
                                tRecTag(2) = 0

                                CreatRecBoundary(tPt12, oldPt12, ThisOffsetValue, tRecTag)
                                For i1 = 1 To 3
                                    NewTag(TagIndex_NewTag + i1) = tRecTag(i1 - 1)
                                    SetColorOnly(tRecTag(i1 - 1))
                                Next
                                TagIndex_NewTag = TagIndex_NewTag + 3
                            Else
                                newTagTemp = NXOpen.Tag.Null
                                ' Each arc cap has diameter ThisOffsetValue and bulges outward
                                ' along the end tangent. It overwrites oldPt11 and oldPt12, which
                                ' are reloaded before they are used again.
                                CreatArcBoundary(tPt11, oldPt11, ThisOffsetValue, newTagTemp)
                                TagIndex_NewTag = TagIndex_NewTag + 1
                                NewTag(TagIndex_NewTag) = newTagTemp
                                SetColorOnly(newTagTemp)

                                newTagTemp = NXOpen.Tag.Null
                                CreatArcBoundary(tPt12, oldPt12, ThisOffsetValue, newTagTemp)
                                TagIndex_NewTag = TagIndex_NewTag + 1
                                NewTag(TagIndex_NewTag) = newTagTemp
                                SetColorOnly(newTagTemp)
                            End If
                        End If
                        NumOfSelectCurve = 0
                        ' The last unused curve becomes the next seed. If none remains, tindex is
                        ' 0, so slot 0 is re-read harmlessly and tindex drops to -1, which ends
                        ' the loop.
                        CurveTag(0) = CurveTag(tindex)
                        ReDim tSelectOriTAG(TagIndex)
                        tindex = tindex - 1
                        tSelectOriTAG(0) = CurveTag(0)
                        ufSess.Modl.AskCurveProps(CurveTag(0), 0, tPt11, oldPt11, tVect3, tVect2, tdble, ArcR)
                        oldPt11(0) = -oldPt11(0)
                        oldPt11(1) = -oldPt11(1)
                        oldPt11(2) = -oldPt11(2)
                        ufSess.Modl.AskCurveProps(CurveTag(0), 1, tPt12, oldPt12, tVect3, tVect2, tdble, ArcR)
                    End If
                Catch ex As Exception
                    ' On a failure the loop stops, further processing is flagged off and nothing
                    ' is deleted. The curves created so far are still returned together with the
                    ' inputs.
                    MsgBox("偏置出错，注意删除出错的遗留曲线：" & vbCrLf & ex.Message)
                    ProgramRunContinue = False
                    InputCurveDelete = False
                    Exit While

                End Try
            End While

            If InputCurveDelete = False Then
                ' This is the last index of inputs plus new curves. Example: 3 inputs
                ' (TagIndex_Input=2) and 5 new curves (TagIndex_NewTag=4) give 7, for 8 entries.
                TagIndex = TagIndex_Input + TagIndex_NewTag + 1
            Else
                TagIndex = TagIndex_NewTag
            End If
            ReDim CurveTag(TagIndex)
            tTagIndex = -1
            If Not InputCurveDelete Then
                For tCreating2 = 0 To TagIndex_Input
                    tTagIndex = tTagIndex + 1
                    CurveTag(tTagIndex) = InputTag(tCreating2)
                Next
            End If
            For tCreating2 = 0 To TagIndex_NewTag
                tTagIndex = tTagIndex + 1
                CurveTag(tTagIndex) = NewTag(tCreating2)
            Next
            ' On return, TagIndex is again the highest index. It is -1 when deletion is on and
            ' nothing was created.
            TagIndex = tTagIndex
            If InputCurveDelete Then
                ' All originals are deleted in one update, behind an invisible undo mark.
                TheSess.UpdateManager.InterpartDelay = True
                Dim mark4 As Session.UndoMarkId
                mark4 = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
                TheSess.UpdateManager.AddObjectsToDeleteList(ObjectToDeleteArray)
                TheSess.UpdateManager.DoUpdate(mark4)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Entry point: it delays interpart updates, resets the output line counter, sets the titles of
    ''' the four attribute info objects and then calls ReadAndDraw_ug_Curve.
    ''' </summary>
    Public Sub Main_ug_Curve()
        TheSess.UpdateManager.InterpartDelay = True
        OutTextLineIndex = 0
        TheAttribInfo4.Title = "SingleOffsetValueForClosedBnd"
        TheAttribInfo3.Title = "Selbelix_CurrentLineCharIndex"
        TheAttribInfo2.Title = "MyCurveMainTitle_ByTelvizo1990"
        TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
        ReadAndDraw_ug_Curve()
    End Sub
End Module
