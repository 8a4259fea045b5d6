' Fills one row of the form's DataGridView with the measurements of one block, reading most values
' from string user attributes on its top curve. The block's three reference points are projected
' onto LocalTireSideFace, and their z gaps to that face give the front, middle and back thickness.
' OutPutDataForDataView also keeps the shared LocalHzkLinkHoleMoveParam array up to date and calls
' ComputDalbezo_G_Value once the bolt-name cell exists. SetValueToCells fills a row with
' placeholder values. Row ThisIndex must already exist in the grid.
Imports NXOpen
Imports NXOpen.Selection
Imports NXOpen.UF
Imports ArcText.Comput

Partial Public Class Form_HZK_DesignForACAD
    Inherits System.Windows.Forms.Form

#Region "输出数据到dataview内部函数"

    ''' <summary>
    ''' Reads every value from ThisHzkTopCurve and writes columns 0 to 30 of row ThisIndex. insPt,
    ''' midPt and outPt are the start, middle and end points of the block's centre line in WCS. A
    ''' failure in the main block shows one message and leaves the row partly filled, because cells
    ''' are written one at a time. The hole and bolt section at the end has its own handler, so a
    ''' failure there keeps the cells already written.
    ''' </summary>
    Private Sub OutPutDataForDataView(ThisHzkTopCurve As Curve, ThisIndex As Integer, insPt() As Double, midPt() As Double, outPt() As Double)

        '要输出的数据有：活字槽类型；活字槽尺寸；活字槽包边宽度；活字槽孔/孔距；活字槽弧长，活字槽面积；活字槽厚度；活字槽圆心角；活字槽底面两孔面积 -- 重要

        Dim insPt_ProjectOnTireSideFace(2), midPt_ProjectOnTireSideFace(2), outPt_ProjectOnTireSideFace(2) As Double

        Dim TotalArcChordLen As Double
        Dim TotalArcLen As Double
        Dim ArcCenterAngle As Double
        Dim CornerRadius, CornerRadius2 As Double
        Dim CenterRadius As Double
        Dim TheWidth As Double
        Dim HzkType As Integer
        Dim HzkThickType As Integer
        Dim MiddleThick As Double
        Dim BandWidth As Double
        Dim BottomFaceBoundaryCount As Double
        Dim BottomHoleDia As Double
        ' The middle point's z is taken here, before any frame mapping, and is used later to
        ' decide whether the sampled face lies too high.
        Dim Temp_Z As Double = midPt(2)
        Dim ThisHoleIndex As Integer
        Dim BoltName As String
        Dim I, J As Integer
        Dim FacePt(2) As Double
        ' 4.0 is the default link-hole depth. Column 29 shows 4.00 when the curve has no
        ' link-depth attribute.
        Dim HoleLinkDepth As Double = 4.0
        Dim DalbezoBackSinkDepth As Double = 4.0


        Try '2020.6.22更新：新的具有倒角的活字块活字槽

            ' Val turns missing or non-numeric text into 0. CInt throws instead, and that sends
            ' control to the outer Catch.
            CenterRadius = Val(ThisHzkTopCurve.GetUserAttribute(AttribHzkCenterRadius, NXObject.AttributeType.String, -1).StringValue)
            TheWidth = Val(ThisHzkTopCurve.GetUserAttribute(AttribHzkWidthValue, NXObject.AttributeType.String, -1).StringValue)
            ' One is added to the stored hole index, so a stored 0 is shown as hole 1 in column 6.
            ThisHoleIndex = CInt(ThisHzkTopCurve.GetUserAttribute(AttribLocalHoleIndexStr, NXObject.AttributeType.String, -1).StringValue) + 1
            BoltName = ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkBoltName", NXObject.AttributeType.String, -1).StringValue


            '--------------------------PART 01：处理Arc和line的开头和末尾的点的z坐标，并调整其在局部坐标下的投影位置--------------------
            MapWCS_to_ACS(insPt)
            MapWCS_to_ACS(midPt)
            MapWCS_to_ACS(outPt)

            ' The three points are packed into a 3×3 array, one point per row, so that
            ' CreateProjectPoint can project them in one call. They were passed through
            ' MapWCS_to_ACS before packing.
            Dim PointsNeedToProjectACS(2, 2), PointsProjectedOnTireSideFaceACS(2, 2) As Double

            PointsNeedToProjectACS(0, 0) = insPt(0)
            PointsNeedToProjectACS(0, 1) = insPt(1)
            PointsNeedToProjectACS(0, 2) = insPt(2)
            PointsNeedToProjectACS(1, 0) = midPt(0)
            PointsNeedToProjectACS(1, 1) = midPt(1)
            PointsNeedToProjectACS(1, 2) = midPt(2)
            PointsNeedToProjectACS(2, 0) = outPt(0)
            PointsNeedToProjectACS(2, 1) = outPt(1)
            PointsNeedToProjectACS(2, 2) = outPt(2)

            Dim FacePtProjectSuccess As Boolean = False
            ' On success FacePtProjectSuccess is set to True and the projected points come back in
            ' the same row order: start, middle, end.
            CreateProjectPoint(PointsNeedToProjectACS, 2, LocalTireSideFace, PointsProjectedOnTireSideFaceACS, FacePtProjectSuccess)

            If FacePtProjectSuccess Then
                insPt_ProjectOnTireSideFace(0) = PointsProjectedOnTireSideFaceACS(0, 0)
                insPt_ProjectOnTireSideFace(1) = PointsProjectedOnTireSideFaceACS(0, 1)
                insPt_ProjectOnTireSideFace(2) = PointsProjectedOnTireSideFaceACS(0, 2)
                midPt_ProjectOnTireSideFace(0) = PointsProjectedOnTireSideFaceACS(1, 0)
                midPt_ProjectOnTireSideFace(1) = PointsProjectedOnTireSideFaceACS(1, 1)
                midPt_ProjectOnTireSideFace(2) = PointsProjectedOnTireSideFaceACS(1, 2)
                outPt_ProjectOnTireSideFace(0) = PointsProjectedOnTireSideFaceACS(2, 0)
                outPt_ProjectOnTireSideFace(1) = PointsProjectedOnTireSideFaceACS(2, 1)
                outPt_ProjectOnTireSideFace(2) = PointsProjectedOnTireSideFaceACS(2, 2)

            Else
                MsgBox("活字块无法创建！注意是否漏选了曲面，或者活字块已经超出了曲面范围！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "错误提示")
                ' If projection fails, the sub returns before any grid cell is written, so the row
                ' keeps whatever it held before.
                Exit Sub

            End If


            ' Both the projected and the original points are mapped back to WCS, so the z
            ' differences taken later are measured in one frame.
            MapACS_to_WCS(insPt_ProjectOnTireSideFace)
            MapACS_to_WCS(midPt_ProjectOnTireSideFace)
            MapACS_to_WCS(outPt_ProjectOnTireSideFace)
            MapACS_to_WCS(insPt)
            MapACS_to_WCS(midPt)
            MapACS_to_WCS(outPt)
            '---------------------------------------------------------------------------------------------------------------------------------------

            Dim MaxZ As Double

            Dim ThickForFront, ThickForMiddle, ThickForBack As Double

            ' Samples six parameter pairs (0,0), (0.2,0.2) … (1.0,1.0) on each side face, maps
            ' each to WCS and keeps the highest z in MaxZ. With an empty face array, MaxZ stays 0.
            For I = 0 To LocalTireSideFace.Length - 1
                For J = 0 To 5
                    UG_Curve.AskFacePt(LocalTireSideFace(I).Tag, 0.2 * J, 0.2 * J, FacePt)
                    MapACS_to_WCS(FacePt)
                    If I = 0 And J = 0 Then
                        MaxZ = FacePt(2)
                    ElseIf MaxZ < FacePt(2) Then
                        MaxZ = FacePt(2)
                    End If
                Next
            Next

            ' When the highest sampled face point is within 5 of the middle point's original z, or
            ' above it, every projected z is lowered by MaxZ + 5. The thickness distances below
            ' use these adjusted values.
            If MaxZ > Temp_Z - 5.0 Then
                insPt_ProjectOnTireSideFace(2) = insPt_ProjectOnTireSideFace(2) - MaxZ - 5.0
                midPt_ProjectOnTireSideFace(2) = midPt_ProjectOnTireSideFace(2) - MaxZ - 5.0
                outPt_ProjectOnTireSideFace(2) = outPt_ProjectOnTireSideFace(2) - MaxZ - 5.0
            End If

            DataGridView.Rows(ThisIndex).Cells(0).Value = ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkName", NXObject.AttributeType.String, -1).StringValue
            ' Each numeric cell shows a rounded value, and its tooltip shows the full-precision
            ' value.
            DataGridView.Rows(ThisIndex).Cells(1).Value = Format(CenterRadius, "0.00")
            DataGridView.Rows(ThisIndex).Cells(1).ToolTipText = CenterRadius.ToString()

            CornerRadius = Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkCornerRadius", NXObject.AttributeType.String, -1).StringValue) '更新圆角半径。不倒角的情况下，和活字槽宽度的一半一样。倒角的话就不一样了
            CornerRadius2 = Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkCornerRadius2", NXObject.AttributeType.String, -1).StringValue) '新增加更新活字槽的外部圆角的半径的功能。

            TotalArcChordLen = Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_ArcLengthOfCenLine", NXObject.AttributeType.String, -1).StringValue) '更新活字块长度

            HzkType = CInt(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkType", NXObject.AttributeType.String, -1).StringValue)

            ' Without this attribute ArcCenterAngle stays 0, so a type-0 block is later labelled
            ' 方块 (square block).
            If ThisHzkTopCurve.HasUserAttribute("DranoTix_Left_Right_Angle", NXObject.AttributeType.String, -1) Then
                ArcCenterAngle = Val(Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_Left_Right_Angle", NXObject.AttributeType.String, -1).StringValue))
            End If

            If ThisHzkTopCurve.HasUserAttribute("DranoTix_HzkThickType", NXObject.AttributeType.String, -1) Then
                ' A missing thickness-type attribute selects rule 0 in the thickness Select Case
                ' below.
                HzkThickType = CInt(Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkThickType", NXObject.AttributeType.String, -1).StringValue))
            Else
                HzkThickType = 0
            End If


            MiddleThick = Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkMiddleThick", NXObject.AttributeType.String, -1).StringValue)
            ThickForMiddle = MiddleThick
            BandWidth = Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkBandWidth", NXObject.AttributeType.String, -1).StringValue)
            BottomFaceBoundaryCount = Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkBoundaryCount", NXObject.AttributeType.String, -1).StringValue)

            BottomHoleDia = Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkBottomHoleDia", NXObject.AttributeType.String, -1).StringValue)

            If ThisHzkTopCurve.HasUserAttribute("DranoTix_HoleDalbezoLinkDepth", NXObject.AttributeType.String, -1) Then '连接孔的深度会用在最后一列里面
                HoleLinkDepth = Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HoleDalbezoLinkDepth", NXObject.AttributeType.String, -1).StringValue)
            End If

            '2022.5.31新增要尝试考虑连接孔孔距等分模式！以下当索引开始的时候，和最后索引匹配的时候，需要背起该模式需要的连接孔数目的时候，才进入这部分代码
            If ThisIndex > LocalHzkLinkHoleMoveIndex Then '必须要大于。这样才保证里面的内容都被正确传递
                ' The shared array only grows, to the highest row index seen so far. A new slot
                ' gets Index = -1, and LocalHzkLinkHoleMoveIndex records the new upper bound, so
                ' rows with smaller indexes never shrink it.
                ReDim Preserve LocalHzkLinkHoleMoveParam(ThisIndex)
                LocalHzkLinkHoleMoveParam(ThisIndex).Index = -1
                LocalHzkLinkHoleMoveIndex = ThisIndex '保证最后的索引值是和最大的活字块总数保持一致的
            End If

            If ThisHzkTopCurve.HasUserAttribute("DranoTix_HzkLinkHoleIndex", NXObject.AttributeType.String, -1) Then
                LocalHzkLinkHoleMoveParam(ThisIndex).Index = CInt(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkLinkHoleIndex", NXObject.AttributeType.String, -1).StringValue)
                ' Index is used as the upper bound, so Index + 1 entries are read, named with
                ' suffixes 0 to Index. For example, Index 2 reads LINKHOLE_MOVE_LEN_0, _1 and _2.
                ReDim LocalHzkLinkHoleMoveParam(ThisIndex).MoveArcLen(LocalHzkLinkHoleMoveParam(ThisIndex).Index) '2022.6.27更新，总体数就等于index。从0开始的
                ReDim LocalHzkLinkHoleMoveParam(ThisIndex).DeleteThisHole(LocalHzkLinkHoleMoveParam(ThisIndex).Index)
                For I = 0 To LocalHzkLinkHoleMoveParam(ThisIndex).Index
                    LocalHzkLinkHoleMoveParam(ThisIndex).MoveArcLen(I) = Val(ThisHzkTopCurve.GetUserAttribute("LINKHOLE_MOVE_LEN_" + I.ToString(), NXObject.AttributeType.String, -1).StringValue)
                    ' A hole is marked for deletion when the attribute text contains "true" in any
                    ' letter case.
                    LocalHzkLinkHoleMoveParam(ThisIndex).DeleteThisHole(I) = ThisHzkTopCurve.GetUserAttribute("LINKHOLE_MOVE_DEL_" + I.ToString(), NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
                Next

                LocalHzkLinkHoleMoveParam(ThisIndex).MoveHole = True '只要有这个Attrib就是True
            Else
                LocalHzkLinkHoleMoveParam(ThisIndex).MoveHole = False
            End If


            '然后面积这里，我们已经有显式返回了，不再需要计算，直接可以调用的。

            If HzkType = 0 Then
                ' TotalArcChordLen / CenterRadius is the centre angle θ. For example, R = 100 and
                ' L = 50 give θ = 0.5, 1 − cos θ ≈ 0.1224, sqrt ≈ 0.3499, and R × 0.3499 = 34.99.
                ' That value is then scaled by Sqrt_2_Const.
                TotalArcLen = Sqrt_2_Const * CenterRadius * Math.Sqrt(1.0 - Math.Cos(TotalArcChordLen / CenterRadius))
                DataGridView.Rows(ThisIndex).Cells(2).Value = Format(TotalArcLen, "0.00")
                DataGridView.Rows(ThisIndex).Cells(2).ToolTipText = TotalArcLen.ToString()


                Dim ThetaValue, ChordLen, RadiusTemp, HighTemp, XXXTemp As Double

                ' Overall length of a type-0 block. The corner arcs' centres lie on radius
                ' RadiusTemp, and HighTemp is the angle each corner takes up. For example, R =
                ' 100, W = 20, corner 10 and L = 50 give θ = 0.5, RadiusTemp = 100 and HighTemp ≈
                ' 0.1002. The remaining angle is ≈ 0.2997, ChordLen ≈ 29.85, and column 3 shows
                ' 29.85 + 20 = 49.85.
                ThetaValue = TotalArcChordLen / CenterRadius
                RadiusTemp = CenterRadius + 0.5 * TheWidth - CornerRadius
                HighTemp = Math.Asin(CornerRadius / RadiusTemp)
                XXXTemp = ThetaValue - 2.0 * HighTemp
                ChordLen = 2.0 * RadiusTemp * Math.Sin(0.5 * XXXTemp)

                DataGridView.Rows(ThisIndex).Cells(3).Value = Format(ChordLen + 2.0 * CornerRadius, "0.00")
                DataGridView.Rows(ThisIndex).Cells(3).ToolTipText = (ChordLen + 2.0 * CornerRadius).ToString()

            Else
                ' Other types use the helper functions with half the width as the end radius. Each
                ' helper is called a second time for the tooltip.
                DataGridView.Rows(ThisIndex).Cells(2).Value = Format(GetHzkTotalChordLen_From_TotalArcLen(TotalArcChordLen, CenterRadius, 0.5 * TheWidth), "0.00")
                DataGridView.Rows(ThisIndex).Cells(2).ToolTipText = GetHzkTotalChordLen_From_TotalArcLen(TotalArcChordLen, CenterRadius, 0.5 * TheWidth).ToString()

                DataGridView.Rows(ThisIndex).Cells(3).Value = Format(GetHzkTotalLen_From_TotalArcLen(TotalArcChordLen, CenterRadius, 0.5 * TheWidth), "0.00")
                DataGridView.Rows(ThisIndex).Cells(3).ToolTipText = GetHzkTotalLen_From_TotalArcLen(TotalArcChordLen, CenterRadius, 0.5 * TheWidth).ToString()

            End If

            DataGridView.Rows(ThisIndex).Cells(4).Value = Format(TheWidth, "0.00")
            DataGridView.Rows(ThisIndex).Cells(4).ToolTipText = TheWidth.ToString()

            Dim TotalHzkArea As Double
            '不同活字块的面积函数不同，需要区别对待
            If HzkType = 1 Then
                ' Type 1 uses an area formula with no corner radii, and all other types pass both
                ' corner radii. The result is multiplied by 0.01 before display.
                TotalHzkArea = GetHzkArea_Y(CenterRadius, TheWidth, TotalArcChordLen) * 0.01
            Else
                TotalHzkArea = GetHzkArea_F(CenterRadius, TheWidth, TotalArcChordLen, CornerRadius, CornerRadius2) * 0.01
            End If
            DataGridView.Rows(ThisIndex).Cells(5).Value = Format(TotalHzkArea, "0.0")
            ' The tooltip adds a note that the square-block result carries a small error.
            DataGridView.Rows(ThisIndex).Cells(5).ToolTipText = TotalHzkArea.ToString() + " (方活字块计算结果有少量误差)"

            '6.27更新，考虑到孔的个数已经是不再等分的了，所以需要对里面的孔号进行更改
            DataGridView.Rows(ThisIndex).Cells(6).Value = ThisHoleIndex.ToString() + "-" + BoltName
            ' Column 6 text has the form "hole-bolt", and the tooltip holds only the hole number.
            ' ComputDalbezo_G_Value later relies on this cell ending with the bolt name.
            DataGridView.Rows(ThisIndex).Cells(6).ToolTipText = ThisHoleIndex.ToString() '5.26更新，不再需要对螺纹名称进行区分，根据活字槽命名的时候，就已经区分好的了


            Dim TwoHoleDist As Double
            TwoHoleDist = Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_TwoHoleDist", NXObject.AttributeType.String, -1).StringValue)
            ' When the link holes are not evenly spaced, the cell shows the 见附图 (see drawing) text
            ' instead of the number, and the tooltip explains why.
            If LocalHzkLinkHoleMoveParam(ThisIndex).MoveHole = True Then '活字槽连接孔不等分
                DataGridView.Rows(ThisIndex).Cells(14).Value = Format(TwoHoleDist, "见附图")
                DataGridView.Rows(ThisIndex).Cells(14).ToolTipText = TwoHoleDist.ToString() + "(孔距有可能不等分，详见附图)"
            Else
                DataGridView.Rows(ThisIndex).Cells(14).Value = Format(TwoHoleDist, "0.0")
                DataGridView.Rows(ThisIndex).Cells(14).ToolTipText = TwoHoleDist.ToString()
            End If

            ' Each distance is the absolute z gap between a reference point and its projection on
            ' the side face, after any lowering above.
            Dim Center_TireSideFace_Distance As Double = Math.Abs(insPt(2) - insPt_ProjectOnTireSideFace(2))
            Dim Center_Middle_Distance As Double = Math.Abs(midPt(2) - midPt_ProjectOnTireSideFace(2))
            Dim Center_Back_Distance As Double = Math.Abs(outPt(2) - outPt_ProjectOnTireSideFace(2))

            ' Thickness rules. Rule 0 fixes the middle at MiddleThick. Rules 1 and 2 fix the point
            ' with the largest or smallest gap. Rules 3 and 4 fix the front or the back. Any other
            ' value leaves all three thicknesses as first set: front and back 0, middle equal to
            ' MiddleThick.
            Select Case HzkThickType
                Case 0
                    ThickForFront = Center_Middle_Distance + MiddleThick - Center_TireSideFace_Distance
                    ThickForBack = Center_Middle_Distance + MiddleThick - Center_Back_Distance
                    ThickForMiddle = MiddleThick
                Case 1
                    ' The three checks are not exclusive, so on equal gaps the last matching check
                    ' wins. For example, gaps front 3, middle 5, back 2 with MiddleThick 10 give
                    ' front 12, back 13 and middle 10 here.
                    If Center_Middle_Distance >= Center_TireSideFace_Distance And Center_Middle_Distance >= Center_Back_Distance Then
                        ThickForFront = Center_Middle_Distance + MiddleThick - Center_TireSideFace_Distance
                        ThickForBack = Center_Middle_Distance + MiddleThick - Center_Back_Distance
                        ThickForMiddle = MiddleThick
                    End If

                    If Center_TireSideFace_Distance >= Center_Middle_Distance And Center_TireSideFace_Distance >= Center_Back_Distance Then
                        ThickForFront = MiddleThick
                        ThickForBack = Center_TireSideFace_Distance + MiddleThick - Center_Back_Distance
                        ThickForMiddle = Center_TireSideFace_Distance + MiddleThick - Center_Middle_Distance
                    End If

                    If Center_Back_Distance >= Center_Middle_Distance And Center_Back_Distance >= Center_TireSideFace_Distance Then
                        ThickForFront = Center_Back_Distance + MiddleThick - Center_TireSideFace_Distance
                        ThickForBack = MiddleThick
                        ThickForMiddle = Center_Back_Distance + MiddleThick - Center_Middle_Distance
                    End If

                Case 2
                    ' With the same gaps front 3, middle 5, back 2, rule 2 picks back (2) as the
                    ' smallest. That gives front 2 + 10 − 3 = 9, back 10 and middle 2 + 10 − 5 =
                    ' 7.
                    If Center_Middle_Distance <= Center_TireSideFace_Distance And Center_Middle_Distance <= Center_Back_Distance Then
                        ThickForFront = Center_Middle_Distance + MiddleThick - Center_TireSideFace_Distance
                        ThickForBack = Center_Middle_Distance + MiddleThick - Center_Back_Distance
                        ThickForMiddle = MiddleThick
                    End If

                    If Center_TireSideFace_Distance <= Center_Middle_Distance And Center_TireSideFace_Distance <= Center_Back_Distance Then
                        ThickForFront = MiddleThick
                        ThickForBack = Center_TireSideFace_Distance + MiddleThick - Center_Back_Distance
                        ThickForMiddle = Center_TireSideFace_Distance + MiddleThick - Center_Middle_Distance
                    End If

                    If Center_Back_Distance <= Center_Middle_Distance And Center_Back_Distance <= Center_TireSideFace_Distance Then
                        ThickForFront = Center_Back_Distance + MiddleThick - Center_TireSideFace_Distance
                        ThickForBack = MiddleThick
                        ThickForMiddle = Center_Back_Distance + MiddleThick - Center_Middle_Distance
                    End If
                Case 3
                    ThickForFront = MiddleThick
                    ThickForBack = Center_TireSideFace_Distance + MiddleThick - Center_Back_Distance
                    ThickForMiddle = Center_TireSideFace_Distance + MiddleThick - Center_Middle_Distance
                Case 4
                    ThickForFront = Center_Back_Distance + MiddleThick - Center_TireSideFace_Distance
                    ThickForBack = MiddleThick
                    ThickForMiddle = Center_Back_Distance + MiddleThick - Center_Middle_Distance
            End Select

            DataGridView.Rows(ThisIndex).Cells(9).Value = Format(ThickForFront, "0.00")
            DataGridView.Rows(ThisIndex).Cells(9).ToolTipText = ThickForFront.ToString()

            DataGridView.Rows(ThisIndex).Cells(10).Value = Format(ThickForBack, "0.00")
            DataGridView.Rows(ThisIndex).Cells(10).ToolTipText = ThickForBack.ToString()

            DataGridView.Rows(ThisIndex).Cells(11).Value = Format(BandWidth, "0.00")
            DataGridView.Rows(ThisIndex).Cells(11).ToolTipText = BandWidth.ToString()

            DataGridView.Rows(ThisIndex).Cells(12).Value = Format(ThickForMiddle, "0.00")
            DataGridView.Rows(ThisIndex).Cells(12).ToolTipText = ThickForMiddle.ToString()

            ' The insert material thickness can only be shown after the bottom point has been
            ' computed. Otherwise column 15 keeps its previous content.
            If LocalBottomFaceHasBeenComput Then

                '带上工件的厚度那一列
                Dim InsertMaterialThick As Double = midPt_ProjectOnTireSideFace(2) - LocalBottomPt(2) - ThickForMiddle
                DataGridView.Rows(ThisIndex).Cells(15).Value = Format(InsertMaterialThick, "0.00")
                DataGridView.Rows(ThisIndex).Cells(15).ToolTipText = InsertMaterialThick.ToString()
            End If

            ' Column 19 shows 有 (yes) when the bottom face reports two or more boundaries, and 无
            ' (no) otherwise.
            If BottomFaceBoundaryCount >= 2 Then
                DataGridView.Rows(ThisIndex).Cells(19).Value = "有"
            Else
                DataGridView.Rows(ThisIndex).Cells(19).Value = "无"
            End If

            If HzkType = 0 Then '只有衣服类型为0时候，才有方的可能！
                ' The angle is rounded to 2 decimals first, so a stored angle such as 0.004 still
                ' counts as square.
                If Math.Round(ArcCenterAngle, 2) = 0 Then
                    DataGridView.Rows(ThisIndex).Cells(20).Value = "方块"
                Else
                    DataGridView.Rows(ThisIndex).Cells(20).Value = "斜块"
                End If
                DataGridView.Rows(ThisIndex).Cells(7).Value = Format(CornerRadius2, "0.00")
                DataGridView.Rows(ThisIndex).Cells(7).ToolTipText = CornerRadius2.ToString()
                DataGridView.Rows(ThisIndex).Cells(8).Value = Format(CornerRadius, "0.00")
                DataGridView.Rows(ThisIndex).Cells(8).ToolTipText = CornerRadius.ToString()
            Else
                DataGridView.Rows(ThisIndex).Cells(20).Value = "圆块"
                ' Round blocks have no separate corner radii, so both radius columns show half the
                ' width.
                DataGridView.Rows(ThisIndex).Cells(7).Value = Format(0.5 * TheWidth, "0.00")
                DataGridView.Rows(ThisIndex).Cells(7).ToolTipText = (0.5 * TheWidth).ToString()
                DataGridView.Rows(ThisIndex).Cells(8).Value = Format(0.5 * TheWidth, "0.00")
                DataGridView.Rows(ThisIndex).Cells(8).ToolTipText = (0.5 * TheWidth).ToString()
            End If

            '2020.6.22新增7-20列的数据加入----------------------------END--------------------------------------

            '2022.05.15新增--PART 01：新增底部的固定孔的孔数（一共两个），以及传入，
            Try
                DataGridView.Rows(ThisIndex).Cells(21).Value = Format(BottomHoleDia, "0.00")
                DataGridView.Rows(ThisIndex).Cells(22).Value = Format(Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkBottomSinkHoleDia", NXObject.AttributeType.String, -1).StringValue), "0.00")


                If ThisHzkTopCurve.HasUserAttribute("DranoTix_HzkBottomStickHoleCount", NXObject.AttributeType.String, -1) Then

                    ' Shows the sum of the base count and the added count of stick holes. The cell
                    ' is left unchanged when the base attribute is absent.
                    DataGridView.Rows(ThisIndex).Cells(23).Value = (Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkBottomStickHoleCount", NXObject.AttributeType.String, -1).StringValue) + Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkBottomAddStickHoleCount", NXObject.AttributeType.String, -1).StringValue)).ToString()

                End If

                DataGridView.Rows(ThisIndex).Cells(24).Value = Format(Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkHoleDepth", NXObject.AttributeType.String, -1).StringValue), "0.00")
                If ThisHzkTopCurve.HasUserAttribute("DranoTix_HzkTapHoleRadMoveDist", NXObject.AttributeType.String, -1) Then
                    DataGridView.Rows(ThisIndex).Cells(26).Value = Format(Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkTapHoleRadMoveDist", NXObject.AttributeType.String, -1).StringValue), "0.00") '修改的时候，把这个关键字还原就好了
                End If
                DataGridView.Rows(ThisIndex).Cells(27).Value = Format(Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkOffsetSideDist", NXObject.AttributeType.String, -1).StringValue), "0.00")
                ' Column 28 stores the curve's Tag as text. SetValueToCells puts a placeholder
                ' string here instead.
                DataGridView.Rows(ThisIndex).Cells(28).Value = ThisHzkTopCurve.Tag.ToString()
                DataGridView.Rows(ThisIndex).Cells(29).Value = Format(HoleLinkDepth, "0.00")  '如果取不到值，默认运用4这个数字！

                If ThisHzkTopCurve.HasUserAttribute("DranoTix_DalbezoBackSinkDepth", NXObject.AttributeType.String, -1) Then
                    DalbezoBackSinkDepth = Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_DalbezoBackSinkDepth", NXObject.AttributeType.String, -1).StringValue)
                    DataGridView.Rows(ThisIndex).Cells(25).Value = Format(DalbezoBackSinkDepth, "0.00")
                    ' This runs before the bolt length is appended to column 6, so the bolt-size
                    ' suffix check in ComputDalbezo_G_Value still sees the bolt name at the end of
                    ' the cell.
                    ComputDalbezo_G_Value(ThisIndex, DalbezoBackSinkDepth)

                End If


                If ThisHzkTopCurve.HasUserAttribute("DranoTix_DalbezoBoltLength", NXObject.AttributeType.String, -1) Then
                    ' Appends "/length" to the column 6 text, with the bolt length rounded to an
                    ' integer by CInt.
                    DataGridView.Rows(ThisIndex).Cells(6).Value = DataGridView.Rows(ThisIndex).Cells(6).Value.ToString() + "/" + CInt(Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_DalbezoBoltLength", NXObject.AttributeType.String, -1).StringValue)).ToString()
                End If

                If ThisHzkTopCurve.HasUserAttribute("DranoTix_HzkThreadDepth", NXObject.AttributeType.String, -1) Then
                    DataGridView.Rows(ThisIndex).Cells(13).Value = Format(Val(ThisHzkTopCurve.GetUserAttribute("DranoTix_HzkThreadDepth", NXObject.AttributeType.String, -1).StringValue), "0.00") '修改的时候，把这个关键字还原就好了
                Else
                    ' A backslash marks a missing thread depth, matching the placeholder used by
                    ' SetValueToCells.
                    DataGridView.Rows(ThisIndex).Cells(13).Value = "\"
                End If

                ' Writes "0.00" first, so the cell holds that value if reading the perimeter
                ' attribute throws.
                DataGridView.Rows(ThisIndex).Cells(30).Value = "0.00"
                DataGridView.Rows(ThisIndex).Cells(30).Value = Format(Val(ThisHzkTopCurve.GetUserAttribute("TheHzk_Perimeter", NXObject.AttributeType.String, -1).StringValue), "0.00")


            Catch ex As Exception
                ' This handler covers only the hole and bolt columns. Control then continues to
                ' the end of the sub without the outer message.
                MsgBox("连接孔数据提取失败！请确认活字槽绘制了连接孔。" + vbCrLf + vbCrLf + ex.ToString())
            End Try

            '2022.5.29更新！-------------------------------END-----------------------------------------------------------------------

        Catch ex As Exception
            MsgBox("活字块数据提取失败！请确认："＋vbCrLf＋vbCrLf＋"(1)已经选择了活字块曲面"＋vbCrLf＋vbCrLf＋"(2)没有漏选必需的曲面"＋vbCrLf＋vbCrLf＋"(3)活字块连接孔已经绘制"＋vbCrLf＋vbCrLf＋"(4)活字块已经使用当前软件更新"＋vbCrLf+ ex.ToString(),MsgBoxStyle.MsgBoxSetForeground+MsgBoxStyle.Critical+MsgBoxStyle.Question,"请查找错误原因")
        End Try

    End Sub

    ''' <summary>
    ''' Checks that the back sink hole is deep enough for the bolt head plus the gap typed into
    ''' TextBoxDalbezo_G_Value, and warns when it is not. The bolt size is read from the suffix of
    ''' column 6, so this must run before anything else is appended to that cell. For example, depth
    ''' 12, head height 7 and gap 6 give 12 − 7 = 5 &lt; 6, which warns.
    ''' </summary>
    Private Sub ComputDalbezo_G_Value(ThisIndex As Integer, BackSinkHoleDepth As Double)


        ' 7.0 is the head height used when column 6 ends with none of the listed sizes.
        Dim BoltHeadHeigth As Double = 7.0
        ' Val gives 0 for empty or non-numeric text in the box.
        Dim DalbezoGap As Double = Val(Me.TextBoxDalbezo_G_Value.Text)

        Try
            ' Select Case True takes the first case whose test is True. The text is upper-cased,
            ' so a lower-case "m8" also matches.
            Select Case True
                Case DataGridView.Rows(ThisIndex).Cells(6).Value.ToString.ToUpper.EndsWith("M4")
                    BoltHeadHeigth = HzkBottomBoltHeadHeigth(0)
                Case DataGridView.Rows(ThisIndex).Cells(6).Value.ToString.ToUpper.EndsWith("M6")
                    BoltHeadHeigth = HzkBottomBoltHeadHeigth(1)
                Case DataGridView.Rows(ThisIndex).Cells(6).Value.ToString.ToUpper.EndsWith("M8")
                    BoltHeadHeigth = HzkBottomBoltHeadHeigth(2)
                Case DataGridView.Rows(ThisIndex).Cells(6).Value.ToString.ToUpper.EndsWith("M10")
                    BoltHeadHeigth = HzkBottomBoltHeadHeigth(3)
                Case DataGridView.Rows(ThisIndex).Cells(6).Value.ToString.ToUpper.EndsWith("M12")
                    BoltHeadHeigth = HzkBottomBoltHeadHeigth(4)
                Case DataGridView.Rows(ThisIndex).Cells(6).Value.ToString.ToUpper.EndsWith("M16")
                    BoltHeadHeigth = HzkBottomBoltHeadHeigth(5)
            End Select
            If BackSinkHoleDepth - BoltHeadHeigth < DalbezoGap Then
                MsgBox(DataGridView.Rows(ThisIndex).Cells(0).Value.ToString() + "的后背沉孔深度不够！请返回主界面更改活字块有关参数。", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "活字块参数出错")
                ' Stops after the first warning. Nothing is written to the grid either way.
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Resets row ThisIndex by writing a backslash to every column. Column 28 then gets the text
    ''' "Nxopen.Tag.Null", which takes the place of the curve tag that OutPutDataForDataView writes
    ''' there.
    ''' </summary>
    Private Sub SetValueToCells(ThisIndex As Integer)
        For IIndex = 0 To DataGridView.ColumnCount - 1
            DataGridView.Rows(ThisIndex).Cells(IIndex).Value = "\"
        Next
        DataGridView.Rows(ThisIndex).Cells(28).Value = "Nxopen.Tag.Null"
    End Sub

#End Region

End Class
