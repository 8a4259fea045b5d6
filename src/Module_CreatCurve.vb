' Holds shared state and geometry helpers that preview an HZK outline around a center point in NX
' as temporary arcs and lines, not saved curves. DrawVirtualHZK_ForNX drives the flow. It calls
' HZK_Pre_Comput to turn the fixed length into a centerline arc length, then derives a half sweep
' angle. For each nested boundary it builds outer and inner arcs or straight lines plus end pieces
' and passes them to CreateVirtualArc and CreateVirtualLine. Those map points from WCS to ACS and
' display them through UF Disp, using TheWorkViewTag, TheMatrixValue and TheDisplayAttribute,
' which must be set before any preview is drawn.
Imports System
Imports System.Math
Imports System.Management
Imports Microsoft.VisualBasic

Imports NXOpen
Imports NXOpen.Assemblies
Imports NXOpen.Features
Imports NXOpen.GeometricUtilities
Imports NXOpen.Scenario
Imports NXOpen.Drawings
Imports NXOpen.CAM

Imports NXOpen.UF
Imports NXOpen.Utilities
Partial Module Module_CreatCurve

    Public The_Top_Hzk_Arc As NXOpen.NXObject
    ''' <summary>
    ''' Five entries, indexes 0 to 4, because a VB array bound is the last index, not the count.
    ''' </summary>
    Public Hzk_Width_Div(4) As Double
    Public TheCurveObject As NXOpen.NXObject
    Public CurveClearnceDist As Double = 0.0254
    Public CurveClearnceTrimDist As Double = 0.15
    ''' <summary>
    ''' Written only at the end of HZK_Pre_Comput, from the main form's total-angle and
    ''' rotation-angle text boxes, through implicit string-to-Double conversion.
    ''' </summary>
    Private LocalTotalAngle As Double
    Private LocalPart1Angle As Double
    Public Const The_StackGroup_IniName As String = "NoneGroup"
    Public HzkNameForAcad() As String
    Public HzkLinkedRefCurveTag As NXOpen.Tag = NXOpen.Tag.Null
    ''' <summary>
    ''' Each move array is paired with an index field that starts at -1.
    ''' </summary>
    Public HzkLinkHoleMoveArcLen() As HzkMoveDataStruct
    Public HzkLinkHoleMoveIndex As Integer = -1
    Public HzkHoleMoveArcLen() As HzkMoveDataStruct = Nothing
    Public HzkHoleMoveIndex As Integer = -1
    Public HzkOnlyDrawHzkForHoleMove As Boolean = False
    Public TheTextGroupTag As NXOpen.Tag = NXOpen.Tag.Null
    Public TheTextGroupObj As NXOpen.Group
    Public TheSeparationTextGroupObj As NXOpen.Group = Nothing
    Public Hzk_Hole_Distance_Delat As Double = 120.0#
    Public Hzk_Hole_Distance_Sink As Double = 5.0#
    Public HzkHoleNumberDisplayTextHeigh As Double = 4.0#
    Public HzkHoleMoveFormShow As Boolean = False
    Public HzkHoleIndexShow As Boolean = False
    Public Hzk_01_ToDraw As Boolean = False
    Public Hzk_02_ToDraw As Boolean = False
    Public Hzk_03_ToDraw As Boolean = False
    Public Hzk_04_ToDraw As Boolean = False
    Public Hzk_05_ToDraw As Boolean = False
    Public Hzk_06_ToDraw As Boolean = False
    Public Hzk_07_ToDraw As Boolean = False
    Public Hzk_08_ToDraw As Boolean = False
    Public Hzk_09_ToDraw As Boolean = False
    Public Hzk_10_ToDraw As Boolean = False
    Public HzkIndexForAcad As Integer = -1
    Public HzkMainToolDia As Double = 10.0
    Public HzkDalbezoQiCaoToolDia As Double = 0.0
    Public HzkDalbezoFloorSideWidth As Double = 6.0
    Public HzkDalbezoFloorSlotWidth As Double = 12.0
    Public HzkHoleDistRoundID As Boolean = False
    Public TheTotalLineHzkCenPt(2) As Double
    Public TheTotalLineHzkVect_H(2) As Double
    Public TheTotalLineHzkVect_V(2) As Double
    Public TheTotalLineHzkQiCaoVect(2) As Double
    Public TheTotalLineDalbezoQiCaoVect(2) As Double
    ''' <summary>
    ''' Thirty-one entries, indexes 0 to 30.
    ''' </summary>
    Public TheHzkCenterAngle(30) As Double
    Public TheDalbezoMinRadius As Double
    Public TheDalbezoWidth As Double
    Public TheNowDalbezoDepth As Double
    Public TheDalbezoLengthData1 As ModuleDALBEZO_Mill.DalbezoSectionCurveLengthForDisplay
    Public TheDalbezoLengthData2 As ModuleDALBEZO_Mill.DalbezoSectionCurveLengthForDisplay
    Public TheDalbezoLengthData3 As ModuleDALBEZO_Mill.DalbezoSectionCurveLengthForDisplay
    Public TheDalbezoLengthData4 As ModuleDALBEZO_Mill.DalbezoSectionCurveLengthForDisplay
    Public TheDalbezoLengthData5 As ModuleDALBEZO_Mill.DalbezoSectionCurveLengthForDisplay
    Public TheDalbezoLengthData6 As ModuleDALBEZO_Mill.DalbezoSectionCurveLengthForDisplay
    Public TheDalbezoLengthData7 As ModuleDALBEZO_Mill.DalbezoSectionCurveLengthForDisplay
    Public TheDalbezoLengthData8 As ModuleDALBEZO_Mill.DalbezoSectionCurveLengthForDisplay
    Public TheDalbezoLengthData9 As ModuleDALBEZO_Mill.DalbezoSectionCurveLengthForDisplay
    Public TheDalbezoDelatDepthFromMidPt As Double
    Public UpdateAllText_ID As Boolean = False
    Public AttribLocalHoleIndexStr As String = "HzkBottomHoleIndex"
    Public AttribLocalCptStr_X As String = "HzkBottomCpt_x"
    Public AttribLocalCptStr_Y As String = "HzkBottomCpt_y"
    Public AttribLocalCptStr_Z As String = "HzkBottomCpt_z"
    Public AttribHzkCenterRadius As String = "HzkCenterRadius"
    Public AttribHzkCenterAngle As String = "HzkCenterAngle"
    Public AttribHzkWidthValue As String = "HzkWidthValue"


    ''' <summary>
    ''' Display properties passed to each temporary arc and line drawn directly by this module.
    ''' </summary>
    Public TheDisplayAttribute As UFObj.DispProps
    Public TheManuSolidFillHeight As Double = 1.0
    Public TheManuSolidFillTopWidth As Double = 0.2
    Public TheManuSolidFillDoubleAngle As Double = 60.0
    Public TheManuSolidFillTopDia As Double = 0.5
    Public TheManuSolidFillSectionShape As Integer = 0

    Public TheAppendStackAttribMaxIndex As Integer = 4
    ''' <summary>
    ''' Sized once at module initialization from the initial value 4, giving five entries; assigning
    ''' TheAppendStackAttribMaxIndex later does not resize this array.
    ''' </summary>
    Public TheAppendStackAttribValue(TheAppendStackAttribMaxIndex) As String

    Public TheHzkAttribInfo As NXOpen.NXObject.AttributeInformation
    '---------------------------------------------------------------------------------
    Public TheManuCloseSolidHeight As Double = 1.0
    Public TheManuCloseSolidDoubleAngle As Double = 60.0
    Public TheManuCloseSolidToolRadius As Double = 0.3
    Public TheManuCloseSolidRadius_ID As Boolean = False
    Public TheManuCloseSolidTextRadius_ID As Boolean = False
    Public TheManuCloseSolidTextRadiusValue As Double = 235.0
    '----------------------------------------------------------------------------------
    Public TheSolidFillBoolean3DStock As Double = 0.5
    ''' <summary>
    ''' Nine values, a 3x3 orientation matrix passed to every DisplayTemporaryArc call here; it must
    ''' be filled before an arc preview is drawn.
    ''' </summary>
    Public TheMatrixValue(8) As Double
    ''' <summary>
    ''' View that receives every temporary arc and line drawn here.
    ''' </summary>
    Public TheWorkViewTag As NXOpen.Tag = NXOpen.Tag.Null
    '-------------------------------------------------------------
    Public Sub HZK_Pre_Comput(ByRef HZK_Now As Comput.HZK_Struct)
        Dim TempWidthDelat As Double
        Dim ThisHalfArcLenLength As Double
        Dim TempA As Double

        Dim TempB As Double
        Dim TempC As Double
        Dim TempD As Double
        Dim TempE As Double
        Dim TempF As Double

        ' Holds the whole FixedLength. FixedType 0 and 1 treat it as a full end-to-end chord
        ' length, and FixedType 3 treats it as an angle in radians.
        ThisHalfArcLenLength = HZK_Now.FixedLength

        TempWidthDelat = 0.5 * HZK_Now.Width

        HZK_Now.AutoNormalScaleTop = 1.0#

        HZK_Now.AutoNormalScaleBot = 1.0#

        ' In manual mode, arc length and width are restored from their backups before anything
        ' else. In auto mode, or when only the part profile is drawn, the current values become
        ' the new backups.
        If HZK_Now.AutoHZK = False Then

            HZK_Now.ArcLengthOfCenLine = HZK_Now.ArcLengthOfCenLine_Bak

            HZK_Now.Width = HZK_Now.Width_Bak
        End If

        If HZK_Now.AutoHZK Or Comput.DrawOnlyUsePartProfile Then

            HZK_Now.ArcLengthOfCenLine_Bak = HZK_Now.ArcLengthOfCenLine

            HZK_Now.Width_Bak = HZK_Now.Width
        End If

        ' Centerline radius, which is the center radius plus the RadiusDelat expression; the
        ' expression falls back to 0.0 here.
        TempE = HZK_Now.CenterRadius + Comput.GetValueFromExpression(HZK_Now.RadiusDelat, 0.0)

        If HZK_Now.FixedType = 0 Then

            ' Type 0 uses rounded corners. The corner centers lie on radius TempC, and the chord
            ' between them is FixedLength minus two corner radii. TempD is half of that chord's
            ' angle, and TempA adds the angle one corner radius subtends, so TempF is the full
            ' sweep, which is then scaled to the centerline.
            If HZK_Now.Type = 0 Then

                TempC = TempE + 0.5 * HZK_Now.Width - HZK_Now.CornerRadius

                TempB = ThisHalfArcLenLength - 2.0 * HZK_Now.CornerRadius

                TempD = Math.Asin(0.5 * TempB / TempC)

                TempA = Math.Asin(HZK_Now.CornerRadius / TempC)

                TempF = 2.0 * (TempD + TempA)

                HZK_Now.ArcLengthOfCenLine = TempF * TempE
            Else
                ' Other types use half-width end caps. The straight chord is FixedLength minus the
                ' width, TempA is half of its angle, and TempD is the angle a chord of half the
                ' width subtends at radius TempE, from the law of cosines.
                TempB = ThisHalfArcLenLength - HZK_Now.Width

                TempA = Math.Asin(0.5 * TempB / TempE)

                TempD = Math.Acos((2.0 * TempE * TempE - TempWidthDelat * TempWidthDelat) / (2.0 * TempE * TempE))

                HZK_Now.ArcLengthOfCenLine = 2.0 * (TempA + TempD) * TempE
            End If
        End If
        If HZK_Now.FixedType = 1 Then

            ' Chord-to-arc conversion: with TempE 100 and FixedLength 20, Asin(0.1) is 0.10017, so
            ' the arc length is 2 × 0.10017 × 100, about 20.03.
            TempA = Math.Asin(0.5 * ThisHalfArcLenLength / TempE)

            HZK_Now.ArcLengthOfCenLine = 2.0 * TempA * TempE
        End If
        If HZK_Now.FixedType = 3 Then
            ' FixedLength is read as a sweep angle in radians, so an angle of 0.2 on radius 100
            ' gives an arc length of 20.
            HZK_Now.ArcLengthOfCenLine = HZK_Now.FixedLength * TempE
        End If

        LocalTotalAngle = gate.TheMainForm.TextBox_TotalAngle.Text
        LocalPart1Angle = gate.TheMainForm.TextBox_RotAngle.Text

    End Sub
    ''' <summary>
    ''' Adds the arc of two end caps to a centerline arc length. Acos(1 - 0.5 ×
    ''' (ArcRad/CenRadius)^2) is the central angle a chord of length ArcRad subtends at CenRadius.
    ''' With CenRadius 100 and ArcRad 5 the angle is about 0.05, so 40 becomes 50.
    ''' </summary>
    Public Function GetHzkTotalArcLen_From_ArcLen(ByVal CenArclen As Double, ByVal CenRadius As Double, ByVal ArcRad As Double) As Double

        Dim ArcConnectLen As Double, TempCtrAng As Double
        Dim ratio As Double

        ratio = ArcRad / CenRadius
        ratio = ratio * ratio
        TempCtrAng = Math.Acos(1.0 - 0.5 * ratio)
        ArcConnectLen = CenArclen + (2.0 * TempCtrAng * CenRadius)
        Return ArcConnectLen

    End Function
    ''' <summary>
    ''' Inverse of GetHzkTotalArcLen_From_ArcLen, using the same cap angle: 50 on radius 100 with
    ''' ArcRad 5 gives back 40.
    ''' </summary>
    Public Function GetHzkArcLen__From_TotalArcLen(ByVal TotalArclen As Double, ByVal CenRadius As Double, ByVal ArcRad As Double) As Double

        Dim ArcConnectLen As Double, TempCtrAng As Double
        Dim ratio As Double

        ratio = ArcRad / CenRadius
        ratio = ratio * ratio
        TempCtrAng = Math.Acos(1.0 - 0.5 * ratio)
        ArcConnectLen = TotalArclen - (2.0 * TempCtrAng * CenRadius)
        Return ArcConnectLen

    End Function
    ''' <summary>
    ''' Chord across an arc of the given length: an arc length of 50 on radius 100 is half-angle
    ''' 0.25, giving a chord of 200 × Sin(0.25), about 49.48.
    ''' </summary>
    Public Function GetHzkTotalChordLen_From_TotalArcLen(ByVal TotalArcLen As Double, ByVal CenRadius As Double, ByVal ArcRad As Double) As Double

        Dim TotalChordLen As Double, TheCtrAng As Double

        TheCtrAng = 0.5 * TotalArcLen / CenRadius
        TotalChordLen = 2.0 * CenRadius * Sin(TheCtrAng)
        Return TotalChordLen
    End Function
    ''' <summary>
    ''' Removes the end-cap arcs, takes the chord of the remaining arc, then adds two ArcRad for the
    ''' straight extent of the caps. With 50, radius 100 and ArcRad 5 the steps are 40, then a chord
    ''' of 39.73, then 49.73.
    ''' </summary>
    Public Function GetHzkTotalLen_From_TotalArcLen(ByVal TotalArcLen As Double, ByVal CenRadius As Double, ByVal ArcRad As Double) As Double

        Dim TotalChordLen As Double, TheCtrAng As Double, ArcLen As Double
        ArcLen = GetHzkArcLen__From_TotalArcLen(TotalArcLen, CenRadius, ArcRad)
        TheCtrAng = 0.5 * ArcLen / CenRadius
        TotalChordLen = 2.0 * CenRadius * Sin(TheCtrAng) + 2.0 * ArcRad
        Return TotalChordLen
    End Function
    ''' <summary>
    ''' Straight 3D distance; both arrays need at least three elements.
    ''' </summary>
    Public Function AskTwoPointDistance(ByVal Pt1() As Double, ByVal Pt2() As Double) As Double
        Dim Distance As Double
        Distance = Math.Sqrt((Pt2(0) - Pt1(0)) * (Pt2(0) - Pt1(0)) + (Pt2(1) - Pt1(1)) * (Pt2(1) - Pt1(1)) + (Pt2(2) - Pt1(2)) * (Pt2(2) - Pt1(2)))

        Return Distance
    End Function

    ''' <summary>
    ''' Stores Comput.RotCenterPoint on the curve as three string user attributes. It reuses the
    ''' shared ModuleCreateInsideLib.TheAttribInfo, overwriting its Title and StringValue on each
    ''' call. Update.Option.Later defers the model update, and a null tag writes nothing.
    ''' </summary>
    Private Sub SetHzkCenterValue(ByVal ThisCurveTag As NXOpen.Tag)
        If ThisCurveTag <> NXOpen.Tag.Null Then
            Dim ThisCurveObj As NXOpen.NXObject = CType(NXObjectManager.Get(ThisCurveTag), NXOpen.NXObject)

            ModuleCreateInsideLib.TheAttribInfo.Title = "HzkCenterPtForFill_X"
            ModuleCreateInsideLib.TheAttribInfo.StringValue = Comput.RotCenterPoint(0).ToString()
            ThisCurveObj.SetUserAttribute(ModuleCreateInsideLib.TheAttribInfo, NXOpen.Update.Option.Later)

            ModuleCreateInsideLib.TheAttribInfo.Title = "HzkCenterPtForFill_Y"
            ModuleCreateInsideLib.TheAttribInfo.StringValue = Comput.RotCenterPoint(1).ToString()
            ThisCurveObj.SetUserAttribute(ModuleCreateInsideLib.TheAttribInfo, NXOpen.Update.Option.Later)

            ModuleCreateInsideLib.TheAttribInfo.Title = "HzkCenterPtForFill_Z"
            ModuleCreateInsideLib.TheAttribInfo.StringValue = Comput.RotCenterPoint(2).ToString()
            ThisCurveObj.SetUserAttribute(ModuleCreateInsideLib.TheAttribInfo, NXOpen.Update.Option.Later)
        End If
    End Sub

    ''' <summary>
    ''' 由三点定圆
    ''' </summary>
    Public Sub GetArcRadiusAndCenPt(ByVal sPt() As Double, ByVal mPt() As Double, ByVal ePt() As Double, ByRef Radius As Double, ByRef cPt() As Double)
        ' Circle through three points in the XY plane: each row is the perpendicular bisector of
        ' one pair, solved by Cramer's rule. Only cPt(0) and cPt(1) are written, so the caller
        ' must set Z. Collinear points make the denominator zero, which gives infinite or NaN
        ' coordinates under Double division. For example, (1,0), (0,1) and (-1,0) give center
        ' (0,0) and radius 1.
        Dim A1 As Double = 2.0 * (mPt(0) - sPt(0))
        Dim B1 As Double = 2.0 * (mPt(1) - sPt(1))
        Dim C1 As Double = mPt(0) * mPt(0) + mPt(1) * mPt(1) - sPt(0) * sPt(0) - sPt(1) * sPt(1)
        Dim A2 As Double = 2.0 * (ePt(0) - mPt(0))
        Dim B2 As Double = 2.0 * (ePt(1) - mPt(1))
        Dim C2 As Double = ePt(0) * ePt(0) + ePt(1) * ePt(1) - mPt(0) * mPt(0) - mPt(1) * mPt(1)

        cPt(0) = (B1 * C2 - B2 * C1) / (B1 * A2 - B2 * A1)
        cPt(1) = (A2 * C1 - A1 * C2) / (B1 * A2 - B2 * A1)

        Radius = Math.Sqrt((cPt(0) - sPt(0)) * (cPt(0) - sPt(0)) + (cPt(1) - sPt(1)) * (cPt(1) - sPt(1)))
    End Sub

    ''' <summary>
    ''' Three-point temporary arc. When HzkOutlineToCreate is set, the points are passed to
    ''' CreateHzkOutlineArc and nothing is displayed here.
    ''' </summary>
    Public Sub CreateVirtualArc(ByVal sPt_Wcs() As Double, ByVal mPt_Wcs() As Double, ByVal ePt_Wcs() As Double)
        If HzkOutlineToCreate Then CreateHzkOutlineArc(sPt_Wcs, mPt_Wcs, ePt_Wcs) : Exit Sub
        Dim ArcCenPt(2) As Double
        ' Z is taken from the mid point because GetArcRadiusAndCenPt fills only X and Y.
        ArcCenPt(0) = 0.0 : ArcCenPt(1) = 0.0 : ArcCenPt(2) = mPt_Wcs(2)

        Dim ArcRadius As Double
        Dim StAngle As Double
        Dim EdAngle As Double
        Dim TwoPi As Double = 2.0 * Math.PI

        GetArcRadiusAndCenPt(sPt_Wcs, mPt_Wcs, ePt_Wcs, ArcRadius, ArcCenPt)

        ' The angles are measured in the WCS plane around the computed center; the mid point only
        ' fixes the circle, not which side of it is swept.
        StAngle = Math.Atan2(sPt_Wcs(1) - ArcCenPt(1), sPt_Wcs(0) - ArcCenPt(0))
        EdAngle = Math.Atan2(ePt_Wcs(1) - ArcCenPt(1), ePt_Wcs(0) - ArcCenPt(0))

        StAngle = StAngle Mod TwoPi
        EdAngle = EdAngle Mod TwoPi

        ' The arc always runs counterclockwise from start to end: a start at 170° and an end at
        ' -170° become 170° to 190°, a 20° sweep.
        If EdAngle < StAngle Then
            EdAngle = EdAngle + TwoPi
        End If

        ' Only the center is converted to ACS; the angles and radius stay as computed, and
        ' orientation comes from TheMatrixValue.
        Comput.MapWCS_to_ACS(ArcCenPt)

        ' View type 4 and the module's matrix, view tag and display properties must all be set
        ' before this call; the arc is display-only and adds no object to the part.
        gate.ufSess.Disp.DisplayTemporaryArc(TheWorkViewTag, CType(4, UFDisp.ViewType), TheMatrixValue, StAngle, EdAngle, ArcCenPt, ArcRadius, TheDisplayAttribute)
    End Sub

    ''' <summary>
    ''' Center-and-angles temporary arc. It always displays directly and does not check
    ''' HzkOutlineToCreate.
    ''' </summary>
    Public Sub CreateVirtualArc(ByVal cPt_Wcs() As Double, ByVal ThisStAngle As Double, ByVal ThisEdAngle As Double, ByVal ThisRadius As Double)
        Dim ArcCenPt(2) As Double
        Dim ArcRadius As Double = ThisRadius

        ' When UG_Curve.RadialScaleUseCharHeight is set, the radius is forced to zero whatever the
        ' caller passed.
        If UG_Curve.RadialScaleUseCharHeight Then
            ArcRadius = 0.0
        End If

        ' Copy so the ACS mapping leaves the caller's center array unchanged.
        ArcCenPt(0) = cPt_Wcs(0)
        ArcCenPt(1) = cPt_Wcs(1)
        ArcCenPt(2) = cPt_Wcs(2)

        Comput.MapWCS_to_ACS(ArcCenPt)

        gate.ufSess.Disp.DisplayTemporaryArc(TheWorkViewTag, CType(4, UFDisp.ViewType), TheMatrixValue, ThisStAngle, ThisEdAngle, ArcCenPt, ArcRadius, TheDisplayAttribute)
    End Sub

    Public Sub CreateVirtualLine(ByVal sPt_Wcs() As Double, ByVal ePt_Wcs() As Double)
        ' When HzkOutlineToCreate is set, the line is passed to CreateHzkOutlineLine instead of
        ' being displayed.
        If HzkOutlineToCreate Then CreateHzkOutlineLine(sPt_Wcs, ePt_Wcs) : Exit Sub
        ' The points are copied so that the ACS mapping works on local arrays, never on the
        ' caller's own arrays.
        Dim LineSt(2) As Double
        Dim LineEd(2) As Double
        LineSt(0) = sPt_Wcs(0) : LineSt(1) = sPt_Wcs(1) : LineSt(2) = sPt_Wcs(2)
        LineEd(0) = ePt_Wcs(0) : LineEd(1) = ePt_Wcs(1) : LineEd(2) = ePt_Wcs(2)
        Comput.MapWCS_to_ACS(LineSt)
        Comput.MapWCS_to_ACS(LineEd)

        gate.ufSess.Disp.DisplayTemporaryLine(TheWorkViewTag, CType(4, UFDisp.ViewType), LineSt, LineEd, TheDisplayAttribute)
    End Sub

    Public Sub CreateVirtualSpline(ByVal InputSplineTag As Tag)

    End Sub
    ''' <summary>
    ''' 旧版本动态显示函数(不上色)
    ''' </summary>
    Public Sub DrawVirtualHZK_ForNX(ByRef HZK_Now As Comput.HZK_Struct, ByVal cPt() As Double, ByVal Angle As Double, ByVal Radius As Double, ByVal Draw_Bot_Hole As Boolean, ByVal AlwaysDrawCenterLine As Boolean)

        ' The preview is skipped entirely when text goes to both a line and a cylinder. Errors are
        ' caught at the end and shown in a message box, so the caller always continues.
        If Comput.DrawTextToLine And Comput.DrawTextToCylinder Then
            Exit Sub
        End If


        Dim sPt_Wcs(2) As Double
        Dim mPt_Wcs(2) As Double
        Dim ePt_Wcs(2) As Double
        Dim In_sPt_Wcs(2) As Double
        Dim In_ePt_Wcs(2) As Double

        Dim Down_e_Pt(2) As Double
        Dim Down_m_Pt(2) As Double

        Dim CtrTheta As Double
        Dim AddAngle As Double
        Dim ThisRadius As Double
        Dim TotalArcLen As Double
        Dim TheLocalNormalAuto As Double
        Dim TheLocalNormalManual As Double

        Dim BndIdIndex As Integer
        Dim BndWidth As Double
        Dim BndLenth As Double

        Dim LineStPt(2) As Double
        Dim LineEdPt(2) As Double
        Dim LineDir(2) As Double

        Dim InSideLineStPt(2) As Double
        Dim InSideLineEdPt(2) As Double

        Dim TempArcMid(2) As Double
        Dim TempArcVect(2) As Double

        Dim ArcAndArcStPt(2) As Double


        Try
            ' Must run first, because TotalArcLen and BndLenth below read the arc length it
            ' recomputes.
            HZK_Pre_Comput(HZK_Now)

            ' Unlike HZK_Pre_Comput, the RadiusDelat expression falls back to 235.0 here.
            ThisRadius = Radius + Comput.GetValueFromExpression(HZK_Now.RadiusDelat, 235.0)

            ' AngleDelat is in degrees and is converted to radians before being added. The result
            ' is written back into the caller's structure along with the final arc length.
            AddAngle = Angle + HZK_Now.AngleDelat * PiDivBy180

            HZK_Now.CenterAngle = AddAngle

            HZK_Now.Final_ArcLengthOfCenLine = HZK_Now.ArcLengthOfCenLine

            ' Type 0 sweeps the whole centerline arc. Other types first remove the two half-width
            ' cap arcs, so the long sides stop where the caps begin.
            If HZK_Now.Type = 0 Then

                TotalArcLen = HZK_Now.ArcLengthOfCenLine
            Else
                TotalArcLen = GetHzkArcLen__From_TotalArcLen(HZK_Now.ArcLengthOfCenLine, ThisRadius, 0.5 * HZK_Now.Width)

            End If



            ' Half of the swept angle; Abs keeps the angle positive when the length or radius is
            ' negative.
            CtrTheta = Math.Abs(0.5 * TotalArcLen / (Radius + Comput.GetValueFromExpression(HZK_Now.RadiusDelat, 235.0)))


            ' Type 2 leaves after its angle and arc-length fields are updated, so nothing is drawn
            ' for it.
            If HZK_Now.Type = 2 Then Exit Sub

            ' One outline is drawn normally. While text is really being drawn, BoundaryCount
            ' nested outlines are drawn instead.
            BndIdIndex = 1
            If Comput.DrawTextReallyNow Then BndIdIndex = HZK_Now.BoundaryCount
            For i = 0 To (BndIdIndex - 1)

                ' Each nested outline grows by one offset on each side: width 10, offset 1 and i =
                ' 2 give width 14, and the length grows the same way.
                BndWidth = HZK_Now.Width + (2 * i) * HZK_Now.BoundaryOffset

                If HZK_Now.AutoHZK Then
                    BndLenth = HZK_Now.ArcLengthOfCenLine + (2 * i) * HZK_Now.BoundaryOffset
                Else
                    BndLenth = HZK_Now.FixedLength + (2 * i) * HZK_Now.BoundaryOffset

                End If
                ' For type 1 the caps take up half the width at each end, so the straight length
                ' loses one full width; when Radius_1 is negative, Math.Sign flips this to a gain.
                If HZK_Now.Type = 1 Then BndLenth = BndLenth - Math.Sign(Comput.Radius_1) * BndWidth


                ' Both scales default to 1. In auto mode, method 1 samples at plus and minus a
                ' quarter width, and method 2 samples the exact half-width offsets; only the
                ' innermost outline (i = 0) stores its scales back into the structure.
                TheLocalNormalAuto = 1.0 : TheLocalNormalManual = 1.0
                If HZK_Now.AutoHZK Then

                    If HZK_Now.UseHZKAutoNormalScale = 1 Then
                        Comput.GetAutoNormalScale(ThisRadius + 0.25 * BndWidth, TheLocalNormalAuto)
                        Comput.GetAutoNormalScale(ThisRadius - 0.25 * BndWidth, TheLocalNormalManual)
                    End If

                    If HZK_Now.UseHZKAutoNormalScale = 2 Then
                        Comput.GetAutoAccurateNormalScale(ThisRadius, 0.5 * BndWidth, TheLocalNormalAuto)
                        Comput.GetAutoAccurateNormalScale(ThisRadius, -0.5 * BndWidth, TheLocalNormalManual)
                    End If
                    If i = 0 Then
                        HZK_Now.AutoNormalScaleTop = TheLocalNormalAuto

                        HZK_Now.AutoNormalScaleBot = TheLocalNormalManual
                    End If
                End If

                ' Outer side: start, middle and end at the scaled outer radius, at center angle
                ' minus, at and plus CtrTheta, all at the center's Z.
                sPt_Wcs(0) = cPt(0) + (ThisRadius + 0.5 * BndWidth * TheLocalNormalAuto) * Math.Cos(AddAngle - CtrTheta)
                sPt_Wcs(1) = cPt(1) + (ThisRadius + 0.5 * BndWidth * TheLocalNormalAuto) * Math.Sin(AddAngle - CtrTheta)
                sPt_Wcs(2) = cPt(2)

                mPt_Wcs(0) = cPt(0) + (ThisRadius + 0.5 * BndWidth * TheLocalNormalAuto) * Math.Cos(AddAngle)
                mPt_Wcs(1) = cPt(1) + (ThisRadius + 0.5 * BndWidth * TheLocalNormalAuto) * Math.Sin(AddAngle)
                mPt_Wcs(2) = cPt(2)

                ePt_Wcs(0) = cPt(0) + (ThisRadius + 0.5 * BndWidth * TheLocalNormalAuto) * Math.Cos(AddAngle + CtrTheta)
                ePt_Wcs(1) = cPt(1) + (ThisRadius + 0.5 * BndWidth * TheLocalNormalAuto) * Math.Sin(AddAngle + CtrTheta)
                ePt_Wcs(2) = cPt(2)

                ' When Radius_1 is negative, start and end go through Comput.ChangeTwoVraible, so
                ' the line direction and cap placement below follow that order.
                If Comput.Radius_1 < 0.0 Then

                    Comput.ChangeTwoVraible(sPt_Wcs, ePt_Wcs)
                End If

                ' Straight-line mode. With total rotation on, the line follows the chord from
                ' start to end through the arc's middle point. Otherwise it runs perpendicular to
                ' VerLineAngle, through the radial point at that angle, shifted back along the
                ' line by TheDrawTextLineMidPoint_X.
                If HZK_Now.HzkToLine Then

                    If Comput.TotalRotAngleOn Then

                        LineDir(0) = ePt_Wcs(0) - sPt_Wcs(0)
                        LineDir(1) = ePt_Wcs(1) - sPt_Wcs(1) : LineDir(2) = ePt_Wcs(2) - sPt_Wcs(2)


                    Else
                        LineDir(0) = Math.Cos(Comput.VerLineAngle) : LineDir(1) = Math.Sin(Comput.VerLineAngle) : LineDir(2) = 0.0

                        Comput.Rot_z(LineDir, 0.5 * (Math.PI))

                        mPt_Wcs(0) = cPt(0) + (ThisRadius + 0.5 * BndWidth * TheLocalNormalAuto) * Math.Cos(Comput.VerLineAngle)
                        mPt_Wcs(1) = cPt(1) + (ThisRadius + 0.5 * BndWidth * TheLocalNormalAuto) * Math.Sin(Comput.VerLineAngle)
                        mPt_Wcs(2) = cPt(2)

                        TempArcVect(0) = -LineDir(0) : TempArcVect(1) = -LineDir(1) : TempArcVect(2) = -LineDir(2)

                        mPt_Wcs(0) = mPt_Wcs(0) + UG_Curve.TheDrawTextLineMidPoint_X * TempArcVect(0)
                        mPt_Wcs(1) = mPt_Wcs(1) + UG_Curve.TheDrawTextLineMidPoint_X * TempArcVect(1)

                    End If

                    ' Unit direction, so the line spans exactly BndLenth, centered on the middle
                    ' point.
                    Comput.UnitVect(LineDir)

                    LineStPt(0) = mPt_Wcs(0) - 0.5 * BndLenth * LineDir(0)
                    LineStPt(1) = mPt_Wcs(1) - 0.5 * BndLenth * LineDir(1)
                    LineStPt(2) = mPt_Wcs(2) - 0.5 * BndLenth * LineDir(2)

                    LineEdPt(0) = mPt_Wcs(0) + 0.5 * BndLenth * LineDir(0)
                    LineEdPt(1) = mPt_Wcs(1) + 0.5 * BndLenth * LineDir(1)
                    LineEdPt(2) = mPt_Wcs(2) + 0.5 * BndLenth * LineDir(2)


                End If

                ' The three scratch arrays hold start, middle and end in that order, whatever
                ' their names.
                TempArcMid(0) = sPt_Wcs(0) : TempArcMid(1) = sPt_Wcs(1) : TempArcMid(2) = sPt_Wcs(2)
                ArcAndArcStPt(0) = mPt_Wcs(0) : ArcAndArcStPt(1) = mPt_Wcs(1) : ArcAndArcStPt(2) = mPt_Wcs(2)
                TempArcVect(0) = ePt_Wcs(0) : TempArcVect(1) = ePt_Wcs(1) : TempArcVect(2) = ePt_Wcs(2)

                ' The outline is skipped when the middle lies within 0.05 of either end, because
                ' the three-point circle becomes unstable; the line mode uses the same test.
                If Not (AskTwoPointDistance(TempArcMid, ArcAndArcStPt) < 0.05 Or AskTwoPointDistance(ArcAndArcStPt, TempArcVect) < 0.05) Then
                    If HZK_Now.HzkToLine Then
                        CreateVirtualLine(LineStPt, LineEdPt)
                    Else
                        CreateVirtualArc(TempArcMid, ArcAndArcStPt, TempArcVect)
                    End If
                End If
                ''--------------------------------------------
                In_sPt_Wcs(0) = cPt(0) + (ThisRadius - 0.5 * BndWidth * TheLocalNormalManual) * Math.Cos(AddAngle - CtrTheta)
                ' Inner side mirrors the outer one, with the radius reduced by half the width and
                ' scaled by the other factor.
                In_sPt_Wcs(1) = cPt(1) + (ThisRadius - 0.5 * BndWidth * TheLocalNormalManual) * Math.Sin(AddAngle - CtrTheta)
                In_sPt_Wcs(2) = cPt(2)

                mPt_Wcs(0) = cPt(0) + (ThisRadius - 0.5 * BndWidth * TheLocalNormalManual) * Math.Cos(AddAngle)
                mPt_Wcs(1) = cPt(1) + (ThisRadius - 0.5 * BndWidth * TheLocalNormalManual) * Math.Sin(AddAngle)
                mPt_Wcs(2) = cPt(2)

                In_ePt_Wcs(0) = cPt(0) + (ThisRadius - 0.5 * BndWidth * TheLocalNormalManual) * Math.Cos(AddAngle + CtrTheta)
                In_ePt_Wcs(1) = cPt(1) + (ThisRadius - 0.5 * BndWidth * TheLocalNormalManual) * Math.Sin(AddAngle + CtrTheta)
                In_ePt_Wcs(2) = cPt(2)

                If Comput.Radius_1 < 0.0 Then

                    Comput.ChangeTwoVraible(In_sPt_Wcs, In_ePt_Wcs)
                End If


                ' The inner line is built the same way; LineDir is overwritten, and the cap code
                ' below uses this inner direction.
                If HZK_Now.HzkToLine Then
                    If Comput.TotalRotAngleOn Then

                        LineDir(0) = In_ePt_Wcs(0) - In_sPt_Wcs(0)
                        LineDir(1) = In_ePt_Wcs(1) - In_sPt_Wcs(1) : LineDir(2) = In_ePt_Wcs(2) - In_sPt_Wcs(2)


                    Else
                        LineDir(0) = Math.Cos(Comput.VerLineAngle) : LineDir(1) = Math.Sin(Comput.VerLineAngle) : LineDir(2) = 0.0

                        Comput.Rot_z(LineDir, 0.5 * (Math.PI))

                        mPt_Wcs(0) = cPt(0) + (ThisRadius - 0.5 * BndWidth * TheLocalNormalManual) * Math.Cos(Comput.VerLineAngle)
                        mPt_Wcs(1) = cPt(1) + (ThisRadius - 0.5 * BndWidth * TheLocalNormalManual) * Math.Sin(Comput.VerLineAngle)
                        mPt_Wcs(2) = cPt(2)

                        TempArcVect(0) = -LineDir(0) : TempArcVect(1) = -LineDir(1) : TempArcVect(2) = -LineDir(2)

                        mPt_Wcs(0) = mPt_Wcs(0) + UG_Curve.TheDrawTextLineMidPoint_X * TempArcVect(0)
                        mPt_Wcs(1) = mPt_Wcs(1) + UG_Curve.TheDrawTextLineMidPoint_X * TempArcVect(1)

                    End If


                    Comput.UnitVect(LineDir)

                    InSideLineStPt(0) = mPt_Wcs(0) - 0.5 * BndLenth * LineDir(0)
                    InSideLineStPt(1) = mPt_Wcs(1) - 0.5 * BndLenth * LineDir(1)
                    InSideLineStPt(2) = mPt_Wcs(2) - 0.5 * BndLenth * LineDir(2)

                    InSideLineEdPt(0) = mPt_Wcs(0) + 0.5 * BndLenth * LineDir(0)
                    InSideLineEdPt(1) = mPt_Wcs(1) + 0.5 * BndLenth * LineDir(1)
                    InSideLineEdPt(2) = mPt_Wcs(2) + 0.5 * BndLenth * LineDir(2)


                End If

                TempArcMid(0) = In_sPt_Wcs(0) : TempArcMid(1) = In_sPt_Wcs(1) : TempArcMid(2) = In_sPt_Wcs(2)
                ArcAndArcStPt(0) = mPt_Wcs(0) : ArcAndArcStPt(1) = mPt_Wcs(1) : ArcAndArcStPt(2) = mPt_Wcs(2)
                TempArcVect(0) = In_ePt_Wcs(0) : TempArcVect(1) = In_ePt_Wcs(1) : TempArcVect(2) = In_ePt_Wcs(2)

                If Not (AskTwoPointDistance(TempArcMid, ArcAndArcStPt) < 0.05 Or AskTwoPointDistance(ArcAndArcStPt, TempArcVect) < 0.05) Then
                    If HZK_Now.HzkToLine Then
                        CreateVirtualLine(InSideLineStPt, InSideLineEdPt)
                    Else
                        CreateVirtualArc(TempArcMid, ArcAndArcStPt, TempArcVect)
                    End If
                End If
                ' Type 1 closes each end with a cap arc through the outer end, a bulge point and
                ' the inner end. Unlike the sides, the caps are drawn without the 0.05 check.
                If HZK_Now.Type = 1 Then

                    Dim m1Pt_Wcs(2) As Double, aVect_Wcs(2) As Double, TempCopyWidth As Double

                    ' The bulge starts at the midpoint between the inner and outer ends and moves
                    ' along their joining vector turned 90° about Z.
                    m1Pt_Wcs(0) = 0.5 * (In_ePt_Wcs(0) + ePt_Wcs(0)) : m1Pt_Wcs(1) = 0.5 * (In_ePt_Wcs(1) + ePt_Wcs(1)) : m1Pt_Wcs(2) = 0.5 * (In_ePt_Wcs(2) + ePt_Wcs(2))

                    aVect_Wcs(0) = ePt_Wcs(0) - In_ePt_Wcs(0) : aVect_Wcs(1) = ePt_Wcs(1) - In_ePt_Wcs(1) : aVect_Wcs(2) = ePt_Wcs(2) - In_ePt_Wcs(2)

                    Comput.Rot_z(aVect_Wcs, 0.5 * (Math.PI))

                    Comput.UnitVect(aVect_Wcs)

                    ' The offset is the mean of the two scaled half widths plus the boundary
                    ' offset. With width 10, both scales 1 and i = 0, it is 5, so the cap is a
                    ' semicircle.
                    TempCopyWidth = 0.25 * HZK_Now.Width * (TheLocalNormalManual + TheLocalNormalAuto) + i * HZK_Now.BoundaryOffset

                    mPt_Wcs(0) = m1Pt_Wcs(0) + TempCopyWidth * aVect_Wcs(0)
                    mPt_Wcs(1) = m1Pt_Wcs(1) + TempCopyWidth * aVect_Wcs(1)
                    mPt_Wcs(2) = m1Pt_Wcs(2) + TempCopyWidth * aVect_Wcs(2)

                    If HZK_Now.HzkToLine Then

                        TempArcMid(0) = LineEdPt(0) : TempArcMid(1) = LineEdPt(1) : TempArcMid(2) = LineEdPt(2)
                        ' In line mode, the bulge is half the boundary width beyond the midpoint
                        ' of the two line ends along the line direction, with Math.Sign(Radius_1)
                        ' choosing the side.
                        ArcAndArcStPt(0) = 0.5 * (LineEdPt(0) + InSideLineEdPt(0)) + Math.Sign(Comput.Radius_1) * 0.5 * BndWidth * LineDir(0)
                        ArcAndArcStPt(1) = 0.5 * (LineEdPt(1) + InSideLineEdPt(1)) + Math.Sign(Comput.Radius_1) * 0.5 * BndWidth * LineDir(1)
                        ArcAndArcStPt(2) = 0.5 * (LineEdPt(2) + InSideLineEdPt(2)) + Math.Sign(Comput.Radius_1) * 0.5 * BndWidth * LineDir(2)
                        TempArcVect(0) = InSideLineEdPt(0) : TempArcVect(1) = InSideLineEdPt(1) : TempArcVect(2) = InSideLineEdPt(2)

                    Else
                        TempArcMid(0) = ePt_Wcs(0) : TempArcMid(1) = ePt_Wcs(1) : TempArcMid(2) = ePt_Wcs(2)
                        ArcAndArcStPt(0) = mPt_Wcs(0) : ArcAndArcStPt(1) = mPt_Wcs(1) : ArcAndArcStPt(2) = mPt_Wcs(2)
                        TempArcVect(0) = In_ePt_Wcs(0) : TempArcVect(1) = In_ePt_Wcs(1) : TempArcVect(2) = In_ePt_Wcs(2)

                    End If

                    CreateVirtualArc(TempArcMid, ArcAndArcStPt, TempArcVect)


                    ' At the start end the joining vector runs inner to outer, the reverse of the
                    ' end cap, so the same +90° turn points the bulge outward; in line mode the
                    ' sign is negated for the same reason.
                    m1Pt_Wcs(0) = 0.5 * (In_sPt_Wcs(0) + sPt_Wcs(0)) : m1Pt_Wcs(1) = 0.5 * (In_sPt_Wcs(1) + sPt_Wcs(1)) : m1Pt_Wcs(2) = 0.5 * (In_sPt_Wcs(2) + sPt_Wcs(2))

                    aVect_Wcs(0) = In_sPt_Wcs(0) - sPt_Wcs(0) : aVect_Wcs(1) = In_sPt_Wcs(1) - sPt_Wcs(1) : aVect_Wcs(2) = In_sPt_Wcs(2) - sPt_Wcs(2)

                    Comput.Rot_z(aVect_Wcs, 0.5 * (Math.PI))

                    Comput.UnitVect(aVect_Wcs)

                    mPt_Wcs(0) = m1Pt_Wcs(0) + TempCopyWidth * aVect_Wcs(0)

                    mPt_Wcs(1) = m1Pt_Wcs(1) + TempCopyWidth * aVect_Wcs(1)

                    mPt_Wcs(2) = m1Pt_Wcs(2) + TempCopyWidth * aVect_Wcs(2)
                    If HZK_Now.HzkToLine Then
                        TempArcMid(0) = LineStPt(0) : TempArcMid(1) = LineStPt(1) : TempArcMid(2) = LineStPt(2)
                        ArcAndArcStPt(0) = 0.5 * (LineStPt(0) + InSideLineStPt(0)) - Math.Sign(Comput.Radius_1) * 0.5 * BndWidth * LineDir(0)
                        ArcAndArcStPt(1) = 0.5 * (LineStPt(1) + InSideLineStPt(1)) - Math.Sign(Comput.Radius_1) * 0.5 * BndWidth * LineDir(1)
                        ArcAndArcStPt(2) = 0.5 * (LineStPt(2) + InSideLineStPt(2)) - Math.Sign(Comput.Radius_1) * 0.5 * BndWidth * LineDir(2)
                        TempArcVect(0) = InSideLineStPt(0) : TempArcVect(1) = InSideLineStPt(1) : TempArcVect(2) = InSideLineStPt(2)

                    Else
                        TempArcMid(0) = In_sPt_Wcs(0) : TempArcMid(1) = In_sPt_Wcs(1) : TempArcMid(2) = In_sPt_Wcs(2)
                        ArcAndArcStPt(0) = mPt_Wcs(0) : ArcAndArcStPt(1) = mPt_Wcs(1) : ArcAndArcStPt(2) = mPt_Wcs(2)
                        TempArcVect(0) = sPt_Wcs(0) : TempArcVect(1) = sPt_Wcs(1) : TempArcVect(2) = sPt_Wcs(2)

                    End If

                    CreateVirtualArc(TempArcMid, ArcAndArcStPt, TempArcVect)


                End If

                ' Type 0 longer than 0.2 closes both ends with straight lines. A width under 0.1
                ' leaves the whole routine, so no further nested outlines are drawn.
                If HZK_Now.Type = 0 And Math.Abs(HZK_Now.ArcLengthOfCenLine) > 0.2 Then

                    If HZK_Now.Width < 0.1 Then Exit Sub

                    Dim Arc_Vect_H(2) As Double

                    If HZK_Now.HzkToLine Then
                        CreateVirtualLine(LineEdPt, InSideLineEdPt)
                    Else
                        Arc_Vect_H(0) = ePt_Wcs(0) - In_ePt_Wcs(0) : Arc_Vect_H(1) = ePt_Wcs(1) - In_ePt_Wcs(1) : Arc_Vect_H(2) = ePt_Wcs(2) - In_ePt_Wcs(2)

                        Comput.Rot_z(Arc_Vect_H, 0.5 * (Math.PI)) : Comput.UnitVect(Arc_Vect_H)

                        ' For arc outlines, each end line is pushed outward along the tangent by i
                        ' offsets, so nested outlines grow in length as well as width.
                        Down_m_Pt(0) = In_ePt_Wcs(0) + i * HZK_Now.BoundaryOffset * Arc_Vect_H(0)
                        Down_m_Pt(1) = In_ePt_Wcs(1) + i * HZK_Now.BoundaryOffset * Arc_Vect_H(1)
                        Down_m_Pt(2) = In_ePt_Wcs(2) + i * HZK_Now.BoundaryOffset * Arc_Vect_H(2)

                        Down_e_Pt(0) = ePt_Wcs(0) + i * HZK_Now.BoundaryOffset * Arc_Vect_H(0)
                        Down_e_Pt(1) = ePt_Wcs(1) + i * HZK_Now.BoundaryOffset * Arc_Vect_H(1)
                        Down_e_Pt(2) = ePt_Wcs(2) + i * HZK_Now.BoundaryOffset * Arc_Vect_H(2)

                        CreateVirtualLine(Down_e_Pt, Down_m_Pt)


                    End If

                    If HZK_Now.HzkToLine Then
                        CreateVirtualLine(LineStPt, InSideLineStPt)
                    Else
                        Arc_Vect_H(0) = sPt_Wcs(0) - In_sPt_Wcs(0) : Arc_Vect_H(1) = sPt_Wcs(1) - In_sPt_Wcs(1) : Arc_Vect_H(2) = sPt_Wcs(2) - In_sPt_Wcs(2)

                        ' At the start end the turn is -90°, so the push also points outward, away
                        ' from the outline.
                        Comput.Rot_z(Arc_Vect_H, -0.5 * (Math.PI)) : Comput.UnitVect(Arc_Vect_H)

                        Down_m_Pt(0) = In_sPt_Wcs(0) + i * HZK_Now.BoundaryOffset * Arc_Vect_H(0)
                        Down_m_Pt(1) = In_sPt_Wcs(1) + i * HZK_Now.BoundaryOffset * Arc_Vect_H(1)
                        Down_m_Pt(2) = In_sPt_Wcs(2) + i * HZK_Now.BoundaryOffset * Arc_Vect_H(2)

                        Down_e_Pt(0) = sPt_Wcs(0) + i * HZK_Now.BoundaryOffset * Arc_Vect_H(0)
                        Down_e_Pt(1) = sPt_Wcs(1) + i * HZK_Now.BoundaryOffset * Arc_Vect_H(1)
                        Down_e_Pt(2) = sPt_Wcs(2) + i * HZK_Now.BoundaryOffset * Arc_Vect_H(2)

                        CreateVirtualLine(Down_e_Pt, Down_m_Pt)

                    End If
                End If

            Next
        Catch ex As Exception
            ' The full exception text is shown, and the preview stops at the failing step.
            MessageBox.Show(ex.ToString)
        End Try

    End Sub
End Module
