' Splits a set of curves lying around a circular arc into groups separated by angular gaps, and
' fills a placement frame for each group. The frame has angle and radius bounds, a centre point on
' the reference radius, and tangent and outward directions. SeparateArcCurveText saves the WCS and
' sets a temporary one centred on the arc, pointing toward the curves' mean midpoint. It samples
' each curve into polar bounds, scans the angle range in steps of StepLen of arc, sorts the curves
' between the gaps found, then computes every group's frame in absolute coordinates. The saved WCS
' is restored at the end. CheckCurveStringBreakPoint sizes the module-level point table
' ThePtValue2Dim and passes a copy of the curve tags to CheckCurveLoop.
Imports NXOpen
Imports NXOpen.UF
Imports System.Math
Imports NXOpen.Utilities
Imports System.Reflection
Imports System.DirectoryServices.ActiveDirectory
Imports System.Runtime.Serialization.Formatters.Binary


Partial Module Comput


    ''' <summary>
    ''' Polar extent of one input curve, measured in the temporary WCS set up by
    ''' SeparateArcCurveText; the gap scan and group sorting compare only these four bounds.
    ''' </summary>
    Public Structure SeparatorIniCurveStruct
        Dim CurveTag As Tag
        ''' <summary>
        ''' Angles are in degrees, counted from the direction that points from the arc centre toward
        ''' the mean curve midpoint. After the slant shift they are rounded to NumOutFormat digits.
        ''' </summary>
        Dim xaMin As Double
        Dim xaMax As Double
        ''' <summary>
        ''' Radii are XY-plane distances of the sampled points from the arc centre, without the
        ''' slant correction applied to the angles.
        ''' </summary>
        Dim yrMin As Double
        Dim yrMax As Double
    End Structure

    ''' <summary>
    ''' One output group of curves from SeparateArcCurveText. The angle and radius bounds are in the
    ''' temporary WCS; the point and direction fields are mapped back to absolute coordinates.
    ''' </summary>
    Public Structure SeparateCurveTextStruct
        ''' <summary>
        ''' Arrays are references, so copying this structure shares the tag array;
        ''' SeparateArcCurveText gives each group its own array sized for every input curve.
        ''' </summary>
        Dim CurveTag() As Tag
        ''' <summary>
        ''' Index of the last filled slot in CurveTag, or -1 while the group is empty; slots after
        ''' it are unused.
        ''' </summary>
        Dim CurveIndex As Integer
        ''' <summary>
        ''' Point on the reference radius at the group's middle angle, or along a marked curve's
        ''' normal, at the height of the mean curve midpoint.
        ''' </summary>
        Dim cPt_x As Double
        Dim cPt_y As Double
        Dim cPt_z As Double
        ''' <summary>
        ''' Unit tangent direction at the group's middle angle, derived from the outward direction
        ''' and the WCS Z axis.
        ''' </summary>
        Dim xVect_x As Double
        Dim xVect_y As Double
        Dim xVect_z As Double
        ''' <summary>
        ''' Outward radial direction at the group's middle angle. It is not replaced when a marked
        ''' curve changes the centre point.
        ''' </summary>
        Dim yVect_x As Double
        Dim yVect_y As Double
        Dim yVect_z As Double
        Dim yScale As Double
        ''' <summary>
        ''' Union of the member curves' angle bounds, in degrees.
        ''' </summary>
        Dim xaMax As Double
        Dim xaMin As Double
        ''' <summary>
        ''' Every group gets the same symmetric band of plus and minus ArcTextYScale, so all groups
        ''' share one height about the reference radius.
        ''' </summary>
        Dim yrMin As Double
        Dim yrMax As Double
        Dim Final_cPt_x As Double
        Dim Final_cPt_y As Double
        Dim Final_cPt_z As Double
        Dim Final_xVect_X As Double
        Dim Final_xVect_Y As Double
        Dim Final_xVect_Z As Double
        Dim Final_yVect_X As Double
        Dim Final_yVect_Y As Double
        Dim Final_yVect_Z As Double
        ''' <summary>
        ''' Actual smallest and largest radius among the group's member curves, kept apart from the
        ''' symmetric band above.
        ''' </summary>
        Dim yrMinReal As Double
        Dim yrMaxReal As Double
        Dim NormalLineTag As Tag
    End Structure

    ''' <summary>
    ''' Coordinates are held as separate x, y and z fields rather than arrays, so the structure
    ''' needs no ReDim before use.
    ''' </summary>
    Public Structure LineFormat
        Dim ColorDefault As Integer
        Dim FontDefault As Integer
        Dim LayerDefault As Integer
        Dim AdditionAttrib As Integer
        Dim SpeciallyLineID As Integer
        Dim Angle As Double
        Dim Length As Double
        Dim sPt_x As Double
        Dim sPt_y As Double
        Dim sPt_z As Double
        Dim ePt_x As Double
        Dim ePt_y As Double
        Dim ePt_z As Double
    End Structure

    ''' <summary>
    ''' Unlike the other format structures, the six coordinate and tangent arrays start as Nothing
    ''' and must be dimensioned before any element is written.
    ''' </summary>
    Public Structure SplineFormat
        Dim ColorDefault As Integer
        Dim FontDefault As Integer
        Dim LayerDefault As Integer
        Dim AdditionAttrib As Integer
        Dim NumPoint As Integer
        Dim NewSpline As Boolean
        Dim xPt() As Double
        Dim yPt() As Double
        Dim zPt() As Double
        Dim xTan() As Double
        Dim yTan() As Double
        Dim zTan() As Double
    End Structure

    Public Structure ArcFormat
        Dim ColorDefault As Integer
        Dim FontDefault As Integer
        Dim LayerDefault As Integer
        Dim AdditionAttrib As Integer
        Dim Radius As Double
        Dim Length As Double
        Dim stAngle As Double
        Dim edAngle As Double
        Dim sPt_x As Double
        Dim sPt_y As Double
        Dim sPt_z As Double
        Dim cPt_x As Double
        Dim cPt_y As Double
        Dim cPt_z As Double
        Dim ePt_x As Double
        Dim ePt_y As Double
        Dim ePt_z As Double
    End Structure

    Public Structure PointFormat
        Dim ColorDefault As Integer
        Dim FontDefault As Integer
        Dim LayerDefault As Integer
        Dim AdditionAttrib As Integer
        Dim PointValue_x As Double
        Dim PointValue_y As Double
        Dim PointValue_z As Double
    End Structure

    Public Structure DistDelatAndScaleStruct
        Dim Delat As Double
        Dim Scale As Double
    End Structure

    Public Structure DistHideCharType
        Dim CharName As String
        Dim HideCharID As Boolean
        Dim CharWidth As Double
    End Structure

    Public Structure ExtensionStruct
        Dim Value As Double
        Dim ValueChangedID As Boolean
    End Structure

    Public Structure FillStructure
        Dim CharDist As Double
        Dim SpaceCharWidth As Double
    End Structure

    Public Structure HzkExcelOutStruct
        Dim ItemIndex As Integer
        Dim ItemName As String
        Dim ItemRem As String
        Dim ItemOutID As Boolean
    End Structure

    Public Structure NormalScaleStruct
        Dim UpScale As Double
        Dim LowScale As Double
        Dim TotalScale As Double
    End Structure

    Public Structure PartSetupDataStruct
        Dim PartTextOut As Boolean
        Dim PartRadius As Double
        Dim PartAngle As Double
    End Structure


    ''' <summary>
    ''' Value type with many fields: assigning it copies every field, so a changed copy does not
    ''' alter the original.
    ''' </summary>
    Public Structure HZK_Struct
        Dim VirtualHzk As Integer
        Dim Hzk_Name As String
        Dim HzkDefaultLayerID As Boolean
        Dim HzkLayer As Integer
        Dim Type As Integer
        Dim ArcLengthOfCenLine As Double
        Dim Final_ArcLengthOfCenLine As Double
        Dim Width As Double
        Dim Width_Bak As Double
        Dim ArcLengthOfCenLine_Bak As Double '备份文件用于排序的中心线长度
        Dim Left_Right_Angle As Double
        Dim Width_OnlyUsePartProfile As Double
        Dim ArcLen_OnlyUsePartProfile As Double
        Dim AutoNormalScaleTop As Double
        Dim AutoNormalScaleBot As Double
        Dim CornerRadius As Double
        Dim CornerRadius2 As Double
        Dim BoundaryCount As Integer

        Dim BoundaryOffset As Double
        Dim RadiusDelat As String
        Dim AngleDelat As Double
        Dim ArcLenDelat As String
        Dim UseArcLenDelat As Boolean
        Dim DrawCenterLine As Boolean
        Dim CenterLineExten As Double
        Dim CenterRadius As Double
        Dim CenterAngle As Double
        Dim ArcArrayNum As Integer
        Dim ArcArrayLen As Double
        Dim FixedType As Integer
        Dim FixedLength As Double
        Dim HzkToLine As Boolean
        Dim DrawQiCao As Boolean
        Dim DrawDalbezoQiCao As Boolean
        Dim VentSlotWidth As Double
        Dim VentSideWidth As Double
        Dim VentFixedType As Integer
        Dim GetDalbezoSectionData As Boolean
        Dim DrawDalbezoSection As Boolean
        Dim Hzk_AutoUpd As Boolean
        Dim AutoHZK As Boolean
        Dim UseHZKAutoNormalScale As Integer
        Dim AutoHZK_RadiusAdd As Double
        Dim AutoHZK_CenLenAdd As Double

        Dim HzkThickType As Integer
        Dim HzkThickValue As Double
        Dim HzkMiddleThickValue As Double
        Dim BandWidth As Double

        Dim AutoOffsetSideID As Boolean
        Dim OffsetSideDistance As Double
        Dim OffsetSideDistUsed As Double

        Dim HoleTipDepth As Double '孔尖 深度
        Dim HoleThreadDepth As Double '螺纹 深度
        Dim HoleDalbezoLinkDepth As Double '缓冲槽 深度
        Dim HoleDia As Double '中心孔 直径
        Dim HoleSinkDia As Double '沉头孔 直径
        Dim HoleBoltIndex As Integer '沉头孔 螺纹规格
        Dim HoleEndDist As Double '孔尖 最后终点 距离两边线条的例题全部，目的是为了 保证相切的情况下，能够与上下线相切，求解二次曲线用。
        Dim HoleBoltToDraw As Boolean

        Dim CreateNormalHzk As Boolean
        Dim NormalHzkDepth As Double
        Dim NormalHzkBotBoltLen As Double
        Dim NormalHzkBotBoltWidth As Double
        Dim NormalHzkBotBoltDepth As Double
        Dim NormalHzkBotBoltPos As Integer
        Dim NormalHzkBotFaceType As Integer
        Dim NormalHzkBotDepthType As Integer
        Dim NormalHzkBotShapType As Integer
        Dim NormalHzkBotHoleDiameter As Double

        Dim HoleDiaManu As Boolean
        Dim HoleNumManu As Boolean
        Dim HoleNumCount As Integer

        Dim HoleMove As Boolean
        Dim HoleAddUsed As Boolean
        Dim HoleAddDist As Double

        Dim BoltHeadDia As Double
        Dim BoltHeadLen As Double
        Dim BoltHead_chmR As Double

        Dim Bolt_Len As Double
        Dim Bolt_WorkLen As Double
        Dim Bolt_sLen As Double
        Dim BoltMRad As Double
        Dim BoltDia As Double
        Dim BoltChmf As Double
        Dim FullCircleDia As Double '选择孔尖那个面的时候，获取的切片直径(或者用作孔尖的基准圆直径）


        '-----------窗体更新用
        Dim ChangeTheMainFormVisible As Boolean
    End Structure


    ''' <summary>
    ''' Drawing.Font is a reference type, so copies of this structure share one Font object rather
    ''' than holding separate fonts.
    ''' </summary>
    Public Structure TextFormat
        Dim FontType As Integer
        Dim CharFontAll As Drawing.Font
        Dim StrName As String
        Dim StrColor As Integer
        Dim LineLastChar As String
        Dim LineNextChar As String
    End Structure

    ''' <summary>
    ''' Same as TextFormat: CharFontAll is shared between copies, while the numeric and string
    ''' fields are copied independently.
    ''' </summary>
    Public Structure FinalFormat
        Dim LastCharFont As Integer
        Dim ThisCharFont As Integer
        Dim CharFontAll As Drawing.Font
        Dim LastChar As String
        Dim ThisChar As String
        Dim NextChar As String
        Dim Ascii As Integer
        Dim NumColor As Integer
        Dim cPt_X As Double
        Dim cPt_Y As Double
        Dim cPt_Z As Double
        Dim real_cPtX As Double
        Dim real_cPtY As Double
        Dim real_cPtZ As Double
        Dim LineNum As Integer
        Dim CharWidth As Double
        Dim TotalCharWidthInCurrentLine As Double
        Dim NcProgName As String
    End Structure

    ''' <summary>
    ''' The Collection field is Nothing until one is assigned with New, and copies of the structure
    ''' share the same Collection.
    ''' </summary>
    Public Structure AcadGroupCurveStruct
        Dim CurveTagCollection As Collection
        Dim CurveIndex As Integer
    End Structure

    ''' <summary>
    ''' ThisInputIndex is the last valid index in ThisInputCurveTag and must be at least 0, since it
    ''' is the divisor of the midpoint average. Radius and CenPt give the reference arc in WCS
    ''' terms. StepLen is the arc length of one scan step. The three tolerances control curve
    ''' sampling; ThisAngleTolearnce is in degrees. SlantAngle shears the angles by radial offset.
    ''' Results go to OutCurveTextTag, whose last index is returned in OutCurveTextIndex.
    ''' </summary>
    Public Sub SeparateArcCurveText(ByRef ThisInputCurveTag() As Tag, ByVal ThisInputIndex As Integer, ByVal Radius As Double, ByVal CenPt() As Double, ByVal StepLen As Double, _
                                        ByVal ThisAngleTolearnce As Double, ByVal ThisDistTolearnce As Double, ByVal ThisStepTolearnce As Double, ByVal SlantAngle As Double, _
                                        ByRef OutCurveTextTag() As SeparateCurveTextStruct, ByRef OutCurveTextIndex As Integer, ByVal CollectDeleteID As Boolean)
        Dim i, j, k As Integer
        Dim cPt(2) As Double
        Dim Mass_CenPt(2) As Double
        Dim GetVirtCurveMassCen(2) As Double
        Dim ThisCurveMidPt(2) As Double
        Dim CurveTag As Tag
        ' The current WCS tag is saved here because SetWcsByTwoVect below replaces the WCS; the
        ' Finally block puts this one back even when an exception is caught.
        UFSession.GetUFSession.Csys.AskWcs(CurveTag)
        Dim ArcxVect(2) As Double
        Dim ArcYVect(2) As Double
        Dim XvectACS(2) As Double
        Dim YvectACS(2) As Double
        Dim BreakPointExist As Boolean = False

        Dim nVect(2) As Double
        Dim cVect(2) As Double
        Dim DeltaAngle As Double
        Dim CurvexaMin, CurvexaMax, CurveyrMin, CurveyrMax As Double

        Try
            ' WCS Z axis expressed in absolute coordinates; it becomes the normal of the temporary
            ' WCS and later turns radial directions into tangents.
            ArcYVect(0) = 0.0#
            ArcYVect(1) = 0.0#
            ArcYVect(2) = 1.0#
            MapVectWCS_to_ACS(ArcYVect)

            ' The arc centre, given in WCS terms, becomes the origin of the temporary WCS, so
            ' every later radius and angle is measured from it.
            XvectACS(0) = CenPt(0)
            XvectACS(1) = CenPt(1)
            XvectACS(2) = CenPt(2)
            MapWCS_to_ACS(XvectACS)

            '首先获得圆心
            For j = 0 To ThisInputIndex
                ' The mean of the curve midpoints (parameter 0.5) only sets the temporary X axis
                ' and the height of the output centre points.
                AskCurvePt(ThisInputCurveTag(j), 0.5, ThisCurveMidPt)
                If j = 0 Then
                    Mass_CenPt(0) = ThisCurveMidPt(0)
                    Mass_CenPt(1) = ThisCurveMidPt(1)
                    Mass_CenPt(2) = ThisCurveMidPt(2)
                Else
                    Mass_CenPt(0) = Mass_CenPt(0) + ThisCurveMidPt(0)
                    Mass_CenPt(1) = Mass_CenPt(1) + ThisCurveMidPt(1)
                    Mass_CenPt(2) = Mass_CenPt(2) + ThisCurveMidPt(2)
                End If
            Next
            ' For example, three curves with midpoint X values of 10, 20 and 30 give a mean X of
            ' 60 / 3 = 20.
            Mass_CenPt(0) = Mass_CenPt(0) / (ThisInputIndex + 1)
            Mass_CenPt(1) = Mass_CenPt(1) / (ThisInputIndex + 1)
            Mass_CenPt(2) = Mass_CenPt(2) / (ThisInputIndex + 1)
            ' An absolute-coordinate copy is kept here and mapped into the new WCS only after that
            ' WCS exists, because the copy above is mapped through the old WCS.
            GetVirtCurveMassCen(0) = Mass_CenPt(0)
            GetVirtCurveMassCen(1) = Mass_CenPt(1)
            GetVirtCurveMassCen(2) = Mass_CenPt(2)
            MapACS_to_WCS(Mass_CenPt)


            ' Direction from the arc centre to the mean midpoint, flattened into the WCS XY plane.
            ' Making it the temporary X axis places the curves around angle 0. This keeps their
            ' angles away from the plus or minus 180 degree jump of Atan2, as long as they span
            ' less than a full turn.
            ArcxVect(0) = Mass_CenPt(0) - CenPt(0)
            ArcxVect(1) = Mass_CenPt(1) - CenPt(1)
            ArcxVect(2) = 0.0#
            UnitVect(ArcxVect)
            MapVectWCS_to_ACS(ArcxVect)
            UnitVect(ArcxVect)
            ' The Y axis is derived from the normal and the new X axis through Vect1XtoVect2, and
            ' the temporary WCS is then set at the arc centre.
            Vect1XtoVect2(ArcYVect, ArcxVect, YvectACS)
            SetWcsByTwoVect(ArcxVect, YvectACS, XvectACS)

            ' From here on, the Z value of this point gives the height of every output centre
            ' point.
            MapACS_to_WCS(GetVirtCurveMassCen)

            Dim ArcAngle As Double
            Dim DeltaX As Double
            Dim CalRadius As Double
            Dim ArcTextYScale As Double
            ' Converts the step arc length into a step angle in degrees: StepLen 2 on Radius 50
            ' gives 0.04 rad, about 2.29 degrees.
            ArcAngle = RadianToDegree * StepLen / Radius
            Dim ThisIniCurveStruct() As SeparatorIniCurveStruct
            ReDim ThisIniCurveStruct(ThisInputIndex)
            Dim ThisInputPtNum As Integer
            ThisInputPtNum = -1
            Dim ThisPtValue() As Double
            Dim ThisPtValueMap() As Double
            Dim ThisPtValueCalAngle() As Double
            Dim ThisPtValueCalRadius() As Double
            ReDim ThisPtValueMap(2)
            ReDim ThisPtValueCalAngle(2)
            ReDim ThisPtValueCalRadius(3)

            ' Stays -1 only if an exception stops the method before any group is built.
            OutCurveTextIndex = -1
            '这部分剥离短直线并分成两块
            BreakPointExist = False
            ' When requested, this restarts the module-level delete list and queues every input
            ' curve on it.
            If CollectDeleteID = True Then TheDeleteIndex = -1
            For j = 0 To ThisInputIndex
                If CollectDeleteID = True Then CollectDeleteObj(ThisInputCurveTag(j))
                ' The angle tolerance is passed in radians; the points come back as a flat x, y, z
                ' array, with point k at indices 3k to 3k+2.
                UFSession.GetUFSession.Modl.AskCurvePoints(ThisInputCurveTag(j), ThisDistTolearnce, PiDivBy180 * ThisAngleTolearnce, ThisStepTolearnce, ThisInputPtNum, ThisPtValue)
                ' Turns the returned point count into the last point index for the loop below.
                ThisInputPtNum = ThisInputPtNum - 1
                ThisIniCurveStruct(j).CurveTag = ThisInputCurveTag(j)
                For k = 0 To ThisInputPtNum
                    ThisPtValueMap(0) = ThisPtValue(3 * k)
                    ThisPtValueMap(1) = ThisPtValue(3 * k + 1)
                    ThisPtValueMap(2) = ThisPtValue(3 * k + 2)
                    ' Sampled points are mapped into the temporary WCS so that the radius and
                    ' angle are measured about the arc centre.
                    MapACS_to_WCS(ThisPtValueMap)
                    ThisPtValueCalAngle(0) = ThisPtValueMap(0)
                    ThisPtValueCalAngle(1) = ThisPtValueMap(1)
                    ThisPtValueCalAngle(2) = 0.0#
                    UnitVect(ThisPtValueCalAngle)

                    ' Distance in the WCS XY plane, so any Z offset of the curve does not change
                    ' the radius.
                    CalRadius = Sqrt(ThisPtValueMap(0) * ThisPtValueMap(0) + ThisPtValueMap(1) * ThisPtValueMap(1))
                    ' Shear correction: a point's angle is shifted in proportion to its distance
                    ' from the reference radius. With Radius 50, CalRadius 55 and SlantAngle 10,
                    ' the shift is 5 * 0.1763 / 50 = 0.0176 rad, about 1.01 degrees.
                    DeltaAngle = (CalRadius - Radius) * Tan(PiDivBy180 * SlantAngle) / Radius
                    DeltaX = RadianToDegree * (Atan2(ThisPtValueMap(1), ThisPtValueMap(0)) + DeltaAngle)
                    ' Rounding makes angles that differ only by numerical noise compare equal in
                    ' the gap scan.
                    DeltaX = Round(DeltaX, NumOutFormat)
                    ' The first point of each curve seeds its bounds, so a curve's extent never
                    ' mixes with values from an earlier curve that had points.
                    If k = 0 Then
                        CurvexaMin = DeltaX
                        CurvexaMax = DeltaX
                        CurveyrMin = CalRadius
                        CurveyrMax = CalRadius
                    Else
                        If CurvexaMin > DeltaX Then CurvexaMin = DeltaX
                        If CurvexaMax < DeltaX Then CurvexaMax = DeltaX
                        If CurveyrMin > CalRadius Then CurveyrMin = CalRadius
                        If CurveyrMax < CalRadius Then CurveyrMax = CalRadius
                    End If
                Next
                ThisIniCurveStruct(j).xaMax = CurvexaMax
                ThisIniCurveStruct(j).xaMin = CurvexaMin
                ThisIniCurveStruct(j).yrMax = CurveyrMax
                ThisIniCurveStruct(j).yrMin = CurveyrMin

                ' Slots 0 to 3 accumulate the overall minimum angle, maximum angle, minimum radius
                ' and maximum radius across all curves.
                If j = 0 Then
                    ThisPtValueCalRadius(0) = CurvexaMin
                    ThisPtValueCalRadius(1) = CurvexaMax
                    ThisPtValueCalRadius(2) = CurveyrMin
                    ThisPtValueCalRadius(3) = CurveyrMax
                Else
                    If ThisPtValueCalRadius(0) > CurvexaMin Then ThisPtValueCalRadius(0) = CurvexaMin
                    If ThisPtValueCalRadius(1) < CurvexaMax Then ThisPtValueCalRadius(1) = CurvexaMax
                    If ThisPtValueCalRadius(2) > CurveyrMin Then ThisPtValueCalRadius(2) = CurveyrMin
                    If ThisPtValueCalRadius(3) < CurveyrMax Then ThisPtValueCalRadius(3) = CurveyrMax
                End If
            Next

            ' Half-height of the shared radial band: the larger of half the band width and each
            ' edge's distance from Radius. Radii 48 to 56 with Radius 50 give max(4, 2, 6) = 6.
            ArcTextYScale = 0.5 * Abs(ThisPtValueCalRadius(3) - ThisPtValueCalRadius(2))
            If ArcTextYScale < Abs(ThisPtValueCalRadius(2) - Radius) Then ArcTextYScale = Abs(ThisPtValueCalRadius(2) - Radius)
            If ArcTextYScale < Abs(ThisPtValueCalRadius(3) - Radius) Then ArcTextYScale = Abs(ThisPtValueCalRadius(3) - Radius)


            '选中区域
            Dim IniStringPointNum As Integer
            ' ThisPtValue is reused to hold the gap angles found by the scan. Each curve's covered
            ' steps form one contiguous run, so there can be no more gaps than curves.
            ReDim ThisPtValue(ThisInputIndex)
            Dim ThisTangCheck As Boolean
            Dim LastCheckSign As Boolean
            Dim ArcTextIndex As Integer
            ' CalRadius is reused as the scan angle in degrees, starting at the smallest curve
            ' angle, which is always covered.
            CalRadius = ThisPtValueCalRadius(0)
            ThisTangCheck = True
            LastCheckSign = False
            ArcTextIndex = -1
            ' The scan runs a margin of 1.5 angle tolerances past the largest curve angle.
            Do While CalRadius <= ThisPtValueCalRadius(1) + 1.5 * ThisAngleTolearnce
                ThisTangCheck = True
                For j = 0 To ThisInputIndex
                    ' A step counts as covered if some curve spans the angle, or if a curve lies
                    ' entirely inside the step just passed. The second test catches curves shorter
                    ' than one step that fall between two sample angles.
                    If (CalRadius >= ThisIniCurveStruct(j).xaMin And CalRadius <= ThisIniCurveStruct(j).xaMax) _
                        Or (ThisIniCurveStruct(j).xaMin >= CalRadius - ArcAngle And ThisIniCurveStruct(j).xaMax <= CalRadius) Then
                        ThisTangCheck = False
                        Exit For
                    End If
                Next
                ' Only a change from covered to free records a gap, so a run of free steps yields
                ' one gap angle, taken at its first step.
                If LastCheckSign = False And ThisTangCheck = True Then
                    ArcTextIndex = ArcTextIndex + 1
                    ThisPtValue(ArcTextIndex) = CalRadius
                End If
                CalRadius = CalRadius + ArcAngle
                LastCheckSign = ThisTangCheck
            Loop
            ' Trims the gap list to the gaps found; with none, it becomes an empty array.
            ReDim Preserve ThisPtValue(ArcTextIndex)
            ' No gap means a single group holding every curve, bounded by the overall angle and
            ' radius limits.
            If ArcTextIndex = -1 Then
                ReDim OutCurveTextTag(0)
                ReDim OutCurveTextTag(0).CurveTag(ThisInputIndex)
                OutCurveTextTag(0).CurveIndex = ThisInputIndex
                OutCurveTextTag(0).xaMax = ThisPtValueCalRadius(1)
                OutCurveTextTag(0).xaMin = ThisPtValueCalRadius(0)

                OutCurveTextTag(0).yrMinReal = ThisPtValueCalRadius(2)
                OutCurveTextTag(0).yrMaxReal = ThisPtValueCalRadius(3)
                ' The band is symmetric about the reference radius rather than about the curves'
                ' own radii.
                OutCurveTextTag(0).yrMin = -ArcTextYScale
                OutCurveTextTag(0).yrMax = ArcTextYScale

                For j = 0 To ThisInputIndex
                    OutCurveTextTag(0).CurveTag(j) = ThisIniCurveStruct(j).CurveTag
                Next
                OutCurveTextIndex = 0

                '计算旋转角度
                ThisCurveMidPt(0) = Cos(0.008726646259971648 * (ThisPtValueCalRadius(0) + ThisPtValueCalRadius(1)))
                ThisCurveMidPt(1) = Sin(0.008726646259971648 * (ThisPtValueCalRadius(0) + ThisPtValueCalRadius(1)))
                ThisCurveMidPt(2) = 0.0#
                MapVectWCS_to_ACS(ThisCurveMidPt)

                ' Tangent direction is derived from the outward radial direction and the WCS
                ' normal, then normalised.
                Vect1XtoVect2(ThisCurveMidPt, ArcYVect, ArcxVect)
                UnitVect(ArcxVect)
                OutCurveTextTag(0).xVect_x = ArcxVect(0)
                OutCurveTextTag(0).xVect_y = ArcxVect(1)
                OutCurveTextTag(0).xVect_z = ArcxVect(2)
                OutCurveTextTag(0).yVect_x = ThisCurveMidPt(0)
                OutCurveTextTag(0).yVect_y = ThisCurveMidPt(1)
                OutCurveTextTag(0).yVect_z = ThisCurveMidPt(2)

                '// 最后中心位置
                '需要判断是否是有断点的，如果是有断点的。


                nVect(0) = Cos(0.008726646259971648 * (ThisPtValueCalRadius(0) + ThisPtValueCalRadius(1)))
                nVect(1) = Sin(0.008726646259971648 * (ThisPtValueCalRadius(0) + ThisPtValueCalRadius(1)))
                nVect(2) = 0.0#
                If BreakPointExist = True Then
                    DeltaAngle = RadianToDegree * VectAngle(nVect, cVect)
                    If DeltaAngle > 60.0# And DeltaAngle < 120.0# Then
                        Rot_z(cVect, 0.5 * Pi)
                        UnitVect(cVect)
                    End If
                    If DeltaAngle < 30.0# Then
                        nVect(0) = cVect(0)
                        nVect(1) = cVect(1)
                        nVect(2) = cVect(2)
                    End If
                    If DeltaAngle > 150.0# Then
                        nVect(0) = -cVect(0)
                        nVect(1) = -cVect(1)
                        nVect(2) = -cVect(2)
                    End If
                End If
                ' Places the centre on the reference radius along the chosen direction, at the
                ' height of the mean midpoint, then maps it to absolute coordinates.
                ThisCurveMidPt(0) = Radius * nVect(0)
                ThisCurveMidPt(1) = Radius * nVect(1)
                ThisCurveMidPt(2) = GetVirtCurveMassCen(2)
                MapWCS_to_ACS(ThisCurveMidPt)

                OutCurveTextTag(0).cPt_x = ThisCurveMidPt(0)
                OutCurveTextTag(0).cPt_y = ThisCurveMidPt(1)
                OutCurveTextTag(0).cPt_z = ThisCurveMidPt(2)

            End If
            ' One gap gives two groups. No curve can span the gap angle, since that step was free,
            ' so each curve falls into exactly one side.
            If ArcTextIndex = 0 Then
                ReDim OutCurveTextTag(1)
                ReDim OutCurveTextTag(0).CurveTag(ThisInputIndex)
                ReDim OutCurveTextTag(1).CurveTag(ThisInputIndex)
                OutCurveTextTag(0).CurveIndex = -1
                OutCurveTextTag(1).CurveIndex = -1
                For j = 0 To ThisInputIndex
                    ' Curves ending before the gap go to group 0; the first member seeds the
                    ' bounds and later members widen them.
                    If ThisIniCurveStruct(j).xaMax < ThisPtValue(0) Then
                        OutCurveTextTag(0).CurveIndex = OutCurveTextTag(0).CurveIndex + 1
                        OutCurveTextTag(0).CurveTag(OutCurveTextTag(0).CurveIndex) = ThisIniCurveStruct(j).CurveTag
                        If OutCurveTextTag(0).CurveIndex = 0 Then
                            OutCurveTextTag(0).xaMin = ThisIniCurveStruct(j).xaMin
                            OutCurveTextTag(0).xaMax = ThisIniCurveStruct(j).xaMax
                        Else
                            If OutCurveTextTag(0).xaMin > ThisIniCurveStruct(j).xaMin Then OutCurveTextTag(0).xaMin = ThisIniCurveStruct(j).xaMin
                            If OutCurveTextTag(0).xaMax < ThisIniCurveStruct(j).xaMax Then OutCurveTextTag(0).xaMax = ThisIniCurveStruct(j).xaMax
                        End If

                        If OutCurveTextTag(0).CurveIndex = 0 Then
                            OutCurveTextTag(0).yrMinReal = ThisIniCurveStruct(j).yrMin
                            OutCurveTextTag(0).yrMaxReal = ThisIniCurveStruct(j).yrMax
                        Else
                            If OutCurveTextTag(0).yrMinReal > ThisIniCurveStruct(j).yrMin Then OutCurveTextTag(0).yrMinReal = ThisIniCurveStruct(j).yrMin
                            If OutCurveTextTag(0).yrMaxReal < ThisIniCurveStruct(j).yrMax Then OutCurveTextTag(0).yrMaxReal = ThisIniCurveStruct(j).yrMax
                        End If

                        OutCurveTextTag(0).yrMin = -ArcTextYScale
                        OutCurveTextTag(0).yrMax = ArcTextYScale
                    End If
                    ' Curves starting after the gap go to group 1, with the same seeding and
                    ' widening of bounds.
                    If ThisIniCurveStruct(j).xaMin > ThisPtValue(0) Then
                        OutCurveTextTag(1).CurveIndex = OutCurveTextTag(1).CurveIndex + 1
                        OutCurveTextTag(1).CurveTag(OutCurveTextTag(1).CurveIndex) = ThisIniCurveStruct(j).CurveTag
                        If OutCurveTextTag(1).CurveIndex = 0 Then
                            OutCurveTextTag(1).xaMin = ThisIniCurveStruct(j).xaMin
                            OutCurveTextTag(1).xaMax = ThisIniCurveStruct(j).xaMax
                        Else
                            If OutCurveTextTag(1).xaMin > ThisIniCurveStruct(j).xaMin Then OutCurveTextTag(1).xaMin = ThisIniCurveStruct(j).xaMin
                            If OutCurveTextTag(1).xaMax < ThisIniCurveStruct(j).xaMax Then OutCurveTextTag(1).xaMax = ThisIniCurveStruct(j).xaMax
                        End If

                        If OutCurveTextTag(1).CurveIndex = 0 Then
                            OutCurveTextTag(1).yrMinReal = ThisIniCurveStruct(j).yrMin
                            OutCurveTextTag(1).yrMaxReal = ThisIniCurveStruct(j).yrMax
                        Else
                            If OutCurveTextTag(1).yrMinReal > ThisIniCurveStruct(j).yrMin Then OutCurveTextTag(1).yrMinReal = ThisIniCurveStruct(j).yrMin
                            If OutCurveTextTag(1).yrMaxReal < ThisIniCurveStruct(j).yrMax Then OutCurveTextTag(1).yrMaxReal = ThisIniCurveStruct(j).yrMax
                        End If

                        OutCurveTextTag(1).yrMin = -ArcTextYScale
                        OutCurveTextTag(1).yrMax = ArcTextYScale
                    End If
                Next
                OutCurveTextIndex = 1
            End If
            ' With n gaps there are n + 1 groups: for example, two gaps give groups 0, 1 and 2,
            ' and OutCurveTextIndex is 2.
            If ArcTextIndex > 0 Then
                OutCurveTextIndex = ArcTextIndex + 1
                ' Every group gets a tag array sized for all input curves and starts empty, with
                ' CurveIndex -1.
                ReDim OutCurveTextTag(OutCurveTextIndex)
                For j = 0 To OutCurveTextIndex
                    ReDim OutCurveTextTag(j).CurveTag(ThisInputIndex)
                    OutCurveTextTag(j).CurveIndex = -1
                Next
                For j = 0 To ThisInputIndex
                    If ThisIniCurveStruct(j).xaMax < ThisPtValue(0) Then
                        OutCurveTextTag(0).CurveIndex = OutCurveTextTag(0).CurveIndex + 1
                        OutCurveTextTag(0).CurveTag(OutCurveTextTag(0).CurveIndex) = ThisIniCurveStruct(j).CurveTag
                        If OutCurveTextTag(0).CurveIndex = 0 Then
                            OutCurveTextTag(0).xaMin = ThisIniCurveStruct(j).xaMin
                            OutCurveTextTag(0).xaMax = ThisIniCurveStruct(j).xaMax
                        Else
                            If OutCurveTextTag(0).xaMin > ThisIniCurveStruct(j).xaMin Then OutCurveTextTag(0).xaMin = ThisIniCurveStruct(j).xaMin
                            If OutCurveTextTag(0).xaMax < ThisIniCurveStruct(j).xaMax Then OutCurveTextTag(0).xaMax = ThisIniCurveStruct(j).xaMax
                        End If

                        If OutCurveTextTag(0).CurveIndex = 0 Then
                            OutCurveTextTag(0).yrMinReal = ThisIniCurveStruct(j).yrMin
                            OutCurveTextTag(0).yrMaxReal = ThisIniCurveStruct(j).yrMax
                        Else
                            If OutCurveTextTag(0).yrMinReal > ThisIniCurveStruct(j).yrMin Then OutCurveTextTag(0).yrMinReal = ThisIniCurveStruct(j).yrMin
                            If OutCurveTextTag(0).yrMaxReal < ThisIniCurveStruct(j).yrMax Then OutCurveTextTag(0).yrMaxReal = ThisIniCurveStruct(j).yrMax
                        End If

                        OutCurveTextTag(0).yrMin = -ArcTextYScale
                        OutCurveTextTag(0).yrMax = ArcTextYScale
                    End If
                    ' The last group collects the curves that begin after the final gap.
                    If ThisIniCurveStruct(j).xaMin > ThisPtValue(ArcTextIndex) Then

                        OutCurveTextTag(OutCurveTextIndex).CurveIndex = OutCurveTextTag(OutCurveTextIndex).CurveIndex + 1
                        OutCurveTextTag(OutCurveTextIndex).CurveTag(OutCurveTextTag(OutCurveTextIndex).CurveIndex) = ThisIniCurveStruct(j).CurveTag
                        If OutCurveTextTag(OutCurveTextIndex).CurveIndex = 0 Then
                            OutCurveTextTag(OutCurveTextIndex).xaMin = ThisIniCurveStruct(j).xaMin
                            OutCurveTextTag(OutCurveTextIndex).xaMax = ThisIniCurveStruct(j).xaMax
                        Else
                            If OutCurveTextTag(OutCurveTextIndex).xaMin > ThisIniCurveStruct(j).xaMin Then OutCurveTextTag(OutCurveTextIndex).xaMin = ThisIniCurveStruct(j).xaMin
                            If OutCurveTextTag(OutCurveTextIndex).xaMax < ThisIniCurveStruct(j).xaMax Then OutCurveTextTag(OutCurveTextIndex).xaMax = ThisIniCurveStruct(j).xaMax
                        End If

                        If OutCurveTextTag(OutCurveTextIndex).CurveIndex = 0 Then
                            OutCurveTextTag(OutCurveTextIndex).yrMinReal = ThisIniCurveStruct(j).yrMin
                            OutCurveTextTag(OutCurveTextIndex).yrMaxReal = ThisIniCurveStruct(j).yrMax
                        Else
                            If OutCurveTextTag(OutCurveTextIndex).yrMinReal > ThisIniCurveStruct(j).yrMin Then OutCurveTextTag(OutCurveTextIndex).yrMinReal = ThisIniCurveStruct(j).yrMin
                            If OutCurveTextTag(OutCurveTextIndex).yrMaxReal < ThisIniCurveStruct(j).yrMax Then OutCurveTextTag(OutCurveTextIndex).yrMaxReal = ThisIniCurveStruct(j).yrMax
                        End If

                        OutCurveTextTag(OutCurveTextIndex).yrMin = -ArcTextYScale
                        OutCurveTextTag(OutCurveTextIndex).yrMax = ArcTextYScale
                    End If
                Next
                ' Group k + 1 collects the curves lying strictly between gap k and gap k + 1; this
                ' covers every group except the first and last.
                For j = 0 To ThisInputIndex
                    For k = 0 To OutCurveTextIndex - 2
                        If ThisIniCurveStruct(j).xaMin > ThisPtValue(k) And ThisIniCurveStruct(j).xaMax < ThisPtValue(k + 1) Then
                            OutCurveTextTag(k + 1).CurveIndex = OutCurveTextTag(k + 1).CurveIndex + 1
                            OutCurveTextTag(k + 1).CurveTag(OutCurveTextTag(k + 1).CurveIndex) = ThisIniCurveStruct(j).CurveTag
                            If OutCurveTextTag(k + 1).CurveIndex = 0 Then
                                OutCurveTextTag(k + 1).xaMin = ThisIniCurveStruct(j).xaMin
                                OutCurveTextTag(k + 1).xaMax = ThisIniCurveStruct(j).xaMax
                            Else
                                If OutCurveTextTag(k + 1).xaMin > ThisIniCurveStruct(j).xaMin Then OutCurveTextTag(k + 1).xaMin = ThisIniCurveStruct(j).xaMin
                                If OutCurveTextTag(k + 1).xaMax < ThisIniCurveStruct(j).xaMax Then OutCurveTextTag(k + 1).xaMax = ThisIniCurveStruct(j).xaMax
                            End If

                            If OutCurveTextTag(k + 1).CurveIndex = 0 Then
                                OutCurveTextTag(k + 1).yrMinReal = ThisIniCurveStruct(j).yrMin
                                OutCurveTextTag(k + 1).yrMaxReal = ThisIniCurveStruct(j).yrMax
                            Else
                                If OutCurveTextTag(k + 1).yrMinReal > ThisIniCurveStruct(j).yrMin Then OutCurveTextTag(k + 1).yrMinReal = ThisIniCurveStruct(j).yrMin
                                If OutCurveTextTag(k + 1).yrMaxReal < ThisIniCurveStruct(j).yrMax Then OutCurveTextTag(k + 1).yrMaxReal = ThisIniCurveStruct(j).yrMax
                            End If

                            OutCurveTextTag(k + 1).yrMin = -ArcTextYScale
                            OutCurveTextTag(k + 1).yrMax = ArcTextYScale
                        End If
                    Next
                Next
            End If

            '完成输出
            ReDim Preserve OutCurveTextTag(OutCurveTextIndex)
            ' Builds each group's placement frame, including the single group of the no-gap case,
            ' overwriting the values set earlier in that branch.
            For j = 0 To OutCurveTextIndex

                '判断部分线体是否有输出条件。
                BreakPointExist = False
                For k = 0 To OutCurveTextTag(j).CurveIndex
                    ' The first member curve that carries the string user attribute tested here
                    ' supplies a direction that can replace the mean radial direction.
                    If CType(NXObjectManager.Get(OutCurveTextTag(j).CurveTag(k)), NXObject).HasUserAttribute("CharExactRadVectID_Telvizo1990", NXObject.AttributeType.String, -1) = True Then
                        BreakPointExist = True
                        ' Tangent of the marked curve at its midpoint, flattened into the WCS XY
                        ' plane and normalised.
                        AskCurveTan(OutCurveTextTag(j).CurveTag(k), 0.5, cVect)
                        MapVectACS_to_WCS(cVect)
                        cVect(2) = 0.0#
                        UnitVect(cVect)
                        Exit For
                    End If
                Next

                '计算旋转角度
                ThisCurveMidPt(0) = Cos(0.008726646259971648 * (OutCurveTextTag(j).xaMin + OutCurveTextTag(j).xaMax))
                ThisCurveMidPt(1) = Sin(0.008726646259971648 * (OutCurveTextTag(j).xaMin + OutCurveTextTag(j).xaMax))
                ThisCurveMidPt(2) = 0.0#
                MapVectWCS_to_ACS(ThisCurveMidPt)

                ' Each group's orientation comes from the radial direction at the middle of its
                ' own angle span.
                Vect1XtoVect2(ThisCurveMidPt, ArcYVect, ArcxVect)
                UnitVect(ArcxVect)
                OutCurveTextTag(j).xVect_x = ArcxVect(0)
                OutCurveTextTag(j).xVect_y = ArcxVect(1)
                OutCurveTextTag(j).xVect_z = ArcxVect(2)
                OutCurveTextTag(j).yVect_x = ThisCurveMidPt(0)
                OutCurveTextTag(j).yVect_y = ThisCurveMidPt(1)
                OutCurveTextTag(j).yVect_z = ThisCurveMidPt(2)

                '// 最后中心位置
                '需要判断是否是有断点的，如果是有断点的。

                nVect(0) = Cos(0.008726646259971648 * (OutCurveTextTag(j).xaMin + OutCurveTextTag(j).xaMax))
                nVect(1) = Sin(0.008726646259971648 * (OutCurveTextTag(j).xaMin + OutCurveTextTag(j).xaMax))
                nVect(2) = 0.0#

                ' Example: a mean direction at 0 degrees and a marked tangent at 85 degrees form
                ' an 85 degree angle, so the tangent is turned 90 degrees, giving 175 or -5
                ' degrees. The 175 case is negated and the -5 case is used as is, so both give -5
                ' degrees.
                If BreakPointExist = True Then
                    DeltaAngle = RadianToDegree * VectAngle(nVect, cVect)
                    ' A tangent that is roughly perpendicular to the mean direction is turned into
                    ' a normal, and the angle is measured again for the tests below.
                    If DeltaAngle > 60.0# And DeltaAngle < 120.0# Then
                        '中间线条外法线与平均法线之间夹角不是太大
                        Rot_z(cVect, 0.5 * Pi)
                        UnitVect(cVect)
                        DeltaAngle = RadianToDegree * VectAngle(nVect, cVect)
                    End If
                    ' Nearly parallel: the marked direction is used as is. Nearly opposite: it is
                    ' flipped so that it still points outward. Angles between 30 and 60 or 120 and
                    ' 150 keep the mean direction.
                    If DeltaAngle < 30.0# Then
                        nVect(0) = cVect(0)
                        nVect(1) = cVect(1)
                        nVect(2) = cVect(2)
                    End If
                    If DeltaAngle > 150.0# Then
                        nVect(0) = -cVect(0)
                        nVect(1) = -cVect(1)
                        nVect(2) = -cVect(2)
                    End If
                End If

                ' Only the centre point follows the marked direction; xVect and yVect keep the
                ' mean-angle orientation set above.
                ThisCurveMidPt(0) = Radius * nVect(0)
                ThisCurveMidPt(1) = Radius * nVect(1)
                ThisCurveMidPt(2) = GetVirtCurveMassCen(2)
                MapWCS_to_ACS(ThisCurveMidPt)

                OutCurveTextTag(j).cPt_x = ThisCurveMidPt(0)
                OutCurveTextTag(j).cPt_y = ThisCurveMidPt(1)
                OutCurveTextTag(j).cPt_z = ThisCurveMidPt(2)


            Next


        Catch ex As Exception
            ' Any failure is shown in a message box instead of being passed on; the outputs then
            ' hold whatever was filled before the error.
            MsgBox(ex.ToString)
        Finally
            ' Puts back the WCS saved on entry, undoing the temporary arc-centred WCS on both
            ' normal and error paths.
            UFSession.GetUFSession.Csys.SetWcs(CurveTag)
        End Try
    End Sub


    ''' <summary>
    ''' Every path that returns gives True. The real result is the table that CheckCurveLoop fills
    ''' in the module-level ThePtValue2Dim.
    ''' </summary>
    Public Function CheckCurveStringBreakPoint(ByVal ThisInputCurveTag() As Tag, ByVal ThisInputIndex As Integer, ByVal ThisDistTol As Double) As Boolean
        Dim cPt(2) As Double
        ' An empty curve list returns at once and leaves ThePtValue2Dim unchanged.
        If ThisInputIndex <= -1 Then Return True
        Dim ThisInputCurveTag2() As Tag
        Dim ThisInputIndex2 As Integer
        Dim ThisPtValue2Index As Integer

        ' CheckCurveLoop works on a copy of the tags and the count, so the caller's array is not
        ' the one passed in.
        ReDim ThisInputCurveTag2(ThisInputIndex)
        ThisInputIndex2 = ThisInputIndex
        For j As Integer = 0 To ThisInputIndex
            ThisInputCurveTag2(j) = ThisInputCurveTag(j)
        Next
        ThisPtValue2Index = -1
        ' Two rows per curve plus one, with three columns: for example, four curves (index 3) give
        ' rows 0 to 8.
        ReDim ThePtValue2Dim(2 * ThisInputIndex + 2, 2)
        CheckCurveLoop(ThisInputCurveTag2, ThisInputIndex2, ThisDistTol, ThePtValue2Dim, ThisPtValue2Index)
        Return True
    End Function
End Module
