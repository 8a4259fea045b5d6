' Supplies geometry helpers for corner fillets and sink depth. Two mirrored routines place a
' corner circle's centre tangent to a side line, one finds a point off a chord's midpoint, and one
' builds a three-curve fillet through a GRIP program. GRIP and this code find each other's objects
' only by fixed object names. GetDalbezoHzkSectionData reads module state (DalbezoTopPt1 to
' DalbezoTopPt3, CM_BotFaceObj, TheNowDalbezoDepth) that must be set before it runs. It writes its
' results as user attributes on The_Top_Hzk_Arc.
Option Strict Off
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.UFConstants

Partial Module Module_CreatCurve

    ''' <summary>
    ''' Copies ePt into OutPt and turns it a quarter turn about the chord midpoint. The result lies
    ''' half a chord length from the midpoint, square to the chord: for sPt (0,0,0) and ePt (2,0,0)
    ''' it is one unit from (1,0,0) along Y. OutPt must already hold three elements.
    ''' </summary>
    Private Sub GetNormalHzkBottomArcMidPtFromTwoPoint(ByVal sPt() As Double, ByVal ePt() As Double, ByRef OutPt() As Double)
        Dim Cpt(2) As Double
        Cpt(0) = 0.5 * (sPt(0) + ePt(0))
        Cpt(1) = 0.5 * (sPt(1) + ePt(1))
        Cpt(2) = 0.5 * (sPt(2) + ePt(2))
        OutPt(0) = ePt(0)
        OutPt(1) = ePt(1)
        OutPt(2) = ePt(2)
        Comput.Rot_z_AboutPt(OutPt, Cpt, PI / 2)
    End Sub

    Public Sub Create3CurveFillet(ByVal Curve1Tag As Tag, ByVal Curve2Tag As Tag, _
                                   ByVal Curve3Tag As Tag, ByVal CenPt() As Double, _
                                   ByRef FilletCurveTag As Tag)
        ' Marks the three curves and a centre point with fixed names so that Fillet3.grx can find
        ' them, runs it, then looks up its result by the name ARCTEXT_FILLET3_R.
        Dim ThePtTag As Tag
        Try
            ThePtTag = Nothing
            ufSess.Curve.CreatePoint(CenPt, ThePtTag)
            ufSess.Obj.SetName(ThePtTag, "ARCTEXT_FILLET3_P")
            ufSess.Obj.SetName(Curve1Tag, "ARCTEXT_FILLET3_1")
            ufSess.Obj.SetName(Curve2Tag, "ARCTEXT_FILLET3_2")
            ufSess.Obj.SetName(Curve3Tag, "ARCTEXT_FILLET3_3")
            Dim arglist(0) As Object
            arglist(0) = "0"
            TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path & "\ValroNo\ArcText\Fillet3.grx", arglist)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' Cleanup runs even when the GRIP call fails, because the Catch only reports the error.
        ufSess.Obj.DeleteObject(ThePtTag)
        ufSess.Obj.DeleteName(Curve1Tag)
        ufSess.Obj.DeleteName(Curve2Tag)
        ufSess.Obj.DeleteName(Curve3Tag)
        FilletCurveTag = Nothing
        ' Starting the name search from a null tag returns the first object with that name, or
        ' Tag.Null if the GRIP run made none.
        ufSess.Obj.CycleByName("ARCTEXT_FILLET3_R", FilletCurveTag)
        If FilletCurveTag <> Tag.Null Then
            ' Removing the result's name keeps a later call from finding this fillet instead of
            ' its own.
            ufSess.Obj.DeleteName(FilletCurveTag)
        End If
    End Sub

    Private Sub GetHzkLeftSideTopCornerCenPt(ByVal topPt() As Double, ByVal botPt() As Double, _
                                             ByVal cPt() As Double, _
                                             ByVal topCornerRad As Double, _
                                             ByRef ThisCornerCenPt() As Double)
        ' Finds the centre of a circle of radius topCornerRad that is tangent to the line from cPt
        ' through topPt. The centre lies theLen from cPt, turned off that line by asin(r/theLen),
        ' so its distance to the line is theLen*sin = r. With distance 10 and r 2, theLen is 8,
        ' the angle is about 14.48 degrees, and the centre sits 2 off the line. The distance must
        ' be at least 2r, or Asin gets a ratio above 1 and returns NaN.
        Dim theLen As Double
        theLen = DistOfTwoPt(cPt, topPt) - topCornerRad

        Dim angRad As Double
        angRad = Math.Asin(topCornerRad / theLen)
        Dim vec(2) As Double
        vec(0) = topPt(0) - cPt(0)
        vec(1) = topPt(1) - cPt(1)
        vec(2) = topPt(2) - cPt(2)
        Comput.Rot_z(vec, -angRad)
        Comput.UnitVect(vec)
        ThisCornerCenPt(0) = cPt(0) + theLen * vec(0)
        ThisCornerCenPt(1) = cPt(1) + theLen * vec(1)
        ThisCornerCenPt(2) = cPt(2) + theLen * vec(2)
    End Sub

    Private Sub GetHzkRightSideTopCornerCenPt(ByVal topPt() As Double, ByVal botPt() As Double, _
                                              ByVal cPt() As Double, _
                                              ByVal topCornerRad As Double, _
                                              ByRef ThisCornerCenPt() As Double)
        ' Mirror of the left-side routine: it turns by +angRad instead of -angRad, so the centre
        ' falls on the other side of the cPt to topPt line, with the same tangent distance.
        Dim theLen As Double
        theLen = DistOfTwoPt(cPt, topPt) - topCornerRad

        Dim angRad As Double
        angRad = Math.Asin(topCornerRad / theLen)
        Dim vec(2) As Double
        vec(0) = topPt(0) - cPt(0)
        vec(1) = topPt(1) - cPt(1)
        vec(2) = topPt(2) - cPt(2)
        Comput.Rot_z(vec, angRad)
        Comput.UnitVect(vec)
        ThisCornerCenPt(0) = cPt(0) + theLen * vec(0)
        ThisCornerCenPt(1) = cPt(1) + theLen * vec(1)
        ThisCornerCenPt(2) = cPt(2) + theLen * vec(2)
    End Sub


    ''' <summary>
    ''' Finds the vertical distance from the top sink level down to the bottom face, minus the link
    ''' depth, and stores it on The_Top_Hzk_Arc with the bolt length.
    ''' </summary>
    Private Sub GetDalbezoHzkSectionData(ByVal ThisHzk As HZK_Struct)
        Dim BackSinkDepth As Double
        BackSinkDepth = TheNowDalbezoDepth

        Dim PtLine1 As UFCurve.Line
        Dim ThePt21(2), ThePt22(2) As Double
        ' UFCurve.Line is a structure whose array fields start as Nothing, so they need arrays
        ' before any element can be set.
        PtLine1.start_point = ThePt21
        PtLine1.end_point = ThePt22
        Dim TheTipPt1(2) As Double
        Dim TheTipVect(2) As Double
        Dim TheSinkPt1(2), TheSinkPt2(2) As Double
        Dim TheMidCylinderPt(2) As Double
        Dim TheBotPt(2) As Double


        Try
            ' The floors set a minimum depth of 3 and a minimum of 1 for each hole size below.
            If BackSinkDepth < 3 Then
                BackSinkDepth = 3
            End If
            If ThisHzk.BandWidth < 1 Then
                ThisHzk.BandWidth = 1
            End If
            If ThisHzk.HoleTipDepth < 1 Then
                ThisHzk.HoleTipDepth = 1
            End If
            If ThisHzk.HoleThreadDepth < 1 Then
                ThisHzk.HoleThreadDepth = 1
            End If
            If ThisHzk.HoleDalbezoLinkDepth < 1 Then
                ThisHzk.HoleDalbezoLinkDepth = 1
            End If

            '画最后加工的盲孔图形
            '先取一个最高的FACE,横向刀有底的,所以只有一平面
            PtLine1.start_point(0) = DalbezoTopPt1(0)
            PtLine1.start_point(1) = DalbezoTopPt1(1)
            ' Both ends take DalbezoTopPt2's Z, so the line is level in WCS. It is built in WCS and
            ' then mapped to ACS, as the midpoint below is in ACS.
            PtLine1.start_point(2) = DalbezoTopPt2(2) - BackSinkDepth
            PtLine1.end_point(0) = DalbezoTopPt3(0)
            PtLine1.end_point(1) = DalbezoTopPt3(1)
            PtLine1.end_point(2) = DalbezoTopPt2(2) - BackSinkDepth
            Comput.MapWCS_to_ACS(PtLine1.start_point)
            Comput.MapWCS_to_ACS(PtLine1.end_point)

            TheMidCylinderPt(0) = 0.5 * (PtLine1.start_point(0) + PtLine1.end_point(0))
            TheMidCylinderPt(1) = 0.5 * (PtLine1.start_point(1) + PtLine1.end_point(1))
            TheMidCylinderPt(2) = 0.5 * (PtLine1.start_point(2) + PtLine1.end_point(2))


            Dim BotFaceZ As Double
            Dim NewFacePt(2) As Double
            ' Takes the point at mid-parameter (0.5, 0.5) of the bottom face. Only its WCS Z is
            ' used, as the height of the second line.
            UG_Curve.AskFacePt(CM_BotFaceObj.Tag, 0.5, 0.5, NewFacePt, BotFaceZ)
            Comput.MapACS_to_WCS(NewFacePt)
            '画最后的下钻头孔
            PtLine1.start_point(0) = DalbezoTopPt1(0)
            PtLine1.start_point(1) = DalbezoTopPt1(1)
            PtLine1.start_point(2) = NewFacePt(2)
            PtLine1.end_point(0) = DalbezoTopPt3(0)
            PtLine1.end_point(1) = DalbezoTopPt3(1)
            PtLine1.end_point(2) = NewFacePt(2)
            Comput.MapWCS_to_ACS(PtLine1.start_point)
            Comput.MapWCS_to_ACS(PtLine1.end_point)

            TheTipPt1(0) = 0.5 * (PtLine1.start_point(0) + PtLine1.end_point(0))
            TheTipPt1(1) = 0.5 * (PtLine1.start_point(1) + PtLine1.end_point(1))
            TheTipPt1(2) = 0.5 * (PtLine1.start_point(2) + PtLine1.end_point(2))
            TheTipVect(0) = PtLine1.end_point(0) - PtLine1.start_point(0)
            TheTipVect(1) = PtLine1.end_point(1) - PtLine1.start_point(1)
            TheTipVect(2) = PtLine1.end_point(2) - PtLine1.start_point(2)
            UnitVect(TheTipVect)

            Dim HalfSinkDia As Double
            HalfSinkDia = 0.5 * ThisHzk.HoleSinkDia
            ' Lays a segment of length HoleSinkDia centred on TheTipPt1 along the line's
            ' direction. Its ends become TheSinkPt1 and TheSinkPt2, and its midpoint, TheBotPt, is
            ' TheTipPt1 again.
            PtLine1.start_point(0) = TheTipPt1(0) - HalfSinkDia * TheTipVect(0)
            PtLine1.start_point(1) = TheTipPt1(1) - HalfSinkDia * TheTipVect(1)
            PtLine1.start_point(2) = TheTipPt1(2) - HalfSinkDia * TheTipVect(2)
            PtLine1.end_point(0) = TheTipPt1(0) + HalfSinkDia * TheTipVect(0)
            PtLine1.end_point(1) = TheTipPt1(1) + HalfSinkDia * TheTipVect(1)
            PtLine1.end_point(2) = TheTipPt1(2) + HalfSinkDia * TheTipVect(2)

            TheSinkPt1(0) = PtLine1.start_point(0)
            TheSinkPt1(1) = PtLine1.start_point(1)
            TheSinkPt1(2) = PtLine1.start_point(2)
            TheSinkPt2(0) = PtLine1.end_point(0)
            TheSinkPt2(1) = PtLine1.end_point(1)
            TheSinkPt2(2) = PtLine1.end_point(2)

            TheBotPt(0) = 0.5 * (PtLine1.start_point(0) + PtLine1.end_point(0))
            TheBotPt(1) = 0.5 * (PtLine1.start_point(1) + PtLine1.end_point(1))
            TheBotPt(2) = 0.5 * (PtLine1.start_point(2) + PtLine1.end_point(2))


            Dim BotToTopDis As Double
            ' Both midpoints lie over the same WCS XY point, so if the WCS to ACS map keeps
            ' lengths this is the WCS Z drop. For example, a top Z of 20 less depth 3 gives 17, a
            ' face Z of 5 gives a drop of 12, and a link depth of 1 leaves 11.
            BotToTopDis = DistOfTwoPt(TheMidCylinderPt, TheBotPt) - ThisHzk.HoleDalbezoLinkDepth
            TheHzkAttribInfo.Title = "ARCTEXT_DalbezoBackSinkDepth"
            TheHzkAttribInfo.StringValue = BotToTopDis.ToString()
            ' Update.Option.Later puts off the model update, so both attributes are set before it
            ' runs.
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
            TheHzkAttribInfo.Title = "ARCTEXT_DalbezoBoltLength"
            TheHzkAttribInfo.StringValue = ThisHzk.Bolt_Len.ToString()
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Later)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub


End Module
