' Reads back arc-text groups stored in the work part and tests vent-hole positions against them.
' GetDataFromTextGroup refills the shared TheTextGroupData array from group attributes, with
' TheTextGroupIndex as its last used index. It keeps only groups laid out under the current WCS
' around the same rotation centre as the holes. GetVentHoleBaseData copies the form's hole inputs
' into TheAirVentHoleBaseData, so both must run before HoleLocationOverLap, which reads both to
' check a hole against every stored group. ComputTextAngle_Len_Height measures the polar angle,
' mid radius and radial span of a group's curves, and the Activated handler shuts the tool down
' when the session no longer has a usable display part.
Imports NXOpen

Imports System.Math
Partial Public Class FormVentLine
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

#End Region

#Region " 窗体事件 "
    ''' <summary>
    ''' Runs each time the form regains focus. Each failing check closes or disposes TheFlagForm,
    ''' disposes this form and leaves, so later checks run only when earlier ones pass. Exceptions
    ''' are swallowed, so a failure inside a check leaves the form open.
    ''' </summary>
    Private Sub FormVentLine_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If TheSess.Parts.Display Is Nothing Then
                TheFlagForm.Close()
                MyBase.Dispose()
                Exit Sub
            End If
            ' 判断工作部件中值是否是O, 如果是这种情况,则表明部件没有打开或是已经都退出NX了!
            If ufSess.Part.AskNumParts <= 0 Then
                TheFlagForm.Dispose()
                MyBase.Dispose()
                Exit Sub
            End If
            ' The form is tied to the part it was started from (TheStartPartTag), so switching the
            ' display to any other part shows the error and closes the tool.
            If ufSess.Part.AskDisplayPart <> TheStartPartTag Then
                TheNXOpen_UI.NXMessageBox.Show("报警信息", NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" & TheDisplayPartName & "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                TheFlagForm.Close()
                MyBase.Dispose()
                Exit Sub
                ' 如果程序从一个部件中启动, 但在程序正在运行时却转换到了另一个部件下, 则程序必须立即退出才能保证安全使用 !
            End If
        Catch ex As Exception
            ' 此处程序员可使用各种所需的异常处理 !
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Samples every non-null curve in the group at ThisDivIndex+1 evenly spaced parameters and
    ''' expresses each point in polar form about cPt_Wcs after rotating it by ThisInputRefAngle. It
    ''' returns through ByRef the middle angle with the rotation added back, the middle radius, and
    ''' the radial span. ThisDivIndex must be at least 1, because with 0 the single step is 0/0.
    ''' With no non-null members the outputs are ThisInputRefAngle, 0 and 0.
    ''' </summary>
    Private Sub ComputTextAngle_Len_Height(ByVal ThisGroupTag As Tag, ByVal cPt_Wcs As Double(), ByVal ThisDivIndex As Integer, ByVal ThisInputRefAngle As Double, ByRef ThisAngle As Double, ByRef ThisRadius As Double, ByRef ThisHeight As Double)
        ' CurveDivPointValue is a class-level array that is only resized here, to one row of three
        ' coordinates per division point, so its old contents are discarded.
        ReDim CurveDivPointValue(0 To ThisDivIndex, 0 To 2)
        Dim SearchStep(0 To ThisDivIndex) As Double
        Dim CADR_Angle_Arc(0 To ThisDivIndex) As Double
        Dim CADR_Radius_Arc(0 To ThisDivIndex) As Double
        Dim MemberTagArray As Tag()
        Dim MemberNumber As Integer
        Dim IndexI, IndexK As Integer
        Dim MaxAngle, MinAngle, MaxHeight, MinHeight As Double
        Dim Seeded As Boolean = False
        'Defining Search Parameter.

        For IndexI = 0 To ThisDivIndex
            ' Normalised curve parameters from 0 to 1; for example, ThisDivIndex = 4 gives 0,
            ' 0.25, 0.5, 0.75 and 1.
            SearchStep(IndexI) = IndexI / ThisDivIndex

        Next
        MemberTagArray = Nothing
        Dim Xyz_array(0 To 2) As Double
        ' Fills MemberTagArray and MemberNumber with the group's members; null tags among them are
        ' skipped below.
        ufSess.Group.AskGroupData(ThisGroupTag, MemberTagArray, MemberNumber)

        'Searching Max and Min Radius and Angle.
        For IndexK = 0 To MemberNumber - 1
            If CInt(MemberTagArray(IndexK)) <> 0 Then
                For IndexI = 0 To ThisDivIndex
                    AskCurvePt(MemberTagArray(IndexK), SearchStep(IndexI), Xyz_array)

                    MapACS_to_WCS(Xyz_array)

                    ' The point is rotated about Z before cPt_Wcs is subtracted, so the centre is
                    ' compared in the rotated frame. The reference angle is added back at the end.
                    Rot_z(Xyz_array, ThisInputRefAngle)
                    Xyz_array(0) = Xyz_array(0) - cPt_Wcs(0)
                    Xyz_array(1) = Xyz_array(1) - cPt_Wcs(1)
                    Xyz_array(2) = Xyz_array(2) - cPt_Wcs(2)
                    ' Atan2 returns angles in −π..π and the min/max below treat that range as
                    ' linear. Text straddling the direction where Atan2 wraps would give a span
                    ' near 2π; the rotation above moves where that wrap falls.
                    CADR_Angle_Arc(IndexI) = Atan2(Xyz_array(1), Xyz_array(0))
                    ' The radius is the full 3D distance from the centre, so any Z offset of the
                    ' point adds to it.
                    CADR_Radius_Arc(IndexI) = GetVectModLength(Xyz_array)   '模长
                    ' The first sample of the first non-null member seeds the min/max values.
                    If Not Seeded Then
                        Seeded = True
                        MinAngle = CADR_Angle_Arc(0)
                        MaxAngle = CADR_Angle_Arc(0)
                        MinHeight = CADR_Angle_Arc(0)
                        MinHeight = CADR_Radius_Arc(0)  '若角度不等直接选择第一个点的角度作为min max值，遇到跨0面的问题
                        MaxHeight = CADR_Radius_Arc(0)
                    Else
                        If MinAngle > CADR_Angle_Arc(IndexI) Then
                            MinAngle = CADR_Angle_Arc(IndexI)
                        End If
                        If MaxAngle < CADR_Angle_Arc(IndexI) Then
                            MaxAngle = CADR_Angle_Arc(IndexI)
                        End If
                        If MinHeight > CADR_Radius_Arc(IndexI) Then
                            MinHeight = CADR_Radius_Arc(IndexI)
                        End If
                        If MaxHeight < CADR_Radius_Arc(IndexI) Then
                            MaxHeight = CADR_Radius_Arc(IndexI)
                        End If
                    End If
                Next
            End If
        Next

        ' Example: samples with angles from −0.2 to 0.4 and radii from 20 to 26 give an angle of
        ' 0.1 plus ThisInputRefAngle, a radius of 23 and a height of 6.
        ThisAngle = 0.5 * (MinAngle + MaxAngle) + ThisInputRefAngle
        ThisRadius = (0.5 * (MinHeight + MaxHeight))
        ThisHeight = MaxHeight - MinHeight

    End Sub

    ''' <summary>
    ''' Rebuilds TheTextGroupData from scratch by cycling through every group in the work part. It
    ''' keeps only groups whose stored WCS matches the current one and whose rotation centre
    ''' coincides in XY with ThisHoleRotCenPt_Wcs. TheTextGroupIndex ends as the index of the last
    ''' kept entry, or −1 when none match.
    ''' </summary>
    Private Sub GetDataFromTextGroup(ByVal ThisHoleRotCenPt_Wcs As Double())

        Dim GroupComp As Group = Nothing
        Dim thisGrpComptag As NXOpen.Tag = 0
        Dim RefType, RefSubtype As Integer
        Dim DeltaAngle1, DeltaAngle2 As Double
        Dim CircleCen_Wcs(0 To 2) As Double
        Dim ThisRotCenPt_Wcs(0 To 2) As Double
        Dim TextGroupData As TextGroupDataStruct
        Dim XVect_Wcs(0 To 2) As Double
        Dim YVect_Wcs(0 To 2) As Double
        Dim Cen_Wcs(0 To 2) As Double
        ' The current WCS axes and origin are expressed in ACS so they can be compared with the
        ' WCS saved in each group's attributes.
        XVect_Wcs(0) = 1.0
        XVect_Wcs(1) = 0.0
        XVect_Wcs(2) = 0.0
        YVect_Wcs(0) = 0.0
        YVect_Wcs(1) = 1.0
        YVect_Wcs(2) = 0.0
        Cen_Wcs(0) = 0.0
        Cen_Wcs(1) = 0.0
        Cen_Wcs(2) = 0.0
        'Map Wcs to Acs
        MapVectWCS_to_ACS(XVect_Wcs)
        MapVectWCS_to_ACS(YVect_Wcs)
        MapWCS_to_ACS(Cen_Wcs)
        TheTextGroupIndex = -1
        ' The array starts with TextGroupMaxIndex+1 slots, but only entries up to
        ' TheTextGroupIndex are valid.
        ReDim TheTextGroupData(TextGroupMaxIndex)
        Try

            Do
                'Circle Cycle Begin
                ufSess.Obj.CycleObjsInPart(TheWorkPart.Tag, UF.UFConstants.UF_group_type, thisGrpComptag)
                If CInt(thisGrpComptag) = 0 Then Exit Do  'if is ending of cycle. then quit this sub.
                ufSess.Obj.AskTypeAndSubtype(thisGrpComptag, RefType, RefSubtype)
                If RefType = UF.UFConstants.UF_group_type Then
                    GroupComp = Utilities.NXObjectManager.Get(thisGrpComptag)
                    ' Only groups carrying TheTextTotalRadius are treated as text groups, and the
                    ' other attributes are then read without checking for them. Val turns empty or
                    ' non-numeric text into 0.
                    If GroupComp.HasUserAttribute("TheTextTotalRadius", NXObject.AttributeType.String, -1) Then
                        'Initial Value Assigning.

                        TextGroupData.Radius = Val(GroupComp.GetUserAttribute("TheTextTotalRadius", NXObject.AttributeType.String, -1).StringValue)
                        TextGroupData.Angle = Val(GroupComp.GetUserAttribute("TheTextTotalAngle", NXObject.AttributeType.String, -1).StringValue)

                        TextGroupData.Width = Val(GroupComp.GetUserAttribute("TheTotalTextCenLen", NXObject.AttributeType.String, -1).StringValue)
                        TextGroupData.Heigth = Val(GroupComp.GetUserAttribute("TotalPartHeight", NXObject.AttributeType.String, -1).StringValue)
                        TextGroupData.WcsIniPt_Acs_x = Val(GroupComp.GetUserAttribute("OriAcsX", NXObject.AttributeType.String, -1).StringValue)
                        TextGroupData.WcsIniPt_Acs_y = Val(GroupComp.GetUserAttribute("OriAcsY", NXObject.AttributeType.String, -1).StringValue)
                        TextGroupData.WcsIniPt_Acs_z = Val(GroupComp.GetUserAttribute("OriAcsZ", NXObject.AttributeType.String, -1).StringValue)
                        TextGroupData.WcsXvect_Acs_x = Val(GroupComp.GetUserAttribute("xVect_X", NXObject.AttributeType.String, -1).StringValue)
                        TextGroupData.WcsXvect_Acs_y = Val(GroupComp.GetUserAttribute("xVect_Y", NXObject.AttributeType.String, -1).StringValue)
                        TextGroupData.WcsXvect_Acs_z = Val(GroupComp.GetUserAttribute("xVect_Z", NXObject.AttributeType.String, -1).StringValue)
                        TextGroupData.WcsYvect_Acs_x = Val(GroupComp.GetUserAttribute("yVect_X", NXObject.AttributeType.String, -1).StringValue)
                        TextGroupData.WcsYvect_Acs_y = Val(GroupComp.GetUserAttribute("yVect_Y", NXObject.AttributeType.String, -1).StringValue)
                        TextGroupData.WcsYvect_Acs_z = Val(GroupComp.GetUserAttribute("yVect_Z", NXObject.AttributeType.String, -1).StringValue)

                        TextGroupData.RotCenPt_Wcs_x = Val(GroupComp.GetUserAttribute("RotCenPt_X", NXObject.AttributeType.String, -1).StringValue)
                        TextGroupData.RotCenPt_Wcs_y = Val(GroupComp.GetUserAttribute("RotCenPt_Y", NXObject.AttributeType.String, -1).StringValue)
                        TextGroupData.RotCenPt_Wcs_z = Val(GroupComp.GetUserAttribute("RotCenPt_Z", NXObject.AttributeType.String, -1).StringValue)

                        DeltaAngle1 = RadianToDegree * VectAngle(XVect_Wcs(0), XVect_Wcs(1), XVect_Wcs(2), TextGroupData.WcsXvect_Acs_x, TextGroupData.WcsXvect_Acs_y, TextGroupData.WcsXvect_Acs_z)
                        DeltaAngle2 = RadianToDegree * VectAngle(YVect_Wcs(0), YVect_Wcs(1), YVect_Wcs(2), TextGroupData.WcsYvect_Acs_x, TextGroupData.WcsYvect_Acs_y, TextGroupData.WcsYvect_Acs_z)

                        CircleCen_Wcs(0) = TextGroupData.WcsIniPt_Acs_x
                        CircleCen_Wcs(1) = TextGroupData.WcsIniPt_Acs_y
                        CircleCen_Wcs(2) = TextGroupData.WcsIniPt_Acs_z
                        ' The group is used only if it was created under the same WCS: the origins
                        ' coincide and both axis pairs agree once the distance and the angles in
                        ' degrees are rounded to three decimals.
                        If Round(DistOfTwoPt(Cen_Wcs, CircleCen_Wcs), 3) = 0 And Round(DeltaAngle1, 3) = 0 And Round(DeltaAngle2, 3) = 0 Then
                            ThisRotCenPt_Wcs(0) = TextGroupData.RotCenPt_Wcs_x
                            ThisRotCenPt_Wcs(1) = TextGroupData.RotCenPt_Wcs_y
                            ThisRotCenPt_Wcs(2) = TextGroupData.RotCenPt_Wcs_z
                            ' Only the XY distance is compared, so rotation centres that differ
                            ' only in Z still match.
                            If Round(Dist_2D_OfTwoPt(ThisHoleRotCenPt_Wcs, ThisRotCenPt_Wcs), 3) = 0 Then
                                TheTextGroupIndex = TheTextGroupIndex + 1
                                ' Beyond the initial capacity, the array grows by one slot for
                                ' each extra match.
                                If TheTextGroupIndex > TextGroupMaxIndex Then
                                    ReDim Preserve TheTextGroupData(0 To TheTextGroupIndex)
                                End If
                                TheTextGroupData(TheTextGroupIndex).Width = TextGroupData.Width
                                TheTextGroupData(TheTextGroupIndex).Heigth = TextGroupData.Heigth
                                TheTextGroupData(TheTextGroupIndex).Radius = TextGroupData.Radius
                                TheTextGroupData(TheTextGroupIndex).Angle = TextGroupData.Angle

                                ' The radius is stored as an absolute value, so the radial band
                                ' test in HoleLocationOverLap still works when the saved radius is
                                ' negative.
                                If TheTextGroupData(TheTextGroupIndex).Radius < 0 Then
                                    TheTextGroupData(TheTextGroupIndex).Radius = -TheTextGroupData(TheTextGroupIndex).Radius
                                End If
                                TheTextGroupData(TheTextGroupIndex).WcsIniPt_Acs_x = TextGroupData.WcsIniPt_Acs_x
                                TheTextGroupData(TheTextGroupIndex).WcsIniPt_Acs_y = TextGroupData.WcsIniPt_Acs_y
                                TheTextGroupData(TheTextGroupIndex).WcsIniPt_Acs_z = TextGroupData.WcsIniPt_Acs_z
                                TheTextGroupData(TheTextGroupIndex).WcsXvect_Acs_x = TextGroupData.WcsXvect_Acs_x
                                TheTextGroupData(TheTextGroupIndex).WcsXvect_Acs_y = TextGroupData.WcsXvect_Acs_y
                                TheTextGroupData(TheTextGroupIndex).WcsXvect_Acs_z = TextGroupData.WcsXvect_Acs_z
                                TheTextGroupData(TheTextGroupIndex).WcsYvect_Acs_x = TextGroupData.WcsYvect_Acs_x
                                TheTextGroupData(TheTextGroupIndex).WcsYvect_Acs_y = TextGroupData.WcsYvect_Acs_y
                                TheTextGroupData(TheTextGroupIndex).WcsYvect_Acs_z = TextGroupData.WcsYvect_Acs_z
                                TheTextGroupData(TheTextGroupIndex).RotCenPt_Wcs_x = TextGroupData.RotCenPt_Wcs_x
                                TheTextGroupData(TheTextGroupIndex).RotCenPt_Wcs_y = TextGroupData.RotCenPt_Wcs_y
                                TheTextGroupData(TheTextGroupIndex).RotCenPt_Wcs_z = TextGroupData.RotCenPt_Wcs_z
                            End If
                        End If
                    End If
                End If
                'Circle Cycle End

            Loop While CInt(thisGrpComptag) <> 0
        Catch ex As Exception
            ' Any exception stops the scan, and the entries collected so far stay in
            ' TheTextGroupData.
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the form's hole settings into TheAirVentHoleBaseData, and the 16 radius/checkbox
    ''' pairs into LocalAirHoleRadiusDim and LocalAirHoleCheckOutDim.
    ''' </summary>
    Private Sub GetVentHoleBaseData()
        Dim IndexI As Integer
        TheAirVentHoleBaseData.NumOfArray = CInt(Val(TextBoxHoleNum.Text))
        ' The count is clamped to 1 so that an empty, zero or non-numeric entry cannot divide by
        ' zero below: "6" gives 60° spacing, and "abc" gives 1 hole at 360°.
        If TheAirVentHoleBaseData.NumOfArray < 1 Then
            TheAirVentHoleBaseData.NumOfArray = 1
        End If
        TheAirVentHoleBaseData.HoleDia = Val(TextBoxHoleDia.Text)
        TheAirVentHoleBaseData.OffsetDist = Val(TextBox_OffsetDist.Text)
        TheAirVentHoleBaseData.SweptLineOnCircleID = RdbSweptLine.Checked
        TheAirVentHoleBaseData.DefZeroAngle = Val(TextBoxZeroAngleDefine.Text)
        Dim SpaceAngle As Double
        SpaceAngle = 360.0 / TheAirVentHoleBaseData.NumOfArray
        If TheAirVentHoleBaseData.SweptLineOnCircleID Then

        Else
        End If

        'Get Dimension of the Radius and holethrough or holeblind.
        For IndexI = 0 To 15
            ' Indices 0 to 15 are always read, so both control arrays and both target arrays need
            ' at least 16 entries.
            LocalAirHoleRadiusDim(IndexI) = Val(LocalTextBox_Radius(IndexI).Text)
            LocalAirHoleCheckOutDim(IndexI) = LocalCheckBox(IndexI).Checked
        Next

    End Sub
    '' 以下函数用于判定现有HOLE是否与前面的TEXT重叠
    Private Function HoleLocationOverLap(ByVal ThisHolePt_Wcs As Double(), ByVal HoleLocationRad As Double, ByVal ThisHoleRotCenPt_Wcs As Double()) As Boolean
        ' Returns True when the hole lies inside the annular sector of any stored text group,
        ' widened by OffsetDist on every side. It returns False when TheTextGroupIndex is −1,
        ' because the loop then never runs.
        Dim IndexI As Integer
        Dim ThisVect1(0 To 2) As Double
        Dim ThisVect2(0 To 2) As Double
        Dim HoleWidth As Double
        ThisVect1(0) = ThisHolePt_Wcs(0) - ThisHoleRotCenPt_Wcs(0)
        ThisVect1(1) = ThisHolePt_Wcs(1) - ThisHoleRotCenPt_Wcs(1)
        ' Z is zeroed so that only the in-plane direction from the rotation centre is compared.
        ThisVect1(2) = 0.0
        HoleLocationOverLap = False
        For IndexI = 0 To TheTextGroupIndex
            ' Builds a unit vector toward the text group's centre angle, which is read as degrees.
            ThisVect2(0) = Cos(PiDivBy180 * TheTextGroupData(IndexI).Angle)
            ThisVect2(1) = Sin(PiDivBy180 * TheTextGroupData(IndexI).Angle)
            ThisVect2(2) = 0.0
            ' This is half the angular span in degrees: arc length (Width + 2·Offset) divided by
            ' Radius gives radians, and 90/π both halves and converts it. Example: Width 20,
            ' Offset 2 and Radius 30 give 0.8 rad, about 22.9° either side.
            HoleWidth = 90 / PI * (TheTextGroupData(IndexI).Width + 2.0 * TheAirVentHoleBaseData.OffsetDist) / TheTextGroupData(IndexI).Radius
            ' An overlap needs both an angle from the text's centre direction below the half span
            ' and a HoleLocationRad strictly inside Radius ± (Height/2 + Offset). The first
            ' matching group ends the search.
            If RadianToDegree * VectAngle(ThisVect1, ThisVect2) < HoleWidth And HoleLocationRad < TheTextGroupData(IndexI).Radius + 0.5 * TheTextGroupData(IndexI).Heigth + TheAirVentHoleBaseData.OffsetDist And HoleLocationRad > TheTextGroupData(IndexI).Radius - 0.5 * TheTextGroupData(IndexI).Heigth - TheAirVentHoleBaseData.OffsetDist Then
                HoleLocationOverLap = True
                Exit For
            End If
        Next
    End Function

End Class
