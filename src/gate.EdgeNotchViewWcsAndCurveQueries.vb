' Provides geometric helpers for an NX session: testing whether a body edge is a notch, creating a
' fixed set of zero-valued part expressions, orienting the work view and the WCS, showing a timed
' message form, running a class-selection dialog, and reading curve display properties and arc
' data in WCS terms. Most routines convert points between absolute (ACS) and work (WCS)
' coordinates with MapACS_to_WCS and MapWCS_to_ACS, which change arrays in place. Shared module
' state carries data between routines: ufSess and TheWorkPart for NX access, TheShowTempMessage
' for the message form, and ResponseVal for the last selection response.
Imports System.Math
Imports NXOpen

Partial Module gate


    ''' <summary>
    ''' Classifies an edge by stepping a short way along U on each of its first two faces from the
    ''' reference point, flattening everything into the WCS XY plane, and comparing each face's
    ''' returned vector with the direction toward the other face's stepped point. The sign of
    ''' ThisRad picks the rule. A positive result is then withdrawn if the opening angle between the
    ''' two stepped directions is too wide.
    ''' </summary>
    Private Function AskBodyEdgeNotch(ByVal ThisEdgeTag As NXOpen.Tag, ByVal ThisRefPt() As Double,
                                      ByVal ThisRad As Double, UseMaxNotchAngle As Boolean,
                                      MaxNotchAngle As Double, ThisDistTol As Double) As Boolean

        '功能：判断一条边是不是缺口边

        AskBodyEdgeNotch = True

        Dim TheFaces() As NXOpen.Tag = Nothing

        Dim cParamArray1(1) As Double
        Dim cParamArray2(1) As Double
        Dim cuvArray1(2) As Double
        Dim cuvArray2(2) As Double
        Dim UVMinMax3(3) As Double
        Dim UVMinMax4(3) As Double
        Dim ClosePtStartYingPt1(2) As Double
        Dim ClosePtStartYingPt2(2) As Double
        Dim uSpaceLen As Double, vSpaceLen As Double

        Dim TempU As Double

        Dim RadiusAngle1 As Double
        Dim RadiusAngle2 As Double
        ' 0.1 / 1 is the target step as a fraction of the measured face length, used once that
        ' length exceeds MaxTestSegmentLen.
        Dim AskRadAngleDeltaU_Rate As Double = 0.1 / 1
        Dim DeltaTanUnit As Double = 0.05
        Dim ThisSegmentLen As Double
        Dim MaxTestSegmentLen As Double = 1.0

        AskBodyEdgeNotch = False

        Dim Start1_FaceRadiusAngle_Vect(2) As Double
        Dim End1_FaceRadiusAngle_Vect(2) As Double

        Dim StartTo_Start1_RadiusVect(2) As Double
        Dim EndTo_End1_RadiusVect(2) As Double

        ' Only TheFaces(0) and TheFaces(1) are read, so the edge must have at least two adjacent
        ' faces or the indexing throws.
        ufSess.Modl.AskEdgeFaces(ThisEdgeTag, TheFaces)
        ufSess.Modl.AskFaceUvMinmax(TheFaces(0), UVMinMax3)
        ufSess.Modl.AskFaceUvMinmax(TheFaces(1), UVMinMax4)
        ' Both spans are U spans, index 1 minus index 0; vSpaceLen is the second face's U span
        ' despite its name, and each scales the step on its own face.
        uSpaceLen = UVMinMax3(1) - UVMinMax3(0)
        vSpaceLen = UVMinMax4(1) - UVMinMax4(0)

        ' Finds the U,V parameters on each face nearest the reference point; cParamArray(0) is U
        ' and cParamArray(1) is V.
        ufSess.Modl.AskFaceParm(TheFaces(0), ThisRefPt, cParamArray1, cuvArray1)
        ufSess.Modl.AskFaceParm(TheFaces(1), ThisRefPt, cParamArray2, cuvArray2)
        MapACS_to_WCS(cuvArray1)
        cuvArray1(2) = 0
        MapACS_to_WCS(cuvArray2)
        cuvArray2(2) = 0
        MapACS_to_WCS(ThisRefPt)
        ' Zeroing Z after mapping to WCS keeps every later vector and angle in the WCS XY plane;
        ' this write lands in the caller's array, because a ByVal array still shares its elements.
        ThisRefPt(2) = 0

        '开始面参数点沿U向，求微小变化后的位置和切向矢量

        '第一步，求一个和面一点相当大的曲线长度上的点
        ThisSegmentLen = GetFaceSegmentLen(TheFaces(0), UVMinMax3(0), UVMinMax3(1), UVMinMax3(2), 9)
        ' Example: a face length of 4.0 gives DeltaTanUnit = 0.1 / 4 = 0.025, so the U step is
        ' 2.5% of the U span, about 0.1 model units along an evenly parameterised face; at 1.0 or
        ' less the default 0.05 is kept.
        If ThisSegmentLen > MaxTestSegmentLen Then
            DeltaTanUnit = AskRadAngleDeltaU_Rate / ThisSegmentLen
        End If

        ' Stepping toward the middle of the U range keeps the offset parameter inside the face: a
        ' U above the midpoint steps down, otherwise up.
        TempU = 0.5 * (UVMinMax3(0) + UVMinMax3(1))
        If cParamArray1(0) > TempU Then
            AskFacePtNormal(TheFaces(0), cParamArray1(0) - DeltaTanUnit * uSpaceLen, cParamArray1(1),
                            ClosePtStartYingPt1, Start1_FaceRadiusAngle_Vect)
        Else
            AskFacePtNormal(TheFaces(0), cParamArray1(0) + DeltaTanUnit * uSpaceLen, cParamArray1(1),
                            ClosePtStartYingPt1, Start1_FaceRadiusAngle_Vect)
        End If

        ' The returned vector is mapped to WCS, flattened and normalised so that VectAngle
        ' compares only in-plane directions.
        MapVectACS_to_WCS(Start1_FaceRadiusAngle_Vect)
        Start1_FaceRadiusAngle_Vect(2) = 0
        UnitVect(Start1_FaceRadiusAngle_Vect)

        MapACS_to_WCS(ClosePtStartYingPt1)
        ClosePtStartYingPt1(2) = 0

        ' Unit direction from the flattened reference point to the first face's stepped point.
        StartTo_Start1_RadiusVect(0) = ClosePtStartYingPt1(0) - ThisRefPt(0)
        StartTo_Start1_RadiusVect(1) = ClosePtStartYingPt1(1) - ThisRefPt(1)
        StartTo_Start1_RadiusVect(2) = ClosePtStartYingPt1(2) - ThisRefPt(2)
        UnitVect(StartTo_Start1_RadiusVect)

        '第二步，对第二个面做同样的计算

        ThisSegmentLen = GetFaceSegmentLen(TheFaces(1), UVMinMax4(0), UVMinMax4(1), UVMinMax4(2), 9)
        ' If the second face is 1.0 long or shorter, DeltaTanUnit goes back to 0.05.
        DeltaTanUnit = 0.05
        If ThisSegmentLen > MaxTestSegmentLen Then
            DeltaTanUnit = AskRadAngleDeltaU_Rate / ThisSegmentLen
        End If

        TempU = 0.5 * (UVMinMax4(0) + UVMinMax4(1))
        ' Same midpoint rule as the first face, using the second face's U range and vSpaceLen.
        If cParamArray2(0) > TempU Then
            AskFacePtNormal(TheFaces(1), cParamArray2(0) - DeltaTanUnit * vSpaceLen, cParamArray2(1),
                            ClosePtStartYingPt2, End1_FaceRadiusAngle_Vect)
        Else
            AskFacePtNormal(TheFaces(1), cParamArray2(0) + DeltaTanUnit * vSpaceLen, cParamArray2(1),
                            ClosePtStartYingPt2, End1_FaceRadiusAngle_Vect)
        End If

        MapVectACS_to_WCS(End1_FaceRadiusAngle_Vect)
        End1_FaceRadiusAngle_Vect(2) = 0
        UnitVect(End1_FaceRadiusAngle_Vect)

        MapACS_to_WCS(ClosePtStartYingPt2)
        ClosePtStartYingPt2(2) = 0

        ' Unit direction from the reference point to the second face's stepped point, the
        ' counterpart of StartTo_Start1_RadiusVect.
        EndTo_End1_RadiusVect(0) = ClosePtStartYingPt2(0) - ThisRefPt(0)
        EndTo_End1_RadiusVect(1) = ClosePtStartYingPt2(1) - ThisRefPt(1)
        EndTo_End1_RadiusVect(2) = ClosePtStartYingPt2(2) - ThisRefPt(2)
        UnitVect(EndTo_End1_RadiusVect)

        '第三步，求面一和面二之间对应点的偏置方向
        RadiusAngle1 = RadianToDegree * VectAngle(End1_FaceRadiusAngle_Vect, StartTo_Start1_RadiusVect)
        ' The pairing is crossed: each face's vector is measured against the direction toward the
        ' other face's stepped point, and both results are converted to degrees.
        RadiusAngle2 = RadianToDegree * VectAngle(Start1_FaceRadiusAngle_Vect, EndTo_End1_RadiusVect)

        '如果图素的半径为负，那么，RadiusAngle1和RadiusAngle2都必须小于90度

        If ThisRad > 0 Then
            ' With a positive radius, one crossed angle above 90 degrees is enough to mark a
            ' notch.
            If RadiusAngle1 > 90 Or RadiusAngle2 > 90 Then
                AskBodyEdgeNotch = True
            Else
                AskBodyEdgeNotch = False
            End If
        ElseIf ThisRad < 0 Then
            ' With a negative radius both angles must stay below 90; an angle of exactly 90 fails
            ' this test.
            If RadiusAngle1 < 90 And RadiusAngle2 < 90 Then
                AskBodyEdgeNotch = True
            Else
                AskBodyEdgeNotch = False
            End If
        Else
            ' A radius of exactly zero is never treated as a notch.
            AskBodyEdgeNotch = False
        End If

        '判断缺口竖角是不是大于最大缺口竖角
        If AskBodyEdgeNotch = True Then
            Dim RealNotchAngle As Double
            ' The opening angle between the two stepped directions, in degrees; e.g. perpendicular
            ' directions give 90.
            RealNotchAngle = RadianToDegree * VectAngle(StartTo_Start1_RadiusVect, EndTo_End1_RadiusVect)
            If UseMaxNotchAngle = True Then
                If RealNotchAngle > MaxNotchAngle Then
                    AskBodyEdgeNotch = False
                End If
            End If

            ' This ceiling applies whether or not UseMaxNotchAngle is set, so CurveThinkToTanAngle
            ' always bounds the accepted notch angle.
            If RealNotchAngle > CurveThinkToTanAngle Then
                AskBodyEdgeNotch = False
            End If
        End If


    End Function


    ''' <summary>
    ''' Approximates the length of the face's U iso-line at V = ThisVParam by summing chord lengths
    ''' between ThisPtIndex + 1 evenly spaced U samples.
    ''' </summary>
    Private Function GetFaceSegmentLen(ByVal ThisFaceTag As NXOpen.Tag, ByVal ThisU_StartParam As Double,
                                       ByVal ThisU_EndParam As Double, ByVal ThisVParam As Double, ByVal ThisPtIndex As Integer) As Double

        Dim UnitLen As Double
        Dim ThisSumLen As Double
        Dim I As Integer
        Dim TempPt(2), ToTempPt(2) As Double
        ' Example: U from 0 to 9 with ThisPtIndex 9 gives UnitLen 1 and samples at U = 0..9; the
        ' first pass measures the start point against itself and adds 0, leaving 9 chords.
        UnitLen = (ThisU_EndParam - ThisU_StartParam) / ThisPtIndex
        ThisSumLen = 0
        AskFacePt(ThisFaceTag, ThisU_StartParam, ThisVParam, TempPt)
        ' The loop bound is inclusive, so the final sample lands exactly on ThisU_EndParam.
        For I = 0 To ThisPtIndex
            AskFacePt(ThisFaceTag, ThisU_StartParam + I * UnitLen, ThisVParam, ToTempPt)
            ThisSumLen += DistOfTwoPt(TempPt, ToTempPt)
            TempPt(0) = ToTempPt(0)
            TempPt(1) = ToTempPt(1)
            TempPt(2) = ToTempPt(2)
        Next
        Return ThisSumLen
    End Function

    ''' <summary>
    ''' Creates zero-valued part expressions in groups, each group in its own Try: if one CreateExp
    ''' throws, the remaining names in that group are skipped but later groups are still tried; e.g.
    ''' a failure at R3 leaves R4 to R10 uncreated while the A group is still attempted.
    ''' </summary>
    Private Sub CreatExpressString()
        Try
            ufSess.Modl.CreateExp("SLA11=0//第一区一类字体倾斜角")
            ufSess.Modl.CreateExp("SLA21=0//第二区一类字体倾斜角")
            ufSess.Modl.CreateExp("SLA31=0//第三区一类字体倾斜角")
            ufSess.Modl.CreateExp("SLA41=0//第四区一类字体倾斜角")
            ufSess.Modl.CreateExp("SLA51=0//第五区一类字体倾斜角")
            ufSess.Modl.CreateExp("SLA61=0//第六区一类字体倾斜角")
            ufSess.Modl.CreateExp("SLA71=0//第七区一类字体倾斜角")
            ufSess.Modl.CreateExp("SLA81=0//第八区一类字体倾斜角")
            ufSess.Modl.CreateExp("SLA91=0//第九区一类字体倾斜角")
            ufSess.Modl.CreateExp("SLA101=0//第十区一类字体倾斜角")

            ufSess.Modl.CreateExp("SLA12=0//第一区二类字体倾斜角")
            ufSess.Modl.CreateExp("SLA22=0//第二区二类字体倾斜角")
            ufSess.Modl.CreateExp("SLA32=0//第三区二类字体倾斜角")
            ufSess.Modl.CreateExp("SLA42=0//第四区二类字体倾斜角")
            ufSess.Modl.CreateExp("SLA52=0//第五区二类字体倾斜角")
            ufSess.Modl.CreateExp("SLA62=0//第六区二类字体倾斜角")
            ufSess.Modl.CreateExp("SLA72=0//第七区二类字体倾斜角")
            ufSess.Modl.CreateExp("SLA82=0//第八区二类字体倾斜角")
            ufSess.Modl.CreateExp("SLA92=0//第九区二类字体倾斜角")
            ufSess.Modl.CreateExp("SLA102=0//第十区二类字体倾斜角")

            ufSess.Modl.CreateExp("L0=0//整体区域区中心线弧长")
            ufSess.Modl.CreateExp("L1=0//第一区中心线弧长")
            ufSess.Modl.CreateExp("L2=0")
            ufSess.Modl.CreateExp("L3=0")
            ufSess.Modl.CreateExp("L4=0")
            ufSess.Modl.CreateExp("L5=0")
            ufSess.Modl.CreateExp("L6=0")
            ufSess.Modl.CreateExp("L7=0")
            ufSess.Modl.CreateExp("L8=0")
            ufSess.Modl.CreateExp("L9=0")
            ufSess.Modl.CreateExp("L10=0")

        Catch ex As Exception

        End Try

        Try
            ufSess.Modl.CreateExp("CD1=0//第一区周向偏置量")
            ufSess.Modl.CreateExp("CD2=0//第二区周向偏置量")
            ufSess.Modl.CreateExp("CD3=0//第三区周向偏置量")
            ufSess.Modl.CreateExp("CD4=0//第四区周向偏置量")
            ufSess.Modl.CreateExp("CD5=0//第五区周向偏置量")
            ufSess.Modl.CreateExp("CD6=0//第六区周向偏置量")
            ufSess.Modl.CreateExp("CD7=0//第七区周向偏置量")
            ufSess.Modl.CreateExp("CD8=0//第八区周向偏置量")
            ufSess.Modl.CreateExp("CD9=0//第九区周向偏置量")
            ufSess.Modl.CreateExp("CD10=0//第十区周向偏置量")

            ufSess.Modl.CreateExp("H0=0")
            ufSess.Modl.CreateExp("H1=0")
            ufSess.Modl.CreateExp("H2=0")
            ufSess.Modl.CreateExp("H3=0")
            ufSess.Modl.CreateExp("H4=0")
            ufSess.Modl.CreateExp("H5=0")
            ufSess.Modl.CreateExp("H6=0")
            ufSess.Modl.CreateExp("H7=0")
            ufSess.Modl.CreateExp("H8=0")
            ufSess.Modl.CreateExp("H9=0")
            ufSess.Modl.CreateExp("H10=0")


        Catch ex As Exception

        End Try

        Try

            ufSess.Modl.CreateExp("R0=0")
            ufSess.Modl.CreateExp("R1=0")
            ufSess.Modl.CreateExp("R2=0")
            ufSess.Modl.CreateExp("R3=0")
            ufSess.Modl.CreateExp("R4=0")
            ufSess.Modl.CreateExp("R5=0")
            ufSess.Modl.CreateExp("R6=0")
            ufSess.Modl.CreateExp("R7=0")
            ufSess.Modl.CreateExp("R8=0")
            ufSess.Modl.CreateExp("R9=0")
            ufSess.Modl.CreateExp("R10=0")


        Catch ex As Exception

        End Try


        Try
            ufSess.Modl.CreateExp("A0=0//整体中心角度")
            ufSess.Modl.CreateExp("A1=0//第一区中心角度")
            ufSess.Modl.CreateExp("A2=0//第二区中心角度")
            ufSess.Modl.CreateExp("A3=0//第三区中心角度")
            ufSess.Modl.CreateExp("A4=0//第四区中心角度")
            ufSess.Modl.CreateExp("A5=0//第五区中心角度")
            ufSess.Modl.CreateExp("A6=0//第六区中心角度")
            ufSess.Modl.CreateExp("A7=0//第七区中心角度")
            ufSess.Modl.CreateExp("A8=0//第八区中心角度")
            ufSess.Modl.CreateExp("A9=0//第九区中心角度")
            ufSess.Modl.CreateExp("A10=0//第十区中心角度")
        Catch ex As Exception

        End Try

        Try
            ufSess.Modl.CreateExp("PL1=0//第一区中心点到角度基准的弧长")
            ufSess.Modl.CreateExp("PL2=0//第二区中心点到角度基准的弧长")
            ufSess.Modl.CreateExp("PL3=0//第三区中心点到角度基准的弧长")
            ufSess.Modl.CreateExp("PL4=0//第四区中心点到角度基准的弧长")
            ufSess.Modl.CreateExp("PL5=0//第五区中心点到角度基准的弧长")
            ufSess.Modl.CreateExp("PL6=0//第六区中心点到角度基准的弧长")
            ufSess.Modl.CreateExp("PL7=0//第七区中心点到角度基准的弧长")
            ufSess.Modl.CreateExp("PL8=0//第八区中心点到角度基准的弧长")
            ufSess.Modl.CreateExp("PL9=0//第九区中心点到角度基准的弧长")
            ufSess.Modl.CreateExp("PL10=0//第十区中心点到角度基准的弧长")
        Catch ex As Exception

        End Try

        Try
            ufSess.Modl.CreateExp("C11=0")
            ufSess.Modl.CreateExp("C12=0")
            ufSess.Modl.CreateExp("C21=0")
            ufSess.Modl.CreateExp("C22=0")
            ufSess.Modl.CreateExp("C31=0")
            ufSess.Modl.CreateExp("C32=0")
            ufSess.Modl.CreateExp("C41=0")
            ufSess.Modl.CreateExp("C42=0")
            ufSess.Modl.CreateExp("C51=0")
            ufSess.Modl.CreateExp("C52=0")
            ufSess.Modl.CreateExp("C61=0")
            ufSess.Modl.CreateExp("C62=0")
            ufSess.Modl.CreateExp("C71=0")
            ufSess.Modl.CreateExp("C72=0")
            ufSess.Modl.CreateExp("C81=0")
            ufSess.Modl.CreateExp("C82=0")
            ufSess.Modl.CreateExp("C91=0")
            ufSess.Modl.CreateExp("C92=0")
            ufSess.Modl.CreateExp("C101=0")
            ufSess.Modl.CreateExp("C102=0")

            ufSess.Modl.CreateExp("D11=0")
            ufSess.Modl.CreateExp("D12=0")
            ufSess.Modl.CreateExp("D21=0")
            ufSess.Modl.CreateExp("D22=0")
            ufSess.Modl.CreateExp("D31=0")
            ufSess.Modl.CreateExp("D32=0")
            ufSess.Modl.CreateExp("D41=0")
            ufSess.Modl.CreateExp("D42=0")
            ufSess.Modl.CreateExp("D51=0")
            ufSess.Modl.CreateExp("D52=0")
            ufSess.Modl.CreateExp("D61=0")
            ufSess.Modl.CreateExp("D62=0")
            ufSess.Modl.CreateExp("D71=0")
            ufSess.Modl.CreateExp("D72=0")
            ufSess.Modl.CreateExp("D81=0")
            ufSess.Modl.CreateExp("D82=0")
            ufSess.Modl.CreateExp("D91=0")
            ufSess.Modl.CreateExp("D92=0")
            ufSess.Modl.CreateExp("D101=0")
            ufSess.Modl.CreateExp("D102=0")

            ufSess.Modl.CreateExp("LD1=0")
            ufSess.Modl.CreateExp("LD2=0")
            ufSess.Modl.CreateExp("LD3=0")
            ufSess.Modl.CreateExp("LD4=0")
            ufSess.Modl.CreateExp("LD5=0")
            ufSess.Modl.CreateExp("LD6=0")
            ufSess.Modl.CreateExp("LD7=0")
            ufSess.Modl.CreateExp("LD8=0")
            ufSess.Modl.CreateExp("LD9=0")
            ufSess.Modl.CreateExp("LD10=0")
        Catch ex As Exception

        End Try

        Try
            ufSess.Modl.CreateExp("ZL0=0")
            ufSess.Modl.CreateExp("ZL1=0")
            ufSess.Modl.CreateExp("ZL2=0")
            ufSess.Modl.CreateExp("ZL3=0")
            ufSess.Modl.CreateExp("ZL4=0")
            ufSess.Modl.CreateExp("ZL5=0")
            ufSess.Modl.CreateExp("ZL6=0")
            ufSess.Modl.CreateExp("ZL7=0")
            ufSess.Modl.CreateExp("ZL8=0")
            ufSess.Modl.CreateExp("ZL9=0")
            ufSess.Modl.CreateExp("ZL10=0")

            ufSess.Modl.CreateExp("ZH0=0")
            ufSess.Modl.CreateExp("ZH1=0")
            ufSess.Modl.CreateExp("ZH2=0")
            ufSess.Modl.CreateExp("ZH3=0")
            ufSess.Modl.CreateExp("ZH4=0")
            ufSess.Modl.CreateExp("ZH5=0")
            ufSess.Modl.CreateExp("ZH6=0")
            ufSess.Modl.CreateExp("ZH7=0")
            ufSess.Modl.CreateExp("ZH8=0")
            ufSess.Modl.CreateExp("ZH9=0")
            ufSess.Modl.CreateExp("ZH10=0")

        Catch ex As Exception

        End Try

        ' The two names here come from shared module fields rather than literals, so their values
        ' must be set before this routine runs.
        Try
            ufSess.Modl.CreateExp(TheExpString & "=0")
            ufSess.Modl.CreateExp(TheExpessionName & "=0")
        Catch ex As Exception

        End Try


    End Sub

    '工作视图放置WCS和加工的方向一致
    Public Sub SetWorkView(ThisViewData() As Double)

        ' Builds the rotation from WCS axis data: ThisViewData(0..2), (3..5) and (6..8) are the X,
        ' Y and Z axes. Each axis endpoint and the WCS origin are mapped to ACS and subtracted,
        ' giving the axis direction in absolute coordinates.
        Dim RotMatrix As Matrix3x3
        Dim V_Vect(2) As Double
        Dim V_Origin(2) As Double

        V_Origin(0) = 0
        V_Origin(1) = 0
        V_Origin(2) = 0

        ' The mapped origin is subtracted from each mapped axis point so that the WCS origin
        ' offset drops out and only direction remains; e.g. a WCS X axis (1,0,0) becomes the WCS X
        ' direction expressed in ACS.
        Call MapWCS_to_ACS(V_Origin)

        V_Vect(0) = ThisViewData(0)
        V_Vect(1) = ThisViewData(1)
        V_Vect(2) = ThisViewData(2)

        Call MapWCS_to_ACS(V_Vect)

        RotMatrix.Xx = V_Vect(0) - V_Origin(0)
        RotMatrix.Xy = V_Vect(1) - V_Origin(1)
        RotMatrix.Xz = V_Vect(2) - V_Origin(2)

        V_Vect(0) = ThisViewData(3)
        V_Vect(1) = ThisViewData(4)
        V_Vect(2) = ThisViewData(5)

        Call MapWCS_to_ACS(V_Vect)

        RotMatrix.Yx = V_Vect(0) - V_Origin(0)
        RotMatrix.Yy = V_Vect(1) - V_Origin(1)
        RotMatrix.Yz = V_Vect(2) - V_Origin(2)

        V_Vect(0) = ThisViewData(6)
        V_Vect(1) = ThisViewData(7)
        V_Vect(2) = ThisViewData(8)

        Call MapWCS_to_ACS(V_Vect)

        RotMatrix.Zx = V_Vect(0) - V_Origin(0)
        RotMatrix.Zy = V_Vect(1) - V_Origin(1)
        RotMatrix.Zz = V_Vect(2) - V_Origin(2)

        TheWorkPart.ModelingViews.WorkView.Orient(RotMatrix)


    End Sub


    ''' <summary>
    ''' Takes axis vectors already in ACS and copies them straight into the view matrix rows, with
    ''' no mapping.
    ''' </summary>
    Public Sub SetWorkView(ByVal xVectAcs() As Double, ByVal yVectAcs() As Double, ByVal zVectAcs() As Double)
        Dim RotMatrix As Matrix3x3

        RotMatrix.Xx = xVectAcs(0)
        RotMatrix.Xy = xVectAcs(1)
        RotMatrix.Xz = xVectAcs(2)

        RotMatrix.Yx = yVectAcs(0)
        RotMatrix.Yy = yVectAcs(1)
        RotMatrix.Yz = yVectAcs(2)

        RotMatrix.Zx = zVectAcs(0)
        RotMatrix.Zy = zVectAcs(1)
        RotMatrix.Zz = zVectAcs(2)

        TheWorkPart.ModelingViews.WorkView.Orient(RotMatrix)
    End Sub

    ''' <summary>
    ''' Opens the timed message form owned by TheMainForm; the text is handed over only through the
    ''' shared field TheShowTempMessage, assigned before the form is shown.
    ''' </summary>
    Public Sub ShowTempMessage(ByVal ThisMessage As String)

        Dim FormShowMeg As New FormShowMessage
        TheShowTempMessage = ThisMessage

        NXOpenUI.FormUtilities.ReparentForm(FormShowMeg)

        FormShowMeg.Show(TheMainForm)

        ' The interval is in milliseconds, so ShowTempMessageTime is in seconds; e.g. 3 gives
        ' 3000.
        FormShowMeg.Timer1.Interval = 1000 * ShowTempMessageTime
        FormShowMeg.Timer1.Enabled = True
        FormShowMeg.Timer2.Enabled = True
        FormShowMeg.Timer3.Enabled = True
        FormShowMeg.TopLevel = True
        FormShowMeg.BringToFront()
        FormShowMeg.Refresh()

    End Sub

    Public Sub ShowTempMessage(ByVal ThisMessage As String, ByVal ThisShowTime As Double)
        ' This overload shows nothing unless Module_NX_CAM.GiveTheReCreateOperWarning is True, and
        ' it centres the form on screen.
        If Module_NX_CAM.GiveTheReCreateOperWarning = True Then
            Dim FormShowMeg As New FormShowMessage
            TheShowTempMessage = ThisMessage

            NXOpenUI.FormUtilities.ReparentForm(FormShowMeg)
            FormShowMeg.StartPosition = FormStartPosition.CenterScreen
            FormShowMeg.Show(TheMainForm)

            ' ThisShowTime is in seconds; e.g. 1.5 gives a 1500 ms interval.
            FormShowMeg.Timer1.Interval = 1000 * (ThisShowTime)
            FormShowMeg.Timer1.Enabled = True
            FormShowMeg.Timer2.Enabled = True
            FormShowMeg.Timer3.Enabled = True
            FormShowMeg.TopLevel = True
            FormShowMeg.BringToFront()
            FormShowMeg.Refresh()
        Else
        End If
    End Sub

    '''''''根据指定的z轴方向，生成z轴方向上通过初始点的ACS坐标系
    Public Sub SetWcsByZVect(ByVal zVect() As Double, ByVal iniPt() As Double, ByVal ThisRotCenpt() As Double)

        ' Sets the WCS at iniPt with Z along zVect right away. If iniPt is at least 10 units from
        ' ThisRotCenpt and the line between them is at least 3 degrees off the Z direction either
        ' way, a temporary line is drawn and the two Vect1XtoVect2 results become the X and Y axes
        ' passed to SetWcsByTwoVect; otherwise the Z-only orientation is set again.
        Dim tCsysMatrix(8) As Double
        Dim resultCsys As Tag
        Dim tCsys As Tag
        Dim ivect(2) As Double
        Dim ithevect(2) As Double
        Dim jthevect(2) As Double
        Dim iniPt2(2) As Double
        Dim ThisDistOfTwoPt As Double
        Dim ThisAngleOfTwoVect As Double

        ThisDistOfTwoPt = DistOfTwoPt(iniPt, ThisRotCenpt)

        ufSess.Mtx3.InitializeZ(zVect, tCsysMatrix)
        ufSess.Csys.CreateMatrix(tCsysMatrix, resultCsys)
        ufSess.Csys.CreateTempCsys(iniPt, resultCsys, tCsys)
        ufSess.Csys.SetWcs(tCsys)

        ivect(0) = zVect(0)
        ivect(1) = zVect(1)
        ivect(2) = zVect(2)

        '初始点到旋转圆心的矢量
        jthevect(0) = iniPt(0) - ThisRotCenpt(0)
        ' Direction from the rotation centre to the initial point, in the same coordinates as
        ' zVect.
        jthevect(1) = iniPt(1) - ThisRotCenpt(1)
        jthevect(2) = iniPt(2) - ThisRotCenpt(2)

        ThisAngleOfTwoVect = RadianToDegree * VectAngle(jthevect, ivect)

        ' Example: Z (0,0,1), iniPt (20,0,5), centre at origin: distance ≈ 20.6 and angle ≈ 76
        ' degrees, so this branch is taken; a point straight above the centre gives 0 degrees and
        ' falls through.
        If ThisDistOfTwoPt >= 10.0 And ThisAngleOfTwoVect >= 3 And ThisAngleOfTwoVect <= 177 Then
            Dim tWorkView As Tag = Nothing
            ufSess.View.AskWorkView(tWorkView)

            Dim pline As UF.UFObj.DispProps
            ' The line from iniPt to the rotation centre is drawn as temporary display in the work
            ' view.
            ufSess.Disp.DisplayTemporaryLine(tWorkView, UF.UFDisp.ViewType.UseViewTag, iniPt, ThisRotCenpt, pline)

            ' iniPt2 receives a direction, not a point; it is passed as the X vector, with
            ' ithevect as Y.
            Call Vect1XtoVect2(ivect, jthevect, ithevect)
            Call Vect1XtoVect2(ithevect, ivect, iniPt2)
            Call SetWcsByTwoVect(iniPt2, ithevect, iniPt)
            Exit Sub
        End If
        ' Fallback when the distance or angle test fails: the same Z-only orientation as at the
        ' start, without calling SetWcsDisplay.
        ufSess.Mtx3.InitializeZ(ivect, tCsysMatrix)
        ufSess.Csys.CreateMatrix(tCsysMatrix, resultCsys)
        ufSess.Csys.CreateTempCsys(iniPt, resultCsys, tCsys)
        ufSess.Csys.SetWcs(tCsys)
    End Sub


    ''' <summary>
    ''' Same logic as the array overload, taking Z as three scalars; unlike that overload, it does
    ''' not set the WCS before the test.
    ''' </summary>
    Public Sub SetWcsByZVect(ByVal zVect_x As Double, ByVal zVect_y As Double, ByVal zVect_z As Double,
                             ByVal iniPt() As Double, ByVal ThisRotCenPt() As Double)

        Dim tCsysMatrix(8) As Double
        Dim resultCsys As Tag
        Dim tCsys As Tag
        Dim ivect(2) As Double
        Dim ithevect(2) As Double
        Dim jthevect(2) As Double
        Dim iniPt2(2) As Double
        Dim ThisDistOfTwoPt As Double
        Dim ThisAngleOfTwoVect As Double

        ThisDistOfTwoPt = DistOfTwoPt(iniPt, ThisRotCenPt)

        ivect(0) = zVect_x
        ivect(1) = zVect_y
        ivect(2) = zVect_z

        jthevect(0) = iniPt(0) - ThisRotCenPt(0)
        jthevect(1) = iniPt(1) - ThisRotCenPt(1)
        jthevect(2) = iniPt(2) - ThisRotCenPt(2)

        ThisAngleOfTwoVect = RadianToDegree * VectAngle(jthevect, ivect)

        If ThisDistOfTwoPt >= 10.0 And ThisAngleOfTwoVect >= 3 And ThisAngleOfTwoVect <= 177 Then
            Dim tWorkView As Tag = Nothing
            ufSess.View.AskWorkView(tWorkView)

            Dim pline As UF.UFObj.DispProps
            ufSess.Disp.DisplayTemporaryLine(tWorkView, UF.UFDisp.ViewType.UseViewTag, iniPt, ThisRotCenPt, pline)

            Call Vect1XtoVect2(ivect, jthevect, ithevect)
            Call Vect1XtoVect2(ithevect, ivect, iniPt2)
            Call SetWcsByTwoVect(iniPt2, ithevect, iniPt)
            Exit Sub
        End If
        ufSess.Mtx3.InitializeZ(ivect, tCsysMatrix)
        ufSess.Csys.CreateMatrix(tCsysMatrix, resultCsys)
        ufSess.Csys.CreateTempCsys(iniPt, resultCsys, tCsys)
        ufSess.Csys.SetWcs(tCsys)
    End Sub

    ''' <summary>
    ''' Builds an orientation matrix from X and Y vectors, places a temporary CSYS at iniPt, makes
    ''' it the WCS, and turns WCS display on.
    ''' </summary>
    Public Sub SetWcsByTwoVect(ByVal xVect() As Double, ByVal yVect() As Double, ByVal iniPt() As Double)
        Dim tCsysMatrix(8) As Double
        Dim resultCsys As Tag = Nothing
        Dim tempCsys As Tag = Nothing
        ufSess.Mtx3.Initialize(xVect, yVect, tCsysMatrix)
        ufSess.Csys.CreateMatrix(tCsysMatrix, resultCsys)
        ufSess.Csys.CreateTempCsys(iniPt, resultCsys, tempCsys)
        ufSess.Csys.SetWcs(tempCsys)
        ufSess.Csys.SetWcsDisplay(1)
    End Sub

    ''' <summary>
    ''' Identical to SetWcsByTwoVect except that it leaves the WCS display setting unchanged.
    ''' </summary>
    Public Sub SetTempWcsByTwoVect(ByVal xVect() As Double, ByVal yVect() As Double, ByVal iniPt() As Double)
        Dim tCsysMatrix(8) As Double
        Dim resultCsys As Tag = Nothing
        Dim tempCsys As Tag = Nothing
        ufSess.Mtx3.Initialize(xVect, yVect, tCsysMatrix)
        ufSess.Csys.CreateMatrix(tCsysMatrix, resultCsys)
        ufSess.Csys.CreateTempCsys(iniPt, resultCsys, tempCsys)
        ufSess.Csys.SetWcs(tempCsys)
    End Sub

    ''' <summary>
    ''' Runs NX class selection under a UI access lock and returns True only on an OK response, with
    ''' the chosen tags copied into SelectObjectsTag; on cancel or back the output array is left
    ''' untouched.
    ''' </summary>
    Public Function SelectNXObjectsTag(ByVal ThisTitle As String, ByVal keepHighlighted As Boolean,
                                       ByVal selectionMask_array() As Selection.MaskTriple,
                                       ByRef SelectObjectsTag() As Tag) As Boolean
        Dim title As String = ThisTitle & " - 对话框"
        Dim scope As NXOpen.Selection.SelectionScope = NXOpen.Selection.SelectionScope.AnyInAssembly
        Dim includeFeatures As Boolean = False
        Dim action As NXOpen.Selection.SelectionAction = NXOpen.Selection.SelectionAction.ClearAndEnableSpecific
        Dim SelectObjecs() As NXOpen.TaggedObject = Nothing
        SelectNXObjectsTag = False
        Try

            Try
                ' A failure to lock is reported but not fatal; the selection still runs.
                ufSess.Ui.LockUgAccess(UF.UFConstants.UF_UI_FROM_CUSTOM)
            Catch ex1 As Exception
                Call System.Windows.Forms.MessageBox.Show("出现一般性错误！" & vbCrLf & ex1.Message)
            End Try

            ufSess.Ui.SetStatus(ThisTitle)
            Dim resp As Selection.Response = TheNXOpen_UI.SelectionManager.SelectTaggedObjects(ThisTitle, title, scope, action, includeFeatures, keepHighlighted, selectionMask_array, SelectObjecs)
            ufSess.Ui.SetStatus(ThisTitle)
            ' The raw response is kept in the shared ResponseVal so callers can tell cancel from
            ' back.
            ResponseVal = resp
            If resp = Selection.Response.Ok Then
                SelectNXObjectsTag = True
            Else
                SelectNXObjectsTag = False
                ufSess.Ui.UnlockUgAccess(UF.UFConstants.UF_UI_FROM_CUSTOM)
                Exit Function
            End If

            Dim TagsCount As Integer
            Dim I As Integer
            ' An empty selection gives -1, which turns the result back to False.
            TagsCount = SelectObjecs.Length - 1

            If TagsCount < 0 Then
                SelectNXObjectsTag = False
            End If


            ' ReDim with -1 yields a zero-length array, so an empty OK selection returns False
            ' with an empty array rather than Nothing.
            ReDim SelectObjectsTag(TagsCount)

            For I = 0 To TagsCount
                SelectObjectsTag(I) = SelectObjecs(I).Tag
            Next

        Catch ex As Exception

            ' An exception after an OK response leaves the return value True.
            MsgBox("出现意外错误，错误情况如下所示。类选择对话框将关闭，但仍处于选择状态，请继续选择目标。" & vbCrLf & ex.Message & vbCrLf & "回到NX时，首先点击类选择对话框（激活它），可避免这个错误")

        Finally
            ' The lock is released here on every exit path, including the early exit after a
            ' non-OK response.
            ufSess.Ui.UnlockUgAccess(UF.UFConstants.UF_UI_FROM_CUSTOM)
        End Try

    End Function

    ''' <summary>
    ''' On failure the colour is set to -1 and the font to 0, so callers can test for -1.
    ''' </summary>
    Public Sub AskCurveColorFont(ByVal ThisCurveTag As NXOpen.Tag, ByRef ThisColor As Integer, ByRef ThisFont As Integer)
        Dim pprops As New UF.UFObj.DispProps
        Try
            ufSess.Obj.AskDisplayProperties(ThisCurveTag, pprops)
            ThisColor = pprops.color
            ThisFont = pprops.font
        Catch ex As Exception
            ThisColor = -1
            ThisFont = 0
        End Try
    End Sub


    ''' <summary>
    ''' Returns -1 when the display properties cannot be read.
    ''' </summary>
    Public Function AskCurveColor(ByVal ThisCurveTag As NXOpen.Tag) As Integer
        Dim pprops As New UF.UFObj.DispProps
        Try
            ufSess.Obj.AskDisplayProperties(ThisCurveTag, pprops)
            AskCurveColor = pprops.color
        Catch ex As Exception
            AskCurveColor = -1
        End Try
    End Function

    ''' <summary>
    ''' Unlike AskCurveColorFont, a failure sets only the colour to -1 and leaves the caller's
    ''' ThisFont as it was.
    ''' </summary>
    Public Sub AskCurveColor(ByVal ThisCurveTag As NXOpen.Tag, ByRef ThisColor As Integer, ByRef ThisFont As Integer)
        Dim pprops As New UF.UFObj.DispProps
        Try
            ufSess.Obj.AskDisplayProperties(ThisCurveTag, pprops)
            ThisColor = pprops.color
            ThisFont = pprops.font
        Catch ex As Exception
            ThisColor = -1
        End Try
    End Sub

    ''' <summary>
    ''' Returns the arc centre in WCS, its radius, and start and end angles in radians measured in
    ''' the WCS XY plane, derived from the midpoint direction and the swept angle.
    ''' </summary>
    Public Sub GetArcDateToWCS(ByVal ThisArcTag As NXOpen.Tag, ByRef cPt() As Double,
                               ByRef stAngle As Double, ByRef edAngle As Double, ByRef Radius As Double)
        Dim ArcMatrix(8) As Double
        Dim MappingMatrix(SWP_NOACTIVATE - 1) As Double
        Dim TempPt(2) As Double
        Dim TempRedPt(2) As Double
        Dim ThisArcArea As Double
        Dim ThisArcStAngle As Double
        Dim TempAngleArea As Double


        Dim acsOriginPt(2) As Double
        Dim acsXvect(2) As Double
        Dim acsYvect(2) As Double

        Dim wcsOriginPt(2) As Double
        Dim wcsXvect(2) As Double
        Dim wcsYvect(2) As Double

        Dim ArcData As UF.UFCurve.Arc

        acsOriginPt(0) = 0
        acsOriginPt(1) = 0
        acsOriginPt(2) = 0
        acsXvect(0) = 1
        acsXvect(1) = 0
        acsXvect(2) = 0
        acsYvect(0) = 0
        acsYvect(1) = 1
        acsYvect(2) = 0

        ufSess.Curve.AskArcData(ThisArcTag, ArcData)
        ufSess.Csys.AskMatrixValues(ArcData.matrix_tag, ArcMatrix)
        ufSess.Mtx3.XVec(ArcMatrix, wcsXvect)
        ufSess.Mtx3.YVec(ArcMatrix, wcsYvect)
        ' Maps from the arc's own matrix axes at the origin to the ACS axes; the origins are both
        ' left at zero, so only rotation is involved.
        ufSess.Mtx4.CsysToCsys(wcsOriginPt, wcsXvect, wcsYvect,
                               acsOriginPt, acsXvect, acsYvect, MappingMatrix)
        ' Transforms the arc's stored centre out of the arc's matrix frame into absolute
        ' coordinates.
        ufSess.Mtx4.Vec3MultiplyT(ArcData.arc_center, MappingMatrix, cPt)

        '整理得到中心角的起始角度
        Call AskCurvePt(ThisArcTag, 0.5, TempPt)
        ' Takes the point at curve parameter 0.5 and maps it to WCS to get the arc's midpoint
        ' there.
        Call MapACS_to_WCS(TempPt)

        TempRedPt(0) = cPt(0)
        TempRedPt(1) = cPt(1)
        TempRedPt(2) = cPt(2)
        Call MapACS_to_WCS(TempRedPt)

        ' Arc length divided by radius gives the swept angle in radians; e.g. length 15.708 with
        ' radius 10 gives 1.5708, a quarter circle.
        ufSess.Curve.AskArcLength(ThisArcTag, 0, 1, UF.ModlUnits.ModlUnitsPart, ThisArcArea)

        Radius = ArcData.radius
        TempAngleArea = ThisArcArea / Radius
        ' Direction of the midpoint from the centre in the WCS XY plane; Z differences are
        ' ignored.
        ThisArcStAngle = Atan2((TempPt(1) - TempRedPt(1)), (TempPt(0) - TempRedPt(0)))
        ' The sweep is split evenly about the midpoint; e.g. a midpoint at 0.7854 with sweep
        ' 1.5708 gives start 0 and end 1.5708.
        stAngle = ThisArcStAngle - 0.5 * TempAngleArea
        edAngle = ThisArcStAngle + 0.5 * TempAngleArea

        ' cPt is mapped to WCS last, because the angle steps above used a separate WCS copy of the
        ' absolute centre.
        Call MapACS_to_WCS(cPt)

    End Sub

End Module
