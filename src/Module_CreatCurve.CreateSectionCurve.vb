Option Strict Off
Imports NXOpen
Imports NXOpen.Utilities

Partial Module Module_CreatCurve

    ''' <summary>
    ''' 创建活字槽的径向横截面(剖面)曲线。剖面位置由PrepareHzkData算出的DalbezoTopPt1..3决定，
    ''' 活字块的数据取当前活字块(HZK_Data_Now)，活字槽轮廓上的活字块属性(DranoTix_*)优先。
    ''' 新建的曲线放入SectionCurve，SectionIndex为最后一条的序号，没有曲线时为-1。
    ''' </summary>
    Public Sub CreateSectionCurve(ByRef SectionCurve() As NXObject, ByRef SectionIndex As Integer)
        Dim ThisHzk As HZK_Struct = HZK_Data_Now
        Dim i As Integer
        ' If reading any attribute throws, the fields already overridden keep their new values,
        ' the rest keep HZK_Data_Now's, and the section is still built.
        Try
            If DalbezoPlanMillBoundCurveObj IsNot Nothing Then
                ' The bound is inclusive. Every qualifying arc overwrites the same fields, so when
                ' several carry the attributes, the last one in the list wins.
                For i = 0 To DalbezoPlanMillBoundNum
                    Dim TopArc As Curve = DalbezoPlanMillBoundCurveObj(i)
                    ' DranoTix_HzkMiddleThick only decides whether an arc is read at all; its own
                    ' value is never used. Each other attribute is applied only if present, so a
                    ' missing one leaves the current value.
                    If TopArc IsNot Nothing AndAlso TopArc.HasUserAttribute("DranoTix_HzkMiddleThick", NXObject.AttributeType.String, -1) Then
                        If TopArc.HasUserAttribute("DranoTix_HzkName", NXObject.AttributeType.String, -1) Then ThisHzk.Hzk_Name = TopArc.GetUserAttribute("DranoTix_HzkName", NXObject.AttributeType.String, -1).StringValue
                        ' Val reads the leading number of the string, so text that does not start
                        ' with a number becomes 0 rather than raising an error.
                        If TopArc.HasUserAttribute("DranoTix_HzkBandWidth", NXObject.AttributeType.String, -1) Then ThisHzk.BandWidth = Val(TopArc.GetUserAttribute("DranoTix_HzkBandWidth", NXObject.AttributeType.String, -1).StringValue)
                        If TopArc.HasUserAttribute("DranoTix_HoleDalbezoLinkDepth", NXObject.AttributeType.String, -1) Then ThisHzk.HoleDalbezoLinkDepth = Val(TopArc.GetUserAttribute("DranoTix_HoleDalbezoLinkDepth", NXObject.AttributeType.String, -1).StringValue)
                        If TopArc.HasUserAttribute("DranoTix_HzkHoleDepth", NXObject.AttributeType.String, -1) Then ThisHzk.HoleTipDepth = Val(TopArc.GetUserAttribute("DranoTix_HzkHoleDepth", NXObject.AttributeType.String, -1).StringValue)
                        If TopArc.HasUserAttribute("DranoTix_HzkThreadDepth", NXObject.AttributeType.String, -1) Then ThisHzk.HoleThreadDepth = Val(TopArc.GetUserAttribute("DranoTix_HzkThreadDepth", NXObject.AttributeType.String, -1).StringValue)
                        If TopArc.HasUserAttribute("DranoTix_OffsetSideDistUsed", NXObject.AttributeType.String, -1) Then ThisHzk.OffsetSideDistUsed = Val(TopArc.GetUserAttribute("DranoTix_OffsetSideDistUsed", NXObject.AttributeType.String, -1).StringValue)
                        If TopArc.HasUserAttribute("DranoTix_HzkBottomHoleDia", NXObject.AttributeType.String, -1) Then ThisHzk.HoleDia = Val(TopArc.GetUserAttribute("DranoTix_HzkBottomHoleDia", NXObject.AttributeType.String, -1).StringValue)
                        If TopArc.HasUserAttribute("DranoTix_HzkBottomSinkHoleDia", NXObject.AttributeType.String, -1) Then ThisHzk.HoleSinkDia = Val(TopArc.GetUserAttribute("DranoTix_HzkBottomSinkHoleDia", NXObject.AttributeType.String, -1).StringValue)
                        If TopArc.HasUserAttribute("DranoTix_ArcLengthOfCenLine", NXObject.AttributeType.String, -1) Then ThisHzk.Final_ArcLengthOfCenLine = Val(TopArc.GetUserAttribute("DranoTix_ArcLengthOfCenLine", NXObject.AttributeType.String, -1).StringValue)
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

        ' ugCurve is shared with the builder and is allocated only once, with indexes 0 to 100000.
        If ugCurve Is Nothing Then ReDim ugCurve(100000)
        ' The new curves are found by how far ugCurveNum moves during the call, so its value is
        ' captured first.
        Dim FirstCurveNum As Integer = ugCurveNum + 1
        CreateDalbezoHzkSectionCurve(ThisHzk)

        ' Example: ugCurveNum 9 before and 14 after gives FirstCurveNum 10 and SectionIndex 4,
        ' that is, five curves at ugCurve(10) to ugCurve(14). With no new curves it is 9 - 10 =
        ' -1.
        SectionIndex = ugCurveNum - FirstCurveNum
        If SectionIndex < 0 Then
            SectionIndex = -1
            SectionCurve = Nothing
            Exit Sub
        End If
        ReDim SectionCurve(SectionIndex)
        For i = 0 To SectionIndex
            SectionCurve(i) = CType(NXObjectManager.Get(ugCurve(FirstCurveNum + i)), NXObject)
        Next
    End Sub

End Module
