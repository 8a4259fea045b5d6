' Holds shared vent-hole and vent-line state as base-data records and Tag arrays with their index
' counters, and provides NX helpers that work on it. The helpers clear or set highlighting,
' reorder gap records by mid radius, and merge two annular spans into one bounding span. They also
' project curves onto faces along the WCS -Z axis and extrude curves along the WCS +Z axis into
' features. The first extrusion helper also returns the faces found at a given WCS height, as a
' Face array of the kind the projection helpers take as targets. All NX work goes through TheSess,
' ufSess and TheWorkPart, and points and vectors pass through the MapWCS/ACS helpers between the
' work coordinate system and absolute space.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Features
Imports NXOpen.GeometricUtilities
Imports System.Math
Imports System.Array

Module ModuleVentLine

  Public Structure AirVentHoleBaseDataStruct
    Public OffsetDist As Double
    Public SweptLineOnCircleID As Boolean
    Public DefZeroAngle As Double
    Public NumOfArray As Integer
    Public HoleDia As Double
  End Structure

  Public Structure AirVentLineBaseDataStruct
    Public VentLineType As Integer
    Public VentLineWithHole As Integer
    Public Radius_In_Long As Double
    Public Radius_Out_Long As Double
    Public Radius_In_Short As Double
    Public Radius_Out_Short As Double
    Public NumOfArray As Integer
    Public DelatTotalAngle As Double
    Public DelatAngle As Double
    Public OffsetDist As Double
    Public DefZeroAngle As Double
  End Structure

  Public Structure TextGroupDataStruct
    Public Angle As Double    ' 圆弧文本类型的角度
    Public Radius As Double  ' 文本群的半径
    Public Width As Double  '  文本群的宽度
    Public Heigth As Double  ' 文本群的高度
    Public RotCenPt_Wcs_x As Double
    Public RotCenPt_Wcs_y As Double
    Public RotCenPt_Wcs_z As Double
    Public WcsIniPt_Acs_x As Double   ' wcs原点在肋骨平面中的坐标系
    Public WcsIniPt_Acs_y As Double   ' wcs原点在肋骨平面中的坐标系
    Public WcsIniPt_Acs_z As Double   ' wcs原点在肋骨平面中的坐标系
    Public WcsXvect_Acs_x As Double  ' wcs坐标系的方位  ACS在肋骨平面中的坐标系
    Public WcsXvect_Acs_y As Double  ' wcs坐标系的方位  ACS在肋骨平面中的坐标系
    Public WcsXvect_Acs_z As Double  '  wcs坐标系的方位   ACS在肋骨平面中的坐标系
    Public WcsYvect_Acs_x As Double '  wcs坐标系的方位  ACS在肋骨平面中的坐标系
    Public WcsYvect_Acs_y As Double  '  wcs坐标系的方位   ACS在肋骨平面中的坐标系
    Public WcsYvect_Acs_z As Double   '  wcs坐标系的方位  ACS在肋骨平面中的坐标系
  End Structure

  Public Structure VentLineGapStruct
    ''' <summary>
    ''' SortVentLineGapData orders records by this field alone; the inner and outer x/y values
    ''' travel with their record unchanged.
    ''' </summary>
    Public Radius_Mid As Double
    Public xValue_In As Double
    Public yValue_In As Double
    Public xValue_Out As Double
    Public yValue_Out As Double
  End Structure

  ' TestDimData
  Public TextGroupMaxIndex As Integer = 1000
  Public TheTextGroupData() As TextGroupDataStruct
  Public TheTextGroupIndex As Integer

  Public VentHoleNumBoundary As Integer = 5000
  Public TheAirVentHoleBaseData As AirVentHoleBaseDataStruct
  Public TheAirVentHoleTag() As Tag
  Public TheAirVentHoleIndex As Integer

  Public TheAirVentLineBaseData As AirVentLineBaseDataStruct
  Public TheAirVentLineTag() As Tag
  Public TheAirVentLineIndex As Integer

  Public TheAirVentHoleWithLineTag() As Tag
  Public TheAirVentHoleWithLineIndex As Integer
  ' ==============================================================================
  '  取消当前所有_HighLight的对象
  ' ==============================================================================
  Public Sub ClearAllHilightObj()
    ' A part cleanup with only TurnOffHighlighting set clears every highlight at once, so the
    ' caller needs no list of the highlighted objects; the cleanup object is disposed as soon as
    ' it has run.
    Dim PartCleanupTest As PartCleanup = TheSess.NewPartCleanup
    PartCleanupTest.TurnOffHighlighting = True
    PartCleanupTest.DoCleanup()
    PartCleanupTest.Dispose()

  End Sub

  ' ==============================================================================
  '  2018年6月26日 高亮对象锁定子程序
  ' ==============================================================================
  Public Sub SetObjectHighLight(ByVal ThisObjectTag() As Tag, ByVal ThisObjectIndex As Integer, ByVal HilightStatu As Boolean)
    ' ThisObjectIndex is the index of the last entry, not a count, so the loop covers
    ' ThisObjectIndex + 1 tags, and a negative value means there is nothing to do.
    If ThisObjectIndex < 0 Then
      Exit Sub
    End If
    ' A null tag in the first slot is treated as an empty list, and the whole call is skipped.
    If ThisObjectTag(0) = 0 Then
      Exit Sub
    End If
    Dim Status As Integer = 0

    ' SetHighlight takes an integer flag, so the Boolean becomes 1 for on and 0 for off.
    If HilightStatu = True Then
      Status = 1
    Else
      Status = 0
    End If

    For I As Integer = 0 To ThisObjectIndex
      ufSess.Disp.SetHighlight(ThisObjectTag(I), Status)
    Next
  End Sub
  ' ==============================================================================
  ' 2018年6月25日
  '  与SortGapData不同，此处的Gap排序只排序了半径，大小代表了长短长度的半径
  ' ==============================================================================
  Public Sub SortVentLineGapData(ByRef ThisVentGapData() As ModuleVentLine.VentLineGapStruct,
                                 ByVal ThisGapIndex As Integer,
                                 ByVal Array_Plus As Boolean)
    ' Sorts only positions 0 to ThisGapIndex. Array.Sort moves the radius keys and an index list
    ' together, and the records are then rebuilt from a copy in the new index order.
    Dim IndexToConvert_I% = 0
    Dim IndexList%(ThisGapIndex)
    Dim OrigVentGapData(ThisGapIndex) As ModuleVentLine.VentLineGapStruct
    ' The copy is needed because the records are overwritten in place below, and reading from the
    ' live array would pick up entries that were already moved. CopyTo copies the whole source, so
    ' the caller's array must hold no more than ThisGapIndex + 1 entries.
    ThisVentGapData.CopyTo(OrigVentGapData, 0)

    For IndexToConvert_I = 0 To ThisGapIndex
      IndexList(IndexToConvert_I) = IndexToConvert_I
    Next
    Dim RadiusArray(ThisGapIndex) As Double
    For IndexToConvert_I = 0 To ThisGapIndex
      RadiusArray(IndexToConvert_I) = ThisVentGapData(IndexToConvert_I).Radius_Mid
    Next

    ' Array_Plus gives descending order. With radii 5, 2, 8, the ascending sort turns IndexList
    ' into 1, 0, 2, and reversing it gives 2, 0, 1, so the records come out with radii 8, 5, 2.
    ' Array.Sort is not stable, so records with equal radii may come out in any order.
    If Array_Plus = True Then
      Array.Sort(RadiusArray, IndexList, 0, ThisGapIndex + 1)
      Array.Reverse(IndexList, 0, ThisGapIndex + 1)
    Else
      Array.Sort(RadiusArray, IndexList, 0, ThisGapIndex + 1)
    End If

    ' Each slot takes the original record that the sorted index list points at.
    For IndexToConvert_I = 0 To ThisGapIndex
      ThisVentGapData(IndexToConvert_I) = OrigVentGapData(IndexList(IndexToConvert_I))
    Next
  End Sub

  ' ==============================================================================
  ' 2018年01月25日
  '  添加中空线时在利用求与顺序相关的曲线，添加交集体的时候，此过程算出了中空曲面的中心角度、中心半径、轴向长度和直径高度，以此为基准来创建曲面还是稳妥
  ' ==============================================================================
  Public Sub ComputTotalCenLenAndHeight(ByVal ThisRad As Double, ByVal ThisAngle As Double, ByVal ThisCenLen As Double, ByVal ThisHeight As Double,
                                        ByRef IniRad As Double, ByRef IniAngle As Double, ByRef IniCenLen As Double, ByRef IniHeight As Double)
    ' 检查输入两组数据角度是否正负号一致
    If ThisAngle > 0.0# And IniAngle < 0.0# And ThisAngle - IniAngle > PI Then
      ' When the angles lie more than half a turn apart, this brings them onto the same side of
      ' zero before their spans are compared. An
      ' IniAngle of exactly 0 counts as non-negative here.
      ThisAngle -= 2.0# * PI
    End If
    ' This is the mirror case of the check above: a negative ThisAngle more than half a turn below
    ' a non-negative IniAngle is moved up by a full turn. With ThisAngle -3.0 and IniAngle 3.0,
    ' ThisAngle becomes about 3.283. ThisAngle is passed ByVal, so the caller's value is left
    ' unchanged.
    If ThisAngle < 0.0# And IniAngle >= 0.0# And IniAngle - ThisAngle > PI Then
      ThisAngle += 2.0# * PI
    End If

    Dim ThisStartAngle As Double = 0.0R
    Dim ThisEndAngle As Double = 0.0R
    Dim ThisEndRadius As Double = 0.0R
    Dim ThisStartRadius As Double = 0.0R
    Dim ThisTheate As Double = 0.0R

    Dim IniStartAngle As Double = 0.0R
    Dim IniEndAngle As Double = 0.0R
    Dim IniEndRadius As Double = 0.0R
    Dim IniStartRadius As Double = 0.0R
    Dim IniTheate As Double = 0.0R

    ' Each span is turned into radial and angular bounds. The half arc length over the radius
    ' gives the half angle, so ThisRad and IniRad must be nonzero. Start angle is the larger bound
    ' and end angle the smaller, while start radius is the inner bound and end radius the outer.
    ThisTheate = 0.5 * ThisCenLen / ThisRad
    ThisStartAngle = ThisAngle + ThisTheate
    ThisEndAngle = ThisAngle - ThisTheate
    ThisEndRadius = ThisRad + 0.5 * ThisHeight
    ThisStartRadius = ThisRad - 0.5 * ThisHeight

    IniTheate = 0.5 * IniCenLen / IniRad
    IniStartAngle = IniAngle + IniTheate
    IniEndAngle = IniAngle - IniTheate
    IniEndRadius = IniRad + 0.5 * IniHeight
    IniStartRadius = IniRad - 0.5 * IniHeight

    ' 求取中心角度及中心高度，和轴向中心长度
    If ThisEndRadius < IniEndRadius Then
      ThisEndRadius = IniEndRadius
    End If
    If ThisStartRadius > IniStartRadius Then
      ThisStartRadius = IniStartRadius
    End If
    If ThisStartAngle < IniStartAngle Then
      ThisStartAngle = IniStartAngle
    End If
    If ThisEndAngle > IniEndAngle Then
      ThisEndAngle = IniEndAngle
    End If

    ' The merged span is written back into the ByRef Ini values, so repeated calls grow one
    ' running bounding span. Continuing the example gives IniRad 100, IniAngle 0.075, IniHeight 6,
    ' and IniCenLen of 100 times 0.35, which is 35, measured along the new mid radius.
    IniRad = 0.5 * (ThisEndRadius + ThisStartRadius)
    IniAngle = 0.5 * (ThisStartAngle + ThisEndAngle)
    IniHeight = ThisEndRadius - ThisStartRadius
    IniCenLen = IniRad * (ThisStartAngle - ThisEndAngle)
  End Sub

  ' ==============================================================================
  ' 2018年02月23日
  '  添加圆形出风口投影曲线
  ' ==============================================================================
  Public Sub CreateVentProjectCurve(ByVal ThisInputCurveTag() As Tag, ByVal SheetsProj() As Face,
                                    ByRef OutPutCurveTag() As Tag, ByRef ThisOutIndex As Integer, ByVal MinCurveLen As Double)
    Dim ThisTempGroupTag As Tag = NXOpen.Tag.Null
    Dim ThisTempObjTag() As Tag = Nothing

    Dim mapped_view_normal(2) As Double
    Dim J As Integer
    Dim SourceNum As Integer = 1
    Dim CurveNum As Integer = ThisInputCurveTag.Length
    Dim CurveNumMinus1 As Integer = ThisInputCurveTag.Length - 1
    Dim SheetProjNum As Integer = SheetsProj.Length
    Dim SheetProjNumMinus1 As Integer = SheetsProj.Length - 1
    Dim UfFaceTag(SheetProjNumMinus1) As Tag
    Dim ProjData As NXOpen.UF.UFCurve.Proj = Nothing
    ProjData = New NXOpen.UF.UFCurve.Proj
    ProjData.proj_vec = (New Double(2) {})

    ' Set projection vector to view normal vector
    ProjData.proj_type = 3 ' along specified vector
    ' The projection direction is WCS -Z, passed through MapVectWCS_to_ACS so that
    ' CreateProjCurves receives it in absolute coordinates.
    mapped_view_normal(0) = 0.0#
    mapped_view_normal(1) = 0.0#
    mapped_view_normal(2) = -1.0#
    MapVectWCS_to_ACS(mapped_view_normal)
    ProjData.proj_vec(0) = mapped_view_normal(0)
    ProjData.proj_vec(1) = mapped_view_normal(1)
    ProjData.proj_vec(2) = mapped_view_normal(2)
    ProjData.multiplicity = 2 'Allow mulitplicity 2 since faces are tangentiel to each others

    ' Project curve from source part onto receiving part

    For J = 0 To SheetProjNumMinus1
      UfFaceTag(J) = SheetsProj(J).Tag
    Next
    Dim ThisCurveMember() As Tag = Nothing
    Dim ThisNum As Integer = -1
    Dim ThisCurveLen As Double = 0.0#
    Try
      ' The projected curves come back as members of one temporary group. Their count is read and
      ' then turned into the index of the last member, and the group is then dissolved so that
      ' only the curves remain.
      ufSess.Curve.CreateProjCurves(CurveNum, ThisInputCurveTag, SheetProjNum, UfFaceTag, SourceNum, ProjData, ThisTempGroupTag)

      ufSess.Group.AskGroupData(ThisTempGroupTag, ThisCurveMember, ThisNum)
      ThisNum -= 1
      ufSess.Group.UngroupAll(ThisTempGroupTag)

      ' The output is sized for every member and then trimmed. Members whose full arc length, from
      ' parameter 0 to 1, is below MinCurveLen are deleted from the part rather than just left
      ' out. If every member is short, ThisOutIndex stays -1 and the array ends up empty.
      ReDim OutPutCurveTag(ThisNum)
      ThisOutIndex = -1
      For J = 0 To ThisNum
        ufSess.Curve.AskArcLength(ThisCurveMember(J), 0.0#, 1.0#, NXOpen.UF.ModlUnits.ModlUnitsPart, ThisCurveLen)
        If ThisCurveLen >= MinCurveLen Then
          ThisOutIndex += 1
          OutPutCurveTag(ThisOutIndex) = ThisCurveMember(J)
        Else
          ufSess.Obj.DeleteObject(ThisCurveMember(J))
        End If
      Next
      ReDim Preserve OutPutCurveTag(ThisOutIndex)
    Catch ex As Exception
      ' On any failure the input curves are queued for deletion under an invisible undo mark.
      ' Interpart delay is forced on while the update runs and then restored to its earlier value.
      ' The per-curve and update errors are swallowed, so the sub returns normally in every case.
      Dim OldInterpartDelay As Boolean = TheSess.UpdateManager.InterpartDelay
      TheSess.UpdateManager.InterpartDelay = True
      Dim nErrs1 As Session.UndoMarkId
      nErrs1 = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
      For J = 0 To CurveNumMinus1
        Try
          TheSess.UpdateManager.AddToDeleteList(CType(NXOpen.Utilities.NXObjectManager.Get(ThisInputCurveTag(J)), NXObject))
        Catch ex3 As Exception
        End Try
      Next

      Try
        TheSess.UpdateManager.DoUpdate(nErrs1)
      Catch ex2 As Exception
      End Try
      TheSess.UpdateManager.InterpartDelay = OldInterpartDelay
      Exit Sub
    End Try
  End Sub

  ' ==============================================================================
  ' 2018年02月23日
  '  添加圆形出风口中心点投影点
  ' ==============================================================================
  Public Sub CreateVentHoleProjectPoint(ByVal ThisInputCurveTag() As Tag, ByVal SheetsProj() As Face,
                                    ByRef OutPutCurveTag() As Tag, ByRef ThisOutIndex As Integer)
    Dim ThisTempGroupTag As Tag = NXOpen.Tag.Null
    Dim ThisTempObjTag() As Tag = Nothing

    Dim mapped_view_normal(2) As Double
    Dim I As Integer
    Dim SourceNum As Integer = 1
    Dim CurveNum As Integer = ThisInputCurveTag.Length
    Dim CurveNumMinus1 As Integer = ThisInputCurveTag.Length - 1
    Dim SheetProjNum As Integer = SheetsProj.Length
    Dim SheetProjNumMinus1 As Integer = SheetsProj.Length - 1
    Dim UfFaceTag(SheetProjNumMinus1) As Tag
    Dim ProjData As NXOpen.UF.UFCurve.Proj = Nothing
    ProjData = New NXOpen.UF.UFCurve.Proj
    ProjData.proj_vec = (New Double(2) {})

    ' Set projection vector to view normal vector
    ProjData.proj_type = 3 ' along specified vector
    ' The projection setup is the same as in CreateVentProjectCurve, with the direction along WCS
    ' -Z mapped to absolute and multiplicity 2.
    mapped_view_normal(0) = 0.0#
    mapped_view_normal(1) = 0.0#
    mapped_view_normal(2) = -1.0#
    MapVectWCS_to_ACS(mapped_view_normal)
    ProjData.proj_vec(0) = mapped_view_normal(0)
    ProjData.proj_vec(1) = mapped_view_normal(1)
    ProjData.proj_vec(2) = mapped_view_normal(2)
    ProjData.multiplicity = 2 'Allow mulitplicity 2 since faces are tangentiel to each others

    ' Project curve from source part onto receiving part

    For I = 0 To SheetProjNumMinus1
      UfFaceTag(I) = SheetsProj(I).Tag
    Next
    Try
      ' Every projected member is returned with no length filter. AskGroupData writes the count
      ' into ThisOutIndex, which is then lowered to the last index. On failure the sub exits with
      ' the ByRef outputs as they stood when the error occurred, and nothing is deleted.
      ufSess.Curve.CreateProjCurves(CurveNum, ThisInputCurveTag, SheetProjNum, UfFaceTag, SourceNum, ProjData, ThisTempGroupTag)
      ufSess.Group.AskGroupData(ThisTempGroupTag, OutPutCurveTag, ThisOutIndex)
      ThisOutIndex -= 1
      ReDim Preserve OutPutCurveTag(ThisOutIndex)
      ufSess.Group.UngroupAll(ThisTempGroupTag)
    Catch ex As Exception
      Exit Sub
    End Try
  End Sub

  ' ==============================================================================
  ' 2018年1月8日
  '  输入样条曲线，沿 实体要求方向 拉伸实体 创造相交所需的实体，并求取相交实体和两个零件的交线 通过UG中的曲线特征实现，就可以获得最后两个所要创造的曲线
  ' ==============================================================================
  Public Function CreateCurveSheetByExtrusionOnlyForVentHoleAndLine(ByVal ThisCurveObj() As Curve, ByVal ThisCurveIndex As Integer,
                                        ByRef SheetFace() As Face, ByRef ThisObj() As NXObject, ByVal SideOffsetValue As Double, ByVal ThisZCenPtWcs As Double) As Boolean
    ' Returns True after the extrude is committed. It returns False when ThisCurveIndex is
    ' negative or when any step throws, and in those cases SheetFace and ThisObj are left as they
    ' were.
    Dim myTolerance As Double = 0.0254
    Dim myChainTolerance As Double = 0.25
    Dim mySection As Section
    mySection = TheWorkPart.Sections.CreateSection(myTolerance, myTolerance, myChainTolerance)
    Dim ExtrudeBuilderMade As Boolean = False

    Try
      CreateCurveSheetByExtrusionOnlyForVentHoleAndLine = True
      If ThisCurveIndex < 0 Then
        CreateCurveSheetByExtrusionOnlyForVentHoleAndLine = False
        ' The jump lands on the label just before Catch, so the function ends with False without
        ' creating a builder.
        GoTo Line4
      End If

      ' ExtrudeBuilderMade records that the builder exists, so the Catch branch destroys it only
      ' when it was actually created.
      extrudeBuilderPublic = TheWorkPart.Features.CreateExtrudeBuilder(nullNXOpen_Features_Feature)
      ExtrudeBuilderMade = True
      extrudeBuilderPublic.Section = mySection
      extrudeBuilderPublic.DistanceTolerance = myTolerance
      mySection.DistanceTolerance = myTolerance
      mySection.ChainingTolerance = 0.95 * myTolerance
      Dim PointRule2 As CurveDumbRule
      ' A dumb curve rule takes exactly the curves passed in, with no chaining to neighbouring
      ' geometry.
      PointRule2 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(ThisCurveObj)

      mySection.AllowSelfIntersection(True)
      Dim SectionRule1(0) As SelectionIntentRule
      SectionRule1(0) = PointRule2
      Dim ThisSelFace As NXObject = Nothing
      Dim TempPoint1(2) As Double
      Dim TempPoint2(2) As Double
      Dim TempDist As Double = 0.0#
      Dim TempVect1(2) As Double

      TempPoint1(0) = 0.0#
      TempPoint1(1) = 0.0#
      TempPoint1(2) = 0.0#
      ' The WCS origin mapped to absolute space serves both as the section help point and as the
      ' origin of the extrude direction.
      MapWCS_to_ACS(TempPoint1)
      Dim TempPt3 As Point3d = New Point3d(TempPoint1(0), TempPoint1(1), TempPoint1(2))
      mySection.AddToSection(SectionRule1, ThisSelFace, Nothing, Nothing, TempPt3, Section.Mode.Create, False)

      Dim TempPt1 As Point3d = New Point3d(TempPoint1(0), TempPoint1(1), TempPoint1(2))
      Dim TempPoint11(2) As Double
      Dim TempPoint12(2) As Double
      Dim TempVect3(2) As Double

      ' The direction is the WCS Z axis in absolute terms, found as the difference between the
      ' mapped WCS points (0,0,1) and (0,0,0) and then normalised.
      TempPoint11(0) = 0.0#
      TempPoint11(1) = 0.0#
      TempPoint11(2) = 0.0#
      TempPoint12(0) = 0.0#
      TempPoint12(1) = 0.0#
      TempPoint12(2) = 1.0#
      MapWCS_to_ACS(TempPoint11)
      MapWCS_to_ACS(TempPoint12)
      TempVect3(0) = TempPoint12(0) - TempPoint11(0)
      TempVect3(1) = TempPoint12(1) - TempPoint11(1)
      TempVect3(2) = TempPoint12(2) - TempPoint11(2)
      UnitVect(TempVect3)

      Dim TempVector1 As Vector3d = New Vector3d(TempVect3(0), TempVect3(1), TempVect3(2))
      Dim TempDirection1 As Direction
      TempDirection1 = TheWorkPart.Directions.CreateDirection(TempPt1, TempVector1, SmartObject.UpdateOption.WithinModeling)
      extrudeBuilderPublic.Direction = TempDirection1

      ' The extrusion runs from 0 to 2 along WCS +Z. A side offset that rounds to zero at three
      ' decimals gives no offset, and any other value gives a symmetric offset of that size on
      ' each side of the curves.
      extrudeBuilderPublic.Limits.StartExtend.Value.RightHandSide = "0.0"
      extrudeBuilderPublic.Limits.EndExtend.Value.RightHandSide = "2.0"
      If Round(SideOffsetValue, 3) = 0.0# Then
        extrudeBuilderPublic.Offset.Option = GeometricUtilities.Type.NoOffset
      Else
        extrudeBuilderPublic.Offset.Option = GeometricUtilities.Type.SymmetricOffset
        extrudeBuilderPublic.Offset.EndOffset.RightHandSide = SideOffsetValue.ToString
      End If
      extrudeBuilderPublic.ParentFeatureInternal = False

      extrudeBuilderPublic.Commit()

      Dim ThisFaceNum As Integer = -1
      ' ThisObj is handed back to the caller as the committed features, and each one is cast to
      ' Extrude so that its faces can be scanned.
      ThisObj = extrudeBuilderPublic.GetCommittedObjects()
      Dim ThisFeatureNum As Integer = ThisObj.Length - 1
      Dim ThisTestFeature As Features.Extrude = CType(extrudeBuilderPublic.GetFeature, Extrude)
      Dim ThisUfTestFeature As Features.Extrude = Nothing
      Dim FeatureFaceArray() As Face = Nothing
      Dim FeatureFaceNum As Integer = -1
      Dim I As Integer
      Dim K As Integer

      ' SheetFace is filled from index 0 using ThisFaceNum2 as the running last index, and it is
      ' trimmed at the end. If no face matches, the array ends up empty.
      ReDim SheetFace(10000)
      Dim ThisUV3(2) As Double
      Dim ThisUVArray2(1) As Double
      Dim ThisPt(2) As Double
      Dim ThisPt0(2) As Double
      Dim ThisVect1(2) As Double
      Dim ThisVect2(2) As Double
      Dim ThisVect3(2) As Double
      Dim ThisCur(2) As Double
      Dim ThisRad(1) As Double
      Dim ThisBox(3) As Double
      Dim ThisFaceNum2 As Integer = -1

      For I = 0 To ThisFeatureNum
        ThisUfTestFeature = CType(ThisObj(I), Extrude)
        Try
          FeatureFaceArray = ThisUfTestFeature.GetFaces()
          FeatureFaceNum = FeatureFaceArray.Length - 1
          If FeatureFaceNum > 10000 Then
            ReDim Preserve SheetFace(FeatureFaceNum)
          End If

          For K = 0 To FeatureFaceNum
            ' Each face is probed at the centre of its UV parameter box, and the point found there
            ' is mapped back to WCS so that its Z can be compared with ThisZCenPtWcs.
            ufSess.Modl.AskFaceUvMinmax(FeatureFaceArray(K).Tag, ThisBox)
            ThisUVArray2(0) = 0.5 * (ThisBox(0) + ThisBox(1))  ' 选择中点
            ThisUVArray2(1) = 0.5 * (ThisBox(2) + ThisBox(3))  ' 选择中点
            ufSess.Modl.AskFaceProps(FeatureFaceArray(K).Tag, ThisUVArray2, ThisPt, ThisPt0, ThisVect1,
                                     ThisVect2, ThisVect3, ThisCur, ThisRad)   ' 选择中心点下底面
            MapACS_to_WCS(ThisPt)
            ' For example, with ThisZCenPtWcs set to 0, a face whose probe point lies at WCS Z 0.1
            ' is kept, while one at Z 1.0, halfway up the extrusion, is skipped.
            If Abs(ThisPt(2) - ThisZCenPtWcs) < 1 / 4 Then ' 4分一英寸 的差值都认为是端面
              ThisFaceNum2 += 1
              SheetFace(ThisFaceNum2) = FeatureFaceArray(K)
            End If
          Next
        Catch ex As Exception
        End Try
      Next
      ReDim Preserve SheetFace(ThisFaceNum2)

      ' The builder is destroyed on the success path too, and the committed features stay in the
      ' part.
      extrudeBuilderPublic.Destroy()
      Exit Function

Line4:
    Catch ex As Exception
      If ExtrudeBuilderMade Then
        extrudeBuilderPublic.Destroy()
      End If
      CreateCurveSheetByExtrusionOnlyForVentHoleAndLine = False
      Exit Function
    End Try
  End Function

  ' ==============================================================================
  ' 2018年2月23日
  '  输入样条曲线，沿 实体要求方向 拉伸实体 创造相交所需的实体，并求取相交实体和两个零件的交线
  '  通过UG中的曲线特征实现，就可以获得最后两个所要创造的曲线,用于出风口孔或者出风线投影曲线使用到基准面上的操作
  ' ==============================================================================
  Public Function CreateCurveSheetByExtrusion_Test(ByVal ThisCurveObj() As Curve, ByVal ThisCurveIndex As Integer,
                                                   ByRef ThisObj() As NXObject, ByVal SideOffsetValue As Double) As Boolean
    ' Builds the same extrusion as CreateCurveSheetByExtrusionOnlyForVentHoleAndLine, along WCS +Z
    ' from 0 to 2 with an optional symmetric offset. It returns only the committed objects and
    ' does not filter any faces.
    Dim myTolerance As Double = 0.0254
    Dim myChainTolerance As Double = 0.25
    Dim mySection As Section
    mySection = TheWorkPart.Sections.CreateSection(myTolerance, myTolerance, myChainTolerance)
    Dim ExtrudeBuilderMade As Boolean = False

    Try
      CreateCurveSheetByExtrusion_Test = True
      If ThisCurveIndex < 0 Then
        CreateCurveSheetByExtrusion_Test = False
        ' A negative ThisCurveIndex jumps to the label before Catch, so the function returns False
        ' and ThisObj is left untouched.
        GoTo Line7
      End If

      extrudeBuilderPublic = TheWorkPart.Features.CreateExtrudeBuilder(nullNXOpen_Features_Feature)
      ExtrudeBuilderMade = True
      extrudeBuilderPublic.Section = mySection
      extrudeBuilderPublic.DistanceTolerance = myTolerance
      mySection.DistanceTolerance = myTolerance
      mySection.ChainingTolerance = 0.95 * myTolerance
      Dim PointRule2 As CurveDumbRule
      PointRule2 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(ThisCurveObj)
      mySection.AllowSelfIntersection(True)
      Dim SectionRule1(0) As SelectionIntentRule
      SectionRule1(0) = PointRule2
      Dim ThisSelFace As NXObject = Nothing
      Dim TempPoint1(2) As Double
      Dim TempPoint2(2) As Double
      Dim TempDist As Double = 0.0#
      Dim TempVect1(2) As Double

      TempPoint1(0) = 0.0#
      TempPoint1(1) = 0.0#
      TempPoint1(2) = 0.0#
      MapWCS_to_ACS(TempPoint1)
      Dim TempPt3 As Point3d = New Point3d(TempPoint1(0), TempPoint1(1), TempPoint1(2))
      mySection.AddToSection(SectionRule1, ThisSelFace, Nothing, Nothing, TempPt3, Section.Mode.Create, False)

      Dim TempPt1 As Point3d = New Point3d(TempPoint1(0), TempPoint1(1), TempPoint1(2))
      Dim TempPoint11(2) As Double
      Dim TempPoint12(2) As Double
      Dim TempVect3(2) As Double

      TempPoint11(0) = 0.0#
      TempPoint11(1) = 0.0#
      TempPoint11(2) = 0.0#
      TempPoint12(0) = 0.0#
      TempPoint12(1) = 0.0#
      TempPoint12(2) = 1.0#
      MapWCS_to_ACS(TempPoint11)
      MapWCS_to_ACS(TempPoint12)
      TempVect3(0) = TempPoint12(0) - TempPoint11(0)
      TempVect3(1) = TempPoint12(1) - TempPoint11(1)
      TempVect3(2) = TempPoint12(2) - TempPoint11(2)
      UnitVect(TempVect3)

      Dim TempVector1 As Vector3d = New Vector3d(TempVect3(0), TempVect3(1), TempVect3(2))
      Dim TempDirection1 As Direction
      TempDirection1 = TheWorkPart.Directions.CreateDirection(TempPt1, TempVector1, SmartObject.UpdateOption.WithinModeling)
      extrudeBuilderPublic.Direction = TempDirection1

      extrudeBuilderPublic.Limits.StartExtend.Value.RightHandSide = "0.0"
      extrudeBuilderPublic.Limits.EndExtend.Value.RightHandSide = "2.0"
      If Round(SideOffsetValue, 3) = 0.0# Then
        extrudeBuilderPublic.Offset.Option = GeometricUtilities.Type.NoOffset
      Else
        extrudeBuilderPublic.Offset.Option = GeometricUtilities.Type.SymmetricOffset
        extrudeBuilderPublic.Offset.EndOffset.RightHandSide = SideOffsetValue.ToString
      End If

      extrudeBuilderPublic.ParentFeatureInternal = False

      extrudeBuilderPublic.Commit()

      ' The committed objects are read before the builder is destroyed, since they are taken from
      ' the builder itself.
      ThisObj = extrudeBuilderPublic.GetCommittedObjects()
      extrudeBuilderPublic.Destroy()
      Exit Function

Line7:
    Catch ex As Exception
      ' The builder is destroyed only when it was created, and then the function reports failure.
      If ExtrudeBuilderMade Then
        extrudeBuilderPublic.Destroy()
      End If
      CreateCurveSheetByExtrusion_Test = False
      Exit Function
    End Try
  End Function

End Module
