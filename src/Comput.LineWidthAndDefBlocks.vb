' Prepares per-character drawing parameters and writes text-format settings as newline-separated
' key=value text. AddLineWidthParam shrinks a colour's character height and horizontal factor by
' the configured line width. GetCombinCharFromOne maps a single character to its combined form
' through the gate.TheCombinChar table. WriteDefLib1 and WriteDefLib2 append the settings of
' colour slot 0 or 1 of the current text box to the shared DefStringBuilder, and also set the
' module-level *Now fields that hold the arc and fill/offset choices in effect; WriteDefPrev
' appends the box's preview settings. All three writers index TheTextFormatParam with CurrentBox -
' 1, so CurrentBox must already hold a 1-based box number when they are called.
Imports System.Text
Imports NXOpen
Imports NXOpen.GeometricUtilities
Imports NXOpen.UF

Partial Module Comput

    ''' <summary>
    ''' Shrinks the drawn glyph by the configured line width. The height drops by one line width,
    ''' and the horizontal factor is rescaled so the final width is the old width minus one line
    ''' width. The method does nothing when writing to the ini with StartWidthIniText on, or when
    ''' the line width is zero; in that case CharHeight and CharFacHor keep whatever values they
    ''' already had.
    ''' </summary>
    Private Sub AddLineWidthParam(ByRef ThisChar() As UnitFontFormat, ByVal ThisAsc As Integer, ByVal ThisBoxNum As Integer, ByVal ThisColorNum As Integer)
        '使用立体字参数表时，需要进行该参数设置
        If Not (DrawTextToIni And gate.StartWidthIniText) AndAlso TheTextFormatParam(ThisBoxNum).LineWidth(ThisColorNum) <> 0 Then
            ' OldYScale and NewYScale turn the unit glyph height into the original and the reduced
            ' drawing height, so the X values below are the character's drawn width at each of
            ' those heights.
            Dim OldYScale As Double = CharHeightOri(ThisColorNum) / ThisChar(ThisAsc).UnitHeigh
            CharHeight(ThisColorNum) = CharHeightOri(ThisColorNum) - TheTextFormatParam(ThisBoxNum).LineWidth(ThisColorNum)
            Dim NewYScale As Double = CharHeight(ThisColorNum) / ThisChar(ThisAsc).UnitHeigh
            ' Drawn width = individual horizontal scale × original horizontal factor × unit width
            ' × vertical scale; the two lines differ only in which vertical scale they use.
            Dim OldXScale As Double = CharIndividualHorScale(ThisAsc, ThisColorNum, ThisChar(ThisAsc).UnitWith) * CharFacHorOri(ThisColorNum) * ThisChar(ThisAsc).UnitWith * OldYScale
            Dim NewXScale As Double = CharIndividualHorScale(ThisAsc, ThisColorNum, ThisChar(ThisAsc).UnitWith) * CharFacHorOri(ThisColorNum) * ThisChar(ThisAsc).UnitWith * NewYScale

            ' Characters whose reduced width is under five line widths keep their horizontal
            ' factor, and only their height is reduced. Example: height 10, unit height 1, unit
            ' width 0.5, both factors 1 and line width 1 give NewXScale 4.5, which is below 5, so
            ' CharFacHor is not touched.
            If Not (NewXScale < 5 * TheTextFormatParam(ThisBoxNum).LineWidth(ThisColorNum)) Then
                ' The target width is the original width minus one line width. It is clamped to
                ' 0.01 so the factor computed below never becomes zero or negative.
                Dim TempXScale As Double = OldXScale - TheTextFormatParam(ThisBoxNum).LineWidth(ThisColorNum)
                If TempXScale <= 0 Then
                    TempXScale = 0.01
                End If
                ' Dividing by NewXScale makes up for the height change, so the drawn width comes
                ' out at exactly TempXScale. Example: line width 0.5 with the numbers above gives
                ' OldXScale 5, NewXScale 4.75 and TempXScale 4.5, so CharFacHor = 4.5 / 4.75 ≈
                ' 0.947, and 0.947 × 0.5 × 9.5 = 4.5.
                CharFacHor(ThisColorNum) = CharFacHorOri(ThisColorNum) * TempXScale / NewXScale
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up ThisChar in gate.TheCombinChar by exact, case-sensitive comparison against AllInOne
    ''' and returns the matching CombinChar. If nothing matches, the input comes back unchanged.
    ''' </summary>
    Private Function GetCombinCharFromOne(ByVal ThisChar As String) As String
        Try
            Dim CharTotalNum As Integer = gate.TheCombinChar.Length - 1
            GetCombinCharFromOne = ThisChar
            ' The loop does not stop at the first hit, so when AllInOne values repeat, the last
            ' matching entry wins.
            For n As Integer = 0 To CharTotalNum
                If StrComp(ThisChar, gate.TheCombinChar(n).AllInOne, CompareMethod.Binary) = 0 Then
                    GetCombinCharFromOne = gate.TheCombinChar(n).CombinChar
                End If
            Next
        Catch ex As Exception
            ' Any failure during the lookup, such as an uninitialised table, returns the input
            ' character unchanged.
            Return ThisChar
        End Try
    End Function

    ''' <summary>
    ''' Writes the colour-slot-0 settings of the current box (the fields ending in 1) for character
    ''' ThisAsc. ThisAsc picks the per-character entries for the fill-line start offset, the
    ''' fill-line distance scale and the single outline extension, so it must be a valid index into
    ''' those arrays.
    ''' </summary>
    Private Sub WriteDefLib1(ByVal ThisAsc As Integer)
        Dim TheOutLineOffset_ID As Boolean = TheTextFormatParam(CurrentBox - 1).OutLineOffset_ID1
        Dim TheCharFillLine_ID As Boolean = TheTextFormatParam(CurrentBox - 1).CharFillLine_ID1
        Dim ThisCharFillLineByLib As Boolean = TheTextFormatParam(CurrentBox - 1).CharFillLineByLib1
        Dim ThisAddArcChk As Boolean = TheTextFormatParam(CurrentBox - 1).AddArcChk1
        ' In ini-writing mode with StartWidthIniText on, outline offset, fill lines, library fill
        ' and added arcs are all switched off. This applies both to the text written below and to
        ' the *Now fields set from these locals.
        If DrawTextToIni And gate.StartWidthIniText Then
            TheOutLineOffset_ID = False
            TheCharFillLine_ID = False
            ThisCharFillLineByLib = False
            ThisAddArcChk = False
        End If
        ' These are module-level fields, and each call overwrites them with this colour's values,
        ' so after a call they hold the settings of the colour written last.
        AddArcChkNow = ThisAddArcChk
        AddArcNumNow = TheTextFormatParam(CurrentBox - 1).AddArcNum1
        AddArcRadNow = TheTextFormatParam(CurrentBox - 1).AddArcRad1
        AddArcDltNow = TheTextFormatParam(CurrentBox - 1).AddArcDlt1
        AddArcCenHorNow = TheTextFormatParam(CurrentBox - 1).AddARcCenHor1
        AddArcCenVerNow = TheTextFormatParam(CurrentBox - 1).AddARcCenVer1
        ' Each entry is one key=value pair ended by a line feed. Boolean flags are passed through
        ' ToLower so they read true/false.
        DefStringBuilder.Append("CharHeight=" & TheTextFormatParam(CurrentBox - 1).TheCharHeight(0) & vbLf)
        DefStringBuilder.Append("CharFillLine_ID=" & TheCharFillLine_ID.ToString.ToLower & vbLf)
        DefStringBuilder.Append("CharFillLineByLib=" & ThisCharFillLineByLib.ToString.ToLower & vbLf)
        DefStringBuilder.Append("CharFillLineType=" & TheTextFormatParam(CurrentBox - 1).CharFillLineType1.ToString & vbLf)
        DefStringBuilder.Append("CharFillLineAngle=" & TheTextFormatParam(CurrentBox - 1).CharFillLineAngle1.ToString & vbLf)
        ' The written fill-line distance is the box's distance scaled per character. For example,
        ' distance 0.4 with a character scale of 0.5 is written as 0.2.
        DefStringBuilder.Append("CharFillLineDist=" & (TheTextFormatParam(CurrentBox - 1).CharFillLineDist1 * TheTextFormatParam(CurrentBox - 1).CharFillLineStartDelat1(ThisAsc).Scale).ToString & vbLf)
        DefStringBuilder.Append("CharFillLineStartDelat=" & TheTextFormatParam(CurrentBox - 1).CharFillLineStartDelat1(ThisAsc).Delat.ToString & vbLf)
        ' A fixed literal matching this method's colour slot; WriteDefLib2 writes 1 here.
        DefStringBuilder.Append("CharColorIndex=0" & vbLf)

        ' These two fields take the flag values after the forced switch-off above, not the raw
        ' settings.
        CharFillCurveNow = TheCharFillLine_ID
        CharOffsetOutLineNow = TheOutLineOffset_ID
        DefStringBuilder.Append("OutLineOffset_ID=" & TheOutLineOffset_ID.ToString.ToLower & vbLf)
        DefStringBuilder.Append("DeleteInputCurve_ID=" & TheTextFormatParam(CurrentBox - 1).DeleteInputCurve_ID1.ToString.ToLower & vbLf)
        ' From here on, several keys (tangent connection, blend, fill extension, single/standard
        ' offset) come from box-wide fields without a colour suffix, so both colour blocks write
        ' the same values for them.
        DefStringBuilder.Append("ConnectTanCurveForOffset_ID=" & TheTextFormatParam(CurrentBox - 1).ConnectTanCurveForOffset.ToString.ToLower & vbLf)
        DefStringBuilder.Append("BlendOffsetCurveVert_ID=" & TheTextFormatParam(CurrentBox - 1).BlendOffsetCurveVert.ToString.ToLower & vbLf)
        DefStringBuilder.Append("BlendOffsetUseMaxNotchAngle_ID=" & TheTextFormatParam(CurrentBox - 1).BlendOffsetUseMaxNotchAngle.ToString.ToLower & vbLf)
        DefStringBuilder.Append("BlendOffsetMaxNotchAngle=" & TheTextFormatParam(CurrentBox - 1).BlendOffsetMaxNotchAngle.ToString & vbLf)
        DefStringBuilder.Append("BlendOffsetCurveRad=" & TheTextFormatParam(CurrentBox - 1).BlendOffsetCurveRad.ToString.ToLower & vbLf)
        DefStringBuilder.Append("FillLineExtenValue_ID=" & TheTextFormatParam(CurrentBox - 1).FillLineExtenValue.ToString & vbLf)
        DefStringBuilder.Append("ExtensionFillLineID=" & TheTextFormatParam(CurrentBox - 1).ExtensionFillLineID.ToString.ToLower & vbLf)
        ' TheFillDistType is indexed by box and colour slot; column 0 belongs to this block.
        DefStringBuilder.Append("TheFillDistType=" & TheFillDistType(CurrentBox - 1, 0).ToString & vbLf)
        DefStringBuilder.Append("RectOffsetCurveEnd_ID=" & TheTextFormatParam(CurrentBox - 1).RectOffsetCurveEnd_ID1.ToString.ToLower & vbLf)
        DefStringBuilder.Append("OutLineOffset_Value=" & TheTextFormatParam(CurrentBox - 1).OutLineOffset_Value1.ToString & vbLf)
        DefStringBuilder.Append("SingleOffsetID=" & TheTextFormatParam(CurrentBox - 1).SingleOffsetID.ToString.ToLower & vbLf)
        DefStringBuilder.Append("StandardOffsetID=" & TheTextFormatParam(CurrentBox - 1).StandardOffsetID.ToString.ToLower & vbLf)
        DefStringBuilder.Append("HoleMoveFollowSingleOffsetID=" & TheTextFormatParam(CurrentBox - 1).HoleMoveFollowSingleOffsetID.ToString.ToLower & vbLf)
        ' Part length, total text length and the zero-based box index are the same in both colour
        ' blocks.
        DefStringBuilder.Append("TheMainPartLen=" & PartWidth1.ToString & vbLf)
        DefStringBuilder.Append("TheAllTextLen=" & TheAllTextLen.ToString & vbLf)
        DefStringBuilder.Append("TextPartAreaIndex=" & (CurrentBox - 1).ToString & vbLf)
        ' When the single-extension switch is on, the outline extension is read per character from
        ' the ThisAsc entry. Otherwise the box's shared value for this colour is used.
        If TheTextFormatParam(CurrentBox - 1).OutLineExtensionSingle_ID1 Then
            DefStringBuilder.Append("OutLineExtensionValue=" & TheTextFormatParam(CurrentBox - 1).OutLineExtensionSingleValue1(ThisAsc).Value.ToString & vbLf)
        Else
            DefStringBuilder.Append("OutLineExtensionValue=" & TheTextFormatParam(CurrentBox - 1).OutLineExtensionValue1.ToString & vbLf)
        End If
        ' Unlike the flags above, the remaining values are written with ToString only, without
        ' ToLower.
        DefStringBuilder.Append("RoughOffset=" & TheTextFormatParam(CurrentBox - 1).RoughOffset1.ToString & vbLf)
        DefStringBuilder.Append("SolidTextOpened_ID=" & TheTextFormatParam(CurrentBox - 1).SolidTextOpened_ID1.ToString & vbLf)
        DefStringBuilder.Append("SolidTextCreate_ID=" & TheTextFormatParam(CurrentBox - 1).SolidTextCreate_ID1.ToString & vbLf)
        DefStringBuilder.Append("SolidSinkTextCreate_ID=" & TheTextFormatParam(CurrentBox - 1).SolidSinkTextCreate_ID1.ToString & vbLf)
        DefStringBuilder.Append("SolidTextHeight=" & TheTextFormatParam(CurrentBox - 1).SolidTextHeight1.ToString & vbLf)
        DefStringBuilder.Append("SolidTextTaper=" & TheTextFormatParam(CurrentBox - 1).SolidTextTaper1.ToString & vbLf)
        DefStringBuilder.Append("SolidFillCurveWidth=" & TheTextFormatParam(CurrentBox - 1).SolidFillCurveWidth1.ToString & vbLf)
        DefStringBuilder.Append("SolidSingleTextLineWidth=" & TheTextFormatParam(CurrentBox - 1).SolidSingleTextLineWidth1.ToString & vbLf)
        DefStringBuilder.Append("SolidFillCurveTaper=" & TheTextFormatParam(CurrentBox - 1).SolidFillCurveTaper1.ToString & vbLf)
        DefStringBuilder.Append("SolidFillHeightDelat=" & TheTextFormatParam(CurrentBox - 1).SolidFillHeightDelat1.ToString & vbLf)
        DefStringBuilder.Append("SolidFillTopDia=" & TheTextFormatParam(CurrentBox - 1).SolidFillTopDia1.ToString & vbLf)
        DefStringBuilder.Append("SolidFillSectionShape=" & TheTextFormatParam(CurrentBox - 1).SolidFillSectionShape1.ToString & vbLf)
    End Sub

    ''' <summary>
    ''' Writes the same sequence of keys as WriteDefLib1, but from the fields ending in 2,
    ''' TheCharHeight(1) and column 1 of TheFillDistType, with CharColorIndex=1. If a key is added
    ''' or moved in one writer, make the same change in the other so both blocks keep the same keys
    ''' in the same order.
    ''' </summary>
    Private Sub WriteDefLib2(ByVal ThisAsc As Integer)
        Dim TheOutLineOffset_ID As Boolean = TheTextFormatParam(CurrentBox - 1).OutLineOffset_ID2
        Dim TheCharFillLine_ID As Boolean = TheTextFormatParam(CurrentBox - 1).CharFillLine_ID2
        Dim ThisCharFillLineByLib As Boolean = TheTextFormatParam(CurrentBox - 1).CharFillLineByLib2
        Dim ThisAddArcChk As Boolean = TheTextFormatParam(CurrentBox - 1).AddArcChk2
        ' The same forced switch-off as in WriteDefLib1 applies to this colour's flags and to the
        ' *Now fields set from them.
        If DrawTextToIni And gate.StartWidthIniText Then
            TheOutLineOffset_ID = False
            TheCharFillLine_ID = False
            ThisCharFillLineByLib = False
            ThisAddArcChk = False
        End If
        AddArcChkNow = ThisAddArcChk
        AddArcNumNow = TheTextFormatParam(CurrentBox - 1).AddArcNum2
        AddArcRadNow = TheTextFormatParam(CurrentBox - 1).AddArcRad2
        AddArcDltNow = TheTextFormatParam(CurrentBox - 1).AddArcDlt2
        AddArcCenHorNow = TheTextFormatParam(CurrentBox - 1).AddARcCenHor2
        AddArcCenVerNow = TheTextFormatParam(CurrentBox - 1).AddARcCenVer2
        DefStringBuilder.Append("CharHeight=" & TheTextFormatParam(CurrentBox - 1).TheCharHeight(1) & vbLf)
        DefStringBuilder.Append("CharFillLine_ID=" & TheCharFillLine_ID.ToString.ToLower & vbLf)
        DefStringBuilder.Append("CharFillLineByLib=" & ThisCharFillLineByLib.ToString.ToLower & vbLf)
        DefStringBuilder.Append("CharFillLineType=" & TheTextFormatParam(CurrentBox - 1).CharFillLineType2.ToString & vbLf)
        DefStringBuilder.Append("CharFillLineAngle=" & TheTextFormatParam(CurrentBox - 1).CharFillLineAngle2.ToString & vbLf)
        ' This uses the colour-2 per-character scale entry, so the same ThisAsc can give a
        ' different distance than in the colour-1 block.
        DefStringBuilder.Append("CharFillLineDist=" & (TheTextFormatParam(CurrentBox - 1).CharFillLineDist2 * TheTextFormatParam(CurrentBox - 1).CharFillLineStartDelat2(ThisAsc).Scale).ToString & vbLf)
        DefStringBuilder.Append("CharFillLineStartDelat=" & TheTextFormatParam(CurrentBox - 1).CharFillLineStartDelat2(ThisAsc).Delat.ToString & vbLf)
        DefStringBuilder.Append("CharColorIndex=1" & vbLf)

        CharFillCurveNow = TheCharFillLine_ID
        CharOffsetOutLineNow = TheOutLineOffset_ID
        DefStringBuilder.Append("OutLineOffset_ID=" & TheOutLineOffset_ID.ToString.ToLower & vbLf)
        DefStringBuilder.Append("DeleteInputCurve_ID=" & TheTextFormatParam(CurrentBox - 1).DeleteInputCurve_ID2.ToString.ToLower & vbLf)
        DefStringBuilder.Append("ConnectTanCurveForOffset_ID=" & TheTextFormatParam(CurrentBox - 1).ConnectTanCurveForOffset.ToString.ToLower & vbLf)
        DefStringBuilder.Append("BlendOffsetCurveVert_ID=" & TheTextFormatParam(CurrentBox - 1).BlendOffsetCurveVert.ToString.ToLower & vbLf)
        DefStringBuilder.Append("BlendOffsetUseMaxNotchAngle_ID=" & TheTextFormatParam(CurrentBox - 1).BlendOffsetUseMaxNotchAngle.ToString.ToLower & vbLf)
        DefStringBuilder.Append("BlendOffsetMaxNotchAngle=" & TheTextFormatParam(CurrentBox - 1).BlendOffsetMaxNotchAngle.ToString & vbLf)
        DefStringBuilder.Append("BlendOffsetCurveRad=" & TheTextFormatParam(CurrentBox - 1).BlendOffsetCurveRad.ToString.ToLower & vbLf)
        DefStringBuilder.Append("FillLineExtenValue_ID=" & TheTextFormatParam(CurrentBox - 1).FillLineExtenValue.ToString & vbLf)
        DefStringBuilder.Append("ExtensionFillLineID=" & TheTextFormatParam(CurrentBox - 1).ExtensionFillLineID.ToString.ToLower & vbLf)
        ' Column 1 of TheFillDistType belongs to this colour slot.
        DefStringBuilder.Append("TheFillDistType=" & TheFillDistType(CurrentBox - 1, 1).ToString & vbLf)
        DefStringBuilder.Append("RectOffsetCurveEnd_ID=" & TheTextFormatParam(CurrentBox - 1).RectOffsetCurveEnd_ID2.ToString.ToLower & vbLf)
        DefStringBuilder.Append("OutLineOffset_Value=" & TheTextFormatParam(CurrentBox - 1).OutLineOffset_Value2.ToString & vbLf)
        DefStringBuilder.Append("SingleOffsetID=" & TheTextFormatParam(CurrentBox - 1).SingleOffsetID.ToString.ToLower & vbLf)
        DefStringBuilder.Append("StandardOffsetID=" & TheTextFormatParam(CurrentBox - 1).StandardOffsetID.ToString.ToLower & vbLf)
        DefStringBuilder.Append("HoleMoveFollowSingleOffsetID=" & TheTextFormatParam(CurrentBox - 1).HoleMoveFollowSingleOffsetID.ToString.ToLower & vbLf)
        DefStringBuilder.Append("TheMainPartLen=" & PartWidth1.ToString & vbLf)
        DefStringBuilder.Append("TheAllTextLen=" & TheAllTextLen.ToString & vbLf)
        DefStringBuilder.Append("TextPartAreaIndex=" & (CurrentBox - 1).ToString & vbLf)
        ' This is the per-character versus shared outline extension choice again, this time driven
        ' by the colour-2 switch and arrays.
        If TheTextFormatParam(CurrentBox - 1).OutLineExtensionSingle_ID2 Then
            DefStringBuilder.Append("OutLineExtensionValue=" & TheTextFormatParam(CurrentBox - 1).OutLineExtensionSingleValue2(ThisAsc).Value.ToString & vbLf)
        Else
            DefStringBuilder.Append("OutLineExtensionValue=" & TheTextFormatParam(CurrentBox - 1).OutLineExtensionValue2.ToString & vbLf)
        End If
        DefStringBuilder.Append("RoughOffset=" & TheTextFormatParam(CurrentBox - 1).RoughOffset2.ToString & vbLf)
        DefStringBuilder.Append("SolidTextOpened_ID=" & TheTextFormatParam(CurrentBox - 1).SolidTextOpened_ID2.ToString & vbLf)
        DefStringBuilder.Append("SolidTextCreate_ID=" & TheTextFormatParam(CurrentBox - 1).SolidTextCreate_ID2.ToString & vbLf)
        DefStringBuilder.Append("SolidSinkTextCreate_ID=" & TheTextFormatParam(CurrentBox - 1).SolidSinkTextCreate_ID2.ToString & vbLf)
        DefStringBuilder.Append("SolidTextHeight=" & TheTextFormatParam(CurrentBox - 1).SolidTextHeight2.ToString & vbLf)
        DefStringBuilder.Append("SolidTextTaper=" & TheTextFormatParam(CurrentBox - 1).SolidTextTaper2.ToString & vbLf)
        DefStringBuilder.Append("SolidFillCurveWidth=" & TheTextFormatParam(CurrentBox - 1).SolidFillCurveWidth2.ToString & vbLf)
        DefStringBuilder.Append("SolidSingleTextLineWidth=" & TheTextFormatParam(CurrentBox - 1).SolidSingleTextLineWidth2.ToString & vbLf)
        DefStringBuilder.Append("SolidFillCurveTaper=" & TheTextFormatParam(CurrentBox - 1).SolidFillCurveTaper2.ToString & vbLf)
        DefStringBuilder.Append("SolidFillHeightDelat=" & TheTextFormatParam(CurrentBox - 1).SolidFillHeightDelat2.ToString & vbLf)
        DefStringBuilder.Append("SolidFillTopDia=" & TheTextFormatParam(CurrentBox - 1).SolidFillTopDia2.ToString & vbLf)
        DefStringBuilder.Append("SolidFillSectionShape=" & TheTextFormatParam(CurrentBox - 1).SolidFillSectionShape2.ToString & vbLf)
    End Sub

    ''' <summary>
    ''' Appends the current box's preview settings. They come from box-wide fields with no colour
    ''' slot and no character index, so this method takes no ThisAsc and sets no module state.
    ''' </summary>
    Private Sub WriteDefPrev()
        DefStringBuilder.Append("PreviewFont_ID=" & TheTextFormatParam(CurrentBox - 1).PreviewFont_ID.ToString.ToLower & vbLf)
        DefStringBuilder.Append("PrevToolTapAng=" & TheTextFormatParam(CurrentBox - 1).PrevToolTapAng.ToString & vbLf)
        DefStringBuilder.Append("PrevToolTipDia=" & TheTextFormatParam(CurrentBox - 1).PrevToolTipDia.ToString & vbLf)
        DefStringBuilder.Append("PrevToolDepth=" & TheTextFormatParam(CurrentBox - 1).PrevToolDepth.ToString & vbLf)
        DefStringBuilder.Append("PrevMaxChord=" & TheTextFormatParam(CurrentBox - 1).PrevMaxChord.ToString & vbLf)
        DefStringBuilder.Append("PrevMaxLen=" & TheTextFormatParam(CurrentBox - 1).PrevMaxLen.ToString & vbLf)
        DefStringBuilder.Append("PrevUseRealCurve=" & TheTextFormatParam(CurrentBox - 1).PrevUseRealCurve.ToString.ToLower & vbLf)
        DefStringBuilder.Append("PreviewType=" & TheTextFormatParam(CurrentBox - 1).PreviewType.ToString & vbLf)
    End Sub

End Module
