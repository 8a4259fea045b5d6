' Helpers for an NX session that draw temporary text in the work view, project curves or points
' onto faces, and store a structure's values as string attributes on an object. Curve projection
' goes through the UF curve library and temporarily sets the modeling distance tolerance. Point
' projection builds temporary points, projects them with a ProjectCurveBuilder, reads the results
' back and then deletes every object it created. Shared module state includes ufSess, TheWorkPart,
' TheSess, the custom-tolerance switch and values, UG_Curve.NX_Tolerance and the shared
' TheHzkAttribInfo, which is reused for every attribute write.
Imports NXOpen
Imports NXOpen.UF
Imports System
Imports System.Math
Imports NXOpen.Features
Imports NXOpen.GeometricUtilities
Imports NXOpen.Utilities
Partial Module Module_CreatCurve

    '=============================================================

    Public Sub DisplayTempTextByAcsPoint(ByVal xPtValue As Double, ByVal yPtValue As Double,
    ByVal zPtValue As Double, ByVal ThisTextStr As String, ByVal ThisPtRef As UFDisp.TextRef)
        ' DispProp is passed with its default field values, unlike the InsPt overload below, which
        ' sets highlight_status.
        Dim DispProp As UFObj.DispProps
        Dim ThisView As Tag = Nothing
        ' The text goes into whichever view is the work view when the call is made, because the
        ' view is asked for again on each call.
        ufSess.View.AskWorkView(ThisView)
        Dim newPoint(2) As Double
        Try
            newPoint(0) = xPtValue
            newPoint(1) = yPtValue
            newPoint(2) = zPtValue
            ' The text is prefixed with one space. Any exception is only shown in a message box
            ' and is not rethrown, so the caller cannot detect a failure.
            ufSess.Disp.DisplayTemporaryText(ThisView, UFConstants.UF_DISP_USE_ACTIVE_PLANE, " " & ThisTextStr,
                        newPoint, ThisPtRef, DispProp, Comput.DisplayScreenSize, 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' InsPt is handed straight to the display call, so it needs at least three elements holding
    ''' the absolute (ACS) coordinates.
    ''' </summary>
    Public Sub DisplayTempTextByAcsPoint(ByVal InsPt() As Double,
                    ByVal ThisTextRef As UFDisp.TextRef, ByVal ThisTextStr As String)
        Dim DispProp As UFObj.DispProps
        Dim ThisView As Tag = Nothing
        ufSess.View.AskWorkView(ThisView)
        DispProp.highlight_status = False
        Try

            ufSess.Disp.DisplayTemporaryText(ThisView, UFConstants.UF_DISP_USE_ACTIVE_PLANE, " " & ThisTextStr,
                        InsPt, ThisTextRef, DispProp, Comput.DisplayScreenSize, 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 投影曲线到一个面，也可以进行面与面之间的投影，多个输入曲线及目标面
    ''' </summary>
    ''' <param name="ThisInputCurveTag">输入投影曲线标签数组</param>
    ''' <param name="ThisInputCurveIndex">输入曲线的数量</param>
    ''' <param name="ThisFaceTag">投影目标面标签数组</param>
    ''' <param name="ThisFaceIndex">投影目标面数量</param>
    ''' <param name="ThisProjVect">投影方向向量，长度为3的数组</param>
    ''' <param name="ThisCopy">是否创建一条拷贝曲线(0不创建拷贝曲线，1创建拷贝曲线)</param>
    ''' <param name="OutPutCurveTag">输出标签数组</param>
    ''' <param name="ThisOutIndex">输出曲线数量，从0开始计数</param>
    Public Sub CreateProjectCurve(ByVal ThisInputCurveTag() As Tag, ByVal ThisInputCurveIndex As Integer,
    ByVal ThisFaceTag() As Tag, ByVal ThisFaceIndex As Integer, ByVal ThisProjVect() As Double,
    ByVal ThisCopy As Integer, ByVal multiplicityThis As Integer,
    ByRef OutPutCurveTag() As Tag, ByRef ThisOutIndex As Integer)
        Dim LineHigh As Double = 0.0254
        ' The current modeling distance tolerance is read into UG_Curve.NX_Tolerance first, so it
        ' can be restored after the projection.
        ufSess.Modl.AskDistanceTolerance(UG_Curve.NX_Tolerance)
        ' When the custom switch is off, the tolerance that is set equals the value just read, so
        ' the modeling tolerance does not change.
        If UseCustomTolearnce = True Then
            LineHigh = TheLineTolearnce
        Else
            LineHigh = UG_Curve.NX_Tolerance
        End If
        ufSess.Modl.SetDistanceTolerance(LineHigh)
        LineHigh = 0.1 * LineHigh
        Dim ThisOutputGroup As Tag = Nothing
        Dim projPara As New UFCurve.Proj1
        ' proj_vec has to be allocated as a three-element array before the direction components
        ' are copied into it.
        projPara.proj_data.proj_vec = New Double(2) {}
        projPara.curve_fit_data.curve_fit_method = 0
        projPara.join_type = UFCurve.JoinTypes.JoinTypeNone
        projPara.proj_data.proj_type = 3

        ' ThisProjVect must have at least three elements.
        projPara.proj_data.proj_vec(0) = ThisProjVect(0)
        projPara.proj_data.proj_vec(1) = ThisProjVect(1)
        projPara.proj_data.proj_vec(2) = ThisProjVect(2)

        projPara.proj_data.multiplicity = multiplicityThis
        Try
            ' The callers pass highest indices rather than counts, so one is added to each. For
            ' example, three curves give ThisInputCurveIndex = 2, and 3 is passed.
            ufSess.Curve.CreateProjCurves1(ThisInputCurveIndex + 1, ThisInputCurveTag, ThisFaceIndex + 1,
                                    ThisFaceTag, ThisCopy, projPara, ThisOutputGroup)
            ' The group reports its members and their count. The count becomes a last index (4
            ' members gives 3), and the array is trimmed to indices 0..3. Ungrouping afterwards
            ' leaves only the curves.
            ufSess.Group.AskGroupData(ThisOutputGroup, OutPutCurveTag, ThisOutIndex)
            ThisOutIndex = ThisOutIndex - 1
            ReDim Preserve OutPutCurveTag(ThisOutIndex)
            ufSess.Group.UngroupAll(ThisOutputGroup)
        Catch ex As Exception
            ' On failure, callers that loop From 0 To ThisOutIndex do nothing, because the array
            ' is empty and the index is -1.
            OutPutCurveTag = New Tag(-1) {}
            ThisOutIndex = -1
        End Try
        ' This runs even when the projection throws, because the exception is swallowed above. The
        ' outputs are then emptied and ThisOutIndex is -1.
        If UseCustomTolearnce = True Then
            ' A restore is needed only in the custom case, because only that case changed the
            ' modeling tolerance.
            ufSess.Modl.SetDistanceTolerance(UG_Curve.NX_Tolerance)
        End If

    End Sub


    ''' <summary>
    ''' 将多个不在同一高度的点，在曲面上面创建投影把这些点投影到曲面上面
    ''' </summary>
    ''' <param name="InputPoint">输入的点数据，多边形方式存储二维数组无行名称</param>
    ''' <param name="InputPointIndex">输入的点数量，总数减1</param>
    ''' <param name="InputFace">输入的投影目标面数组</param>
    ''' <param name="OutPoint">输出点数据，多边形方式存储二维数组无行名称</param>
    ''' <param name="OutPutID">是否成功，逻辑值，成功为真失败为假</param>
    Public Sub CreateProjectPoint(ByVal InputPoint(,) As Double, ByVal InputPointIndex As Integer,
                              ByVal InputFace() As NXOpen.Face, ByRef OutPoint(,) As Double, ByRef OutPutID As Boolean)
        ' OutPutID stays False unless at least three projected points come back.
        OutPutID = False
        Dim LineHigh As Double = 0.0254
        Dim AngHigh As Double = 0.5
        ' The custom distance and angle tolerances are used when the switch is on. Otherwise the
        ' current modeling tolerances are read and used.
        If UseCustomTolearnce = True Then
            LineHigh = TheLineTolearnce
            AngHigh = TheAngleTolearnce
        Else
            ufSess.Modl.AskDistanceTolerance(LineHigh)
            ufSess.Modl.AskAngleTolerance(AngHigh)
        End If

        Dim projectCurveBuilder1 As ProjectCurveBuilder = Nothing
        projectCurveBuilder1 = TheWorkPart.Features.CreateProjectCurveBuilder(nullNXOpen_Features_Feature)

        projectCurveBuilder1.CurveFitData.Tolerance = LineHigh
        projectCurveBuilder1.CurveFitData.AngleTolerance = AngHigh

        projectCurveBuilder1.ProjectionDirectionMethod = ProjectCurveBuilder.DirectionType.AlongVector
        projectCurveBuilder1.AngleToProjectionVector.RightHandSide = "0"

        ' The projection runs along a vector to both sides and is non-associative, and the input
        ' is retained. So the results do not depend on the temporary points, and those points can
        ' be deleted afterwards.
        projectCurveBuilder1.NearestPointOption = True
        projectCurveBuilder1.ProjectionOption = ProjectCurveBuilder.ProjectionOptionType.ProjectBothSides
        projectCurveBuilder1.InputCurvesOption.Associative = False

        projectCurveBuilder1.InputCurvesOption.InputCurveOption =
        CurveOptions.InputCurve.Retain

        projectCurveBuilder1.SectionToProject.DistanceTolerance = LineHigh
        ' The chaining tolerance is kept just below the distance tolerance. For example, 0.01
        ' gives 0.0095.
        projectCurveBuilder1.SectionToProject.ChainingTolerance = 0.95 * LineHigh
        projectCurveBuilder1.SectionToProject.AngleTolerance = AngHigh
        projectCurveBuilder1.SectionToProject.
        SetAllowedEntityTypes(NXOpen.Section.AllowTypes.CurvesAndPoints)
        projectCurveBuilder1.SectionToProject.AllowSelfIntersection(True)
        Dim i As Integer

        ' One temporary Point is created per row 0..InputPointIndex, so InputPoint needs
        ' InputPointIndex+1 rows and three columns.
        Dim TempPt(InputPointIndex) As Point3d
        Dim TempPoint(InputPointIndex) As Point
        For i = 0 To InputPointIndex
            TempPt(i).X = InputPoint(i, 0)
            TempPt(i).Y = InputPoint(i, 1)
            TempPt(i).Z = InputPoint(i, 2)
            TempPoint(i) = TheWorkPart.Points.CreatePoint(TempPt(i))
        Next
        Dim rules1(0) As SelectionIntentRule
        ' A dumb curve rule built from the points makes those points the section to project.
        rules1(0) = TheSess.Parts.BaseWork.ScRuleFactory.
        CreateRuleCurveDumbFromPoints(TempPoint)
        Dim nullNXOpen_Point As NXObject = Nothing
        ' The first input point serves as the section help point and as the origin of the
        ' projection direction.
        Dim point1 As New Point3d(InputPoint(0, 0), InputPoint(0, 1), InputPoint(0, 2))

        projectCurveBuilder1.SectionToProject.AddToSection(rules1, nullNXOpen_Point, nullNXOpen_Point,
        nullNXOpen_Point, point1, NXOpen.Section.Mode.Create, False)

        Dim collector1 As ScCollector = Nothing
        collector1 = TheWorkPart.ScCollectors.CreateCollector()

        projectCurveBuilder1.FaceToProjectTo.Add(collector1)

        Dim rule1 As FaceDumbRule = Nothing
        rule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(
        InputFace)

        Dim rules2(0) As SelectionIntentRule
        rules2(0) = rule1
        collector1.ReplaceRules(rules2, False)
        ' The direction is fixed at (0,0,-1). Because both sides are projected, points above or
        ' below the faces both reach them.
        Dim vector1 As New Vector3d(0.0, 0.0, -1.0)
        Dim direction1 As Direction = Nothing
        direction1 = TheWorkPart.Directions.CreateDirection(point1, vector1,
        SmartObject.UpdateOption.WithinModeling)
        projectCurveBuilder1.ProjectionVector = direction1
        Dim nXObject1 As NXObject() = Nothing
        ' There is no Catch. If Commit throws, the builder is still destroyed and the temporary
        ' points are still deleted, and the exception then reaches the caller.
        Try
            projectCurveBuilder1.Commit()
            nXObject1 = projectCurveBuilder1.GetCommittedObjects()
        Finally
            projectCurveBuilder1.Destroy()
            For i = 0 To InputPointIndex
                ufSess.Obj.DeleteObject(TempPoint(i).Tag)
            Next
        End Try
        Dim TempIndex As Integer
        Dim TempArray(3 - 1) As Double
        ' OutPutInteger is the last index of the committed objects, and it is -1 when none are
        ' returned.
        Dim OutPutInteger As Integer = nXObject1.Length - 1
        OutPutID = False

        ' One or two results count as a failure. They are deleted, and OutPutID stays False.
        If (OutPutInteger >= 0) And (OutPutInteger < 2) Then
            For TempIndex = 0 To OutPutInteger
                ufSess.Obj.DeleteObject(nXObject1(TempIndex).Tag)
            Next
        End If

        ' With three or more results, each one is read as a point into the next OutPoint row and
        ' then deleted. OutPoint is not resized here, so the caller must size it for every
        ' returned point.
        If (OutPutInteger >= 2) Then

            OutPutID = True
            For TempIndex = 0 To OutPutInteger
                ufSess.Curve.AskPointData(nXObject1(TempIndex).Tag, TempArray)
                OutPoint(TempIndex, 0) = TempArray(0)
                OutPoint(TempIndex, 1) = TempArray(1)
                OutPoint(TempIndex, 2) = TempArray(2)
                ufSess.Obj.DeleteObject(nXObject1(TempIndex).Tag)
            Next
            ' Only the first three output rows take part in the reordering below. Any later rows
            ' keep the projection order.
            Dim NowPtAcs(2) As Double
            Dim NowPtAcs2(2) As Double
            Dim NowPtAcs3(2) As Double
            Dim NowPtWcs(2) As Double
            Dim NowPtWcs2(2) As Double
            Dim NowPtWcs3(2) As Double

            Dim P1 As Double
            Dim P2 As Double
            Dim P3 As Double
            NowPtAcs(0) = OutPoint(0, 0)
            NowPtAcs(1) = OutPoint(0, 1)
            NowPtAcs(2) = OutPoint(0, 2)
            NowPtAcs2(0) = OutPoint(1, 0)
            NowPtAcs2(1) = OutPoint(1, 1)
            NowPtAcs2(2) = OutPoint(1, 2)
            NowPtAcs3(0) = OutPoint(2, 0)
            NowPtAcs3(1) = OutPoint(2, 1)
            NowPtAcs3(2) = OutPoint(2, 2)

            NowPtWcs(0) = NowPtAcs(0)
            NowPtWcs(1) = NowPtAcs(1)
            NowPtWcs(2) = NowPtAcs(2)

            NowPtWcs2(0) = NowPtAcs2(0)
            NowPtWcs2(1) = NowPtAcs2(1)
            NowPtWcs2(2) = NowPtAcs2(2)

            NowPtWcs3(0) = NowPtAcs3(0)
            NowPtWcs3(1) = NowPtAcs3(1)
            NowPtWcs3(2) = NowPtAcs3(2)
            ' Only the copies are mapped to WCS, for measuring. The ACS values are the ones
            ' written back to OutPoint.
            Call MapACS_to_WCS(NowPtWcs)
            Call MapACS_to_WCS(NowPtWcs2)
            Call MapACS_to_WCS(NowPtWcs3)
            ' Each P is the point's distance from the WCS Z axis, measured in the WCS XY plane.
            P1 = Sqrt(NowPtWcs(0) * NowPtWcs(0) + NowPtWcs(1) * NowPtWcs(1))
            P2 = Sqrt(NowPtWcs2(0) * NowPtWcs2(0) + NowPtWcs2(1) * NowPtWcs2(1))
            P3 = Sqrt(NowPtWcs3(0) * NowPtWcs3(0) + NowPtWcs3(1) * NowPtWcs3(1))
            Dim Flag123 As Boolean

            ' Each branch compares a condition with True, so the branch runs when that condition
            ' holds. Each branch rewrites rows 0..2 in ascending P. For example, P1=5, P2=3, P3=1
            ' takes the first branch, giving the third, second, first points. If any two P values
            ' are equal, no branch matches and the rows stay as projected.
            Flag123 = True
            If Flag123 = ((P1 > P2) And (P2 > P3)) Then
                OutPoint(0, 0) = NowPtAcs3(0)
                OutPoint(0, 1) = NowPtAcs3(1)
                OutPoint(0, 2) = NowPtAcs3(2)
                OutPoint(1, 0) = NowPtAcs2(0)
                OutPoint(1, 1) = NowPtAcs2(1)
                OutPoint(1, 2) = NowPtAcs2(2)
                OutPoint(2, 0) = NowPtAcs(0)
                OutPoint(2, 1) = NowPtAcs(1)
                OutPoint(2, 2) = NowPtAcs(2)
            ElseIf Flag123 = ((P1 > P3) And (P3 > P2)) Then
                OutPoint(0, 0) = NowPtAcs2(0)
                OutPoint(0, 1) = NowPtAcs2(1)
                OutPoint(0, 2) = NowPtAcs2(2)
                OutPoint(1, 0) = NowPtAcs3(0)
                OutPoint(1, 1) = NowPtAcs3(1)
                OutPoint(1, 2) = NowPtAcs3(2)
                OutPoint(2, 0) = NowPtAcs(0)
                OutPoint(2, 1) = NowPtAcs(1)
                OutPoint(2, 2) = NowPtAcs(2)
            ElseIf Flag123 = ((P2 > P1) And (P1 > P3)) Then
                OutPoint(0, 0) = NowPtAcs3(0)
                OutPoint(0, 1) = NowPtAcs3(1)
                OutPoint(0, 2) = NowPtAcs3(2)
                OutPoint(1, 0) = NowPtAcs(0)
                OutPoint(1, 1) = NowPtAcs(1)
                OutPoint(1, 2) = NowPtAcs(2)
                OutPoint(2, 0) = NowPtAcs2(0)
                OutPoint(2, 1) = NowPtAcs2(1)
                OutPoint(2, 2) = NowPtAcs2(2)
            ElseIf Flag123 = ((P2 > P3) And (P3 > P1)) Then
                OutPoint(0, 0) = NowPtAcs(0)
                OutPoint(0, 1) = NowPtAcs(1)
                OutPoint(0, 2) = NowPtAcs(2)
                OutPoint(1, 0) = NowPtAcs3(0)
                OutPoint(1, 1) = NowPtAcs3(1)
                OutPoint(1, 2) = NowPtAcs3(2)
                OutPoint(2, 0) = NowPtAcs2(0)
                OutPoint(2, 1) = NowPtAcs2(1)
                OutPoint(2, 2) = NowPtAcs2(2)
            ElseIf Flag123 = ((P3 > P1) And (P1 > P2)) Then
                OutPoint(0, 0) = NowPtAcs2(0)
                OutPoint(0, 1) = NowPtAcs2(1)
                OutPoint(0, 2) = NowPtAcs2(2)
                OutPoint(1, 0) = NowPtAcs(0)
                OutPoint(1, 1) = NowPtAcs(1)
                OutPoint(1, 2) = NowPtAcs(2)
                OutPoint(2, 0) = NowPtAcs3(0)
                OutPoint(2, 1) = NowPtAcs3(1)
                OutPoint(2, 2) = NowPtAcs3(2)
            ElseIf Flag123 = ((P3 > P2) And (P2 > P1)) Then
                OutPoint(0, 0) = NowPtAcs(0)
                OutPoint(0, 1) = NowPtAcs(1)
                OutPoint(0, 2) = NowPtAcs(2)
                OutPoint(1, 0) = NowPtAcs2(0)
                OutPoint(1, 1) = NowPtAcs2(1)
                OutPoint(1, 2) = NowPtAcs2(2)
                OutPoint(2, 0) = NowPtAcs3(0)
                OutPoint(2, 1) = NowPtAcs3(1)
                OutPoint(2, 2) = NowPtAcs3(2)
            End If

        End If
    End Sub

    ''' <summary>
    ''' 用于显示一个使用UI参考系的点，可以用于线上下标显示
    ''' </summary>
    ''' <param name="ThisPt">一个1X3的数组，B300文字在UI WCS系统下的最终预定位置</param>
    ''' <param name="ThisTextRef">放置位置的参考样式，</param>
    ''' <remarks>2013年增加</remarks>
    Public Sub DisplayTempTextOnWcsPt(ByVal ThisPt() As Double, ByVal ThisTextRef As UFDisp.TextRef, ByVal ThisText As String)
        Dim DispProp As UFObj.DispProps
        Dim ThisView As Tag = Nothing
        ufSess.View.AskWorkView(ThisView)
        Try
            ' The point is converted from WCS to ACS before display, and this overload does not
            ' prefix the text with a space.
            MapWCS_to_ACS(ThisPt)
            ufSess.Disp.DisplayTemporaryText(ThisView, UFConstants.UF_DISP_USE_ACTIVE_PLANE, ThisText,
                         ThisPt, ThisTextRef, DispProp, Comput.DisplayScreenSize, 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 用于显示一个使用ACS参考系的点，可以用于线上下标显示
    ''' </summary>
    ''' <param name="TextPt">一个1X3的数组，B300文字在ACS系统下的最终预定位置</param>
    ''' <param name="ThisTextStr">需要显示的文字内容</param>
    ''' <param name="refPoint">参考放置位置，只能在操作中使用一次，调一次变一次</param>
    ''' <remarks>2013年增加</remarks>
    Public Sub DisplayTempTextByAcsPoint(ByVal TextPt() As Double, ByVal ThisTextStr As String,
                    ByVal refPoint As UFDisp.TextRef)
        Dim DispProp As UFObj.DispProps
        Dim ThisView As Tag = Nothing
        ufSess.View.AskWorkView(ThisView)

        Try
            ' TextPt needs at least three elements in ACS. Failures are only reported in a message
            ' box.
            ufSess.Disp.DisplayTemporaryText(ThisView, UFConstants.UF_DISP_USE_ACTIVE_PLANE, " " & ThisTextStr,
                        TextPt, refPoint, DispProp, Comput.DisplayScreenSize, 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The titles are fixed keys, and code that reads these attributes back must use the same
    ''' strings. Values are stored through ToString; non-integer numbers use the invariant culture,
    ''' so Val reads them back.
    ''' </summary>
    Private Sub SaveHzkAttributeToHzkTopArc(ByVal ThisTopHzkArc As NXObject, ByVal ThisHzk As HZK_Struct)
        ' The sixteen calls below each write one attribute immediately, so one object receives
        ' sixteen separate updates.
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_HzkName", ThisHzk.Hzk_Name)
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_HzkType", ThisHzk.Type.ToString)
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_Left_Right_Angle", ThisHzk.Left_Right_Angle.ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_ArcLengthOfCenLine", ThisHzk.ArcLengthOfCenLine.ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_HzkCornerRadius", ThisHzk.CornerRadius.ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_HzkCornerRadius2", ThisHzk.CornerRadius2.ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_HzkThickType", ThisHzk.HzkThickType.ToString)
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_HzkMiddleThick", ThisHzk.HzkThickValue.ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_HzkBandWidth", ThisHzk.BandWidth.ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_HzkWidth", ThisHzk.Width.ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_HzkCenRad", ThisHzk.CenterRadius.ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_OffsetSideDistUsed", ThisHzk.OffsetSideDistUsed.ToString(System.Globalization.CultureInfo.InvariantCulture))
        ' Type, HzkThickType and BoundaryCount use plain ToString, without a culture argument.
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_HzkBoundaryCount", ThisHzk.BoundaryCount.ToString)
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_HoleDalbezoLinkDepth", ThisHzk.HoleDalbezoLinkDepth.ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_HzkHoleDepth", ThisHzk.HoleTipDepth.ToString(System.Globalization.CultureInfo.InvariantCulture))
        SetObjectStringAttribute_Sub(ThisTopHzkArc, "DranoTix_HzkThreadDepth", ThisHzk.HoleThreadDepth.ToString(System.Globalization.CultureInfo.InvariantCulture))
    End Sub

    Private Sub SetObjectStringAttribute_Sub(ByVal ThisTopHzkArc As NXObject, ByVal ThisTitle As String, _
                                        ByVal ThisStringValue As String)
        ' Only Title and StringValue are set on the shared TheHzkAttribInfo. Any other field it
        ' has keeps whatever value was set elsewhere, and each call overwrites the previous title
        ' and value.
        TheHzkAttribInfo.Title = ThisTitle
        TheHzkAttribInfo.StringValue = ThisStringValue
        ' Update.Option.Now applies the attribute change as soon as it is set, not in a later
        ' batch.
        ThisTopHzkArc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)
    End Sub

End Module
