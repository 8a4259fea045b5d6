Option Strict Off
Imports System
Imports NXOpen
Imports System.Math
Imports NXOpen.Utilities
Imports NXOpen.UF

Partial Module Module_CreatCurve
    ''' <summary>
    ''' Shows the labels saved on a curve by WriteMessageAttrib as temporary text. Slots 1 to 7 form
    ''' one group, while slots 8 and 9 are each checked on their own, so a curve carrying only some
    ''' of these groups still shows the ones it has.
    ''' </summary>
    Public Sub SubShowDalbezoData(ByRef ThisCurveObject As NXObject)
        ' Px, Py, Pz and plen are reused by every slot below. Each block sets all four before its
        ' display call, so nothing from an earlier slot reaches a later label.
        Dim Px As Double
        Dim Py As Double
        Dim Pz As Double
        Dim plen As String
        ' Only X1 is tested for the whole group of slots 1 to 7. WriteMessageAttrib writes all of
        ' them in one pass, so X1 being present is taken to mean the rest are present too.
        If ThisCurveObject.HasUserAttribute("DALBEZO_MESSAGE_X1", NXObject.AttributeType.String, -1) = True Then      '先判断属性是否存在
            ' Val reads only the leading numeric part of the stored text, so text that does not
            ' start with a number gives 0 for that coordinate.
            Px = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_X1", NXObject.AttributeType.String, -1).StringValue)
            ' Y and Z go through the same ValStored conversion as X, so a stored "12,5" and a
            ' stored "12.5" both read back as 12.5.
            Py = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Y1", NXObject.AttributeType.String, -1).StringValue)
            Pz = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Z1", NXObject.AttributeType.String, -1).StringValue)
            ' The length text is shown exactly as stored, with every digit that ToString produced
            ' when it was written.
            plen = ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_LEN1", NXObject.AttributeType.String, -1).StringValue
            ' No anchor argument is given, so these labels use whatever default
            ' DisplayTempTextByAcsPoint declares for its fifth parameter. Only slots 7 and 8 below
            ' pass an explicit anchor.
            Call DisplayTempTextByAcsPoint(Px, Py, Pz, plen)

            ' Slot 2's point is the one set from Temp_BoltHoleCenPt5, not its line's midpoint, so
            ' its label sits 0.75·BoltMRad above the centre line's lower end.
            Px = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_X2", NXObject.AttributeType.String, -1).StringValue)
            Py = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Y2", NXObject.AttributeType.String, -1).StringValue)
            Pz = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Z2", NXObject.AttributeType.String, -1).StringValue)
            ' Slot 2's length was rounded to three places before it was stored, so a distance of
            ' 12.3456 is stored and shown as "12.346".
            plen = ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_LEN2", NXObject.AttributeType.String, -1).StringValue
            Call DisplayTempTextByAcsPoint(Px, Py, Pz, plen)


            ' Slots 3 to 6 repeat the same four reads with only the title suffix changed, so any
            ' new slot in this group needs matching X, Y, Z and LEN titles in WriteMessageAttrib.
            Px = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_X3", NXObject.AttributeType.String, -1).StringValue)
            Py = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Y3", NXObject.AttributeType.String, -1).StringValue)
            Pz = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Z3", NXObject.AttributeType.String, -1).StringValue)
            plen = ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_LEN3", NXObject.AttributeType.String, -1).StringValue
            Call DisplayTempTextByAcsPoint(Px, Py, Pz, plen)

            ' Slot 4's point was moved 0.65·BoltMRad across the hole before it was stored, so its
            ' label is offset from the sink-level line's midpoint.
            Px = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_X4", NXObject.AttributeType.String, -1).StringValue)
            Py = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Y4", NXObject.AttributeType.String, -1).StringValue)
            Pz = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Z4", NXObject.AttributeType.String, -1).StringValue)
            plen = ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_LEN4", NXObject.AttributeType.String, -1).StringValue
            Call DisplayTempTextByAcsPoint(Px, Py, Pz, plen)


            ' Slot 5's LEN is the link-depth gap, and its point is the midpoint of the second
            ' small-diameter wall. Both are set in CreateDalbezoHzkSectionCurve.
            Px = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_X5", NXObject.AttributeType.String, -1).StringValue)
            Py = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Y5", NXObject.AttributeType.String, -1).StringValue)
            Pz = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Z5", NXObject.AttributeType.String, -1).StringValue)
            plen = ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_LEN5", NXObject.AttributeType.String, -1).StringValue
            Call DisplayTempTextByAcsPoint(Px, Py, Pz, plen)

            ' Slot 6's LEN holds LinearDim rounded to two places, so a value of 24.0 is stored and
            ' shown as "24".
            Px = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_X6", NXObject.AttributeType.String, -1).StringValue)
            Py = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Y6", NXObject.AttributeType.String, -1).StringValue)
            Pz = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Z6", NXObject.AttributeType.String, -1).StringValue)
            plen = ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_LEN6", NXObject.AttributeType.String, -1).StringValue
            Call DisplayTempTextByAcsPoint(Px, Py, Pz, plen)


            ' Slot 7 keeps numbered X7, Y7 and Z7 titles but has no LEN7. Its text is stored under
            ' the unnumbered MESSAGE title.
            Px = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_X7", NXObject.AttributeType.String, -1).StringValue)
            Py = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Y7", NXObject.AttributeType.String, -1).StringValue)
            Pz = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Z7", NXObject.AttributeType.String, -1).StringValue)
            ' Slot 7 shows its display message instead of a length, and it is centred on its point
            ' rather than using the default anchor.
            plen = ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_MESSAGE", NXObject.AttributeType.String, -1).StringValue
            Call DisplayTempTextByAcsPoint(Px, Py, Pz, plen, UFDisp.TextRef.Middlecenter)
        End If
        ' The three If blocks run in sequence and none returns early, so a curve that holds every
        ' title gets nine temporary labels from one call.
        If ThisCurveObject.HasUserAttribute("DALBEZO_MESSAGE_X8", NXObject.AttributeType.String, -1) = True Then      '先判断属性是否存在
            Px = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_X8", NXObject.AttributeType.String, -1).StringValue)
            Py = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Y8", NXObject.AttributeType.String, -1).StringValue)
            ' Slot 8's point is the ACS upper end of the vertical centre line, the same curve that
            ' slot 2 labels.
            Pz = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Z8", NXObject.AttributeType.String, -1).StringValue)
            ' Slot 8 also carries a message, anchored at its bottom-left corner.
            plen = ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_2MESSAGE", NXObject.AttributeType.String, -1).StringValue
            ' Bottomleft puts the lower-left corner of the text at slot 8's point.
            Call DisplayTempTextByAcsPoint(Px, Py, Pz, plen, UFDisp.TextRef.Bottomleft)
        End If

        ' Slot 9 is tested on X9 alone. Its Y9, Z9 and 3MESSAGE reads depend on that one check.
        If ThisCurveObject.HasUserAttribute("DALBEZO_MESSAGE_X9", NXObject.AttributeType.String, -1) = True Then      '先判断属性是否存在
            Px = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_X9", NXObject.AttributeType.String, -1).StringValue)
            Py = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Y9", NXObject.AttributeType.String, -1).StringValue)
            Pz = ValStored(ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_Z9", NXObject.AttributeType.String, -1).StringValue)
            ' Slot 9's text is its length, already rounded to two places when it was written.
            plen = ThisCurveObject.GetUserAttribute("DALBEZO_MESSAGE_3MESSAGE", NXObject.AttributeType.String, -1).StringValue
            ' Slot 9 uses the default anchor, like slots 1 to 6.
            Call DisplayTempTextByAcsPoint(Px, Py, Pz, plen)
        End If
    End Sub

    ' Stored coordinates come from Double.ToString, which uses a comma as the decimal
    ' separator in some locales; Val only understands a dot.
    Private Function ValStored(ByVal s As String) As Double
        ' Every comma becomes a dot before Val runs, so "-3,25" gives -3.25. "1,234,5" becomes
        ' "1.234.5", and Val stops at the second dot, giving 1.234.
        Return Val(Replace(s, ",", "."))
    End Function
    '=====================================================================================
    '程序名：WriteMessageAttrib
    '功能: 将显示的尺寸信息，写入到了信息属性中，属性名为“DALBEZO_MESSAGE”
    '入口参数:该程序的入口参数及意义
    '1：ThisObject：要写入属性的对象
    '=====================================================================================   
    Public Sub WriteMessageAttrib(ByRef ThisObject As NXObject)
        ' TheAttribInfo is one holder reused for every attribute, so each write sets both Title
        ' and StringValue before the call. Leaving either out would store a value from the
        ' previous attribute.
        TheAttribInfo.Title = "DALBEZO_MESSAGE_X1"
        ' Every call writes all nine slots from the module-level TheDalbezoLengthData1 to
        ' TheDalbezoLengthData9, whichever object is passed. Each labelled curve therefore carries
        ' the full set, and SubShowDalbezoData on any one of them redraws every label.
        ' Double.ToString follows the current culture here, which is why ValStored turns commas
        ' back into dots.
        TheAttribInfo.StringValue = (TheDalbezoLengthData1.xPtValue.ToString)
        ' Later defers the model update instead of running one for each attribute.
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        ' Each title is unique to one slot and field, so writing to the same object twice replaces
        ' the earlier values with the current ones.
        TheAttribInfo.Title = "DALBEZO_MESSAGE_Y1"
        TheAttribInfo.StringValue = (TheDalbezoLengthData1.yPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Z1"
        TheAttribInfo.StringValue = (TheDalbezoLengthData1.zPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_LEN1"
        ' Slot lengths are stored at whatever precision they already have. Rounding happens when
        ' the TheDalbezoLengthData values are filled, not here, except for slot 9.
        TheAttribInfo.StringValue = (TheDalbezoLengthData1.Length.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_X2"
        ' From slot 2 onward the same X, Y, Z, LEN order repeats; only the data source and the
        ' title suffix change.
        TheAttribInfo.StringValue = (TheDalbezoLengthData2.xPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Y2"
        TheAttribInfo.StringValue = (TheDalbezoLengthData2.yPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Z2"
        TheAttribInfo.StringValue = (TheDalbezoLengthData2.zPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_LEN2"
        TheAttribInfo.StringValue = (TheDalbezoLengthData2.Length.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_X3"
        TheAttribInfo.StringValue = (TheDalbezoLengthData3.xPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Y3"
        TheAttribInfo.StringValue = (TheDalbezoLengthData3.yPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Z3"
        TheAttribInfo.StringValue = (TheDalbezoLengthData3.zPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_LEN3"
        TheAttribInfo.StringValue = (TheDalbezoLengthData3.Length.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_X4"
        TheAttribInfo.StringValue = (TheDalbezoLengthData4.xPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Y4"
        TheAttribInfo.StringValue = (TheDalbezoLengthData4.yPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Z4"
        TheAttribInfo.StringValue = (TheDalbezoLengthData4.zPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_LEN4"
        TheAttribInfo.StringValue = (TheDalbezoLengthData4.Length.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_X5"
        ' Slot 5's coordinates at this point are the second small-diameter wall's midpoint,
        ' because CreateDalbezoHzkSectionCurve calls this only after that overwrite.
        TheAttribInfo.StringValue = (TheDalbezoLengthData5.xPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Y5"
        TheAttribInfo.StringValue = (TheDalbezoLengthData5.yPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Z5"
        TheAttribInfo.StringValue = (TheDalbezoLengthData5.zPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_LEN5"
        TheAttribInfo.StringValue = (TheDalbezoLengthData5.Length.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_X6"
        TheAttribInfo.StringValue = (TheDalbezoLengthData6.xPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Y6"
        TheAttribInfo.StringValue = (TheDalbezoLengthData6.yPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Z6"
        TheAttribInfo.StringValue = (TheDalbezoLengthData6.zPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_LEN6"
        TheAttribInfo.StringValue = (TheDalbezoLengthData6.Length.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_X7"
        ' Slot 7's coordinates come from link_start_pt, which CreateDalbezoBolt fills. Otherwise
        ' it stays at zeros.
        TheAttribInfo.StringValue = (TheDalbezoLengthData7.xPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Y7"
        TheAttribInfo.StringValue = (TheDalbezoLengthData7.yPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Z7"
        TheAttribInfo.StringValue = (TheDalbezoLengthData7.zPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        ' Slot 7 keeps its DisplayMessage here in place of a length, matching what SubShowDalbezoData
        ' reads for it.
        TheAttribInfo.Title = "DALBEZO_MESSAGE_MESSAGE"
        ' DisplayMessage is assigned as it is, without ToString, because it is already text.
        TheAttribInfo.StringValue = TheDalbezoLengthData7.DisplayMessage
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)


        TheAttribInfo.Title = "DALBEZO_MESSAGE_X8"
        ' Slot 8's point is the upper end of the vertical centre line, already in ACS when it was
        ' set.
        TheAttribInfo.StringValue = (TheDalbezoLengthData8.xPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Y8"
        TheAttribInfo.StringValue = (TheDalbezoLengthData8.yPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Z8"
        TheAttribInfo.StringValue = (TheDalbezoLengthData8.zPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        ' Slot 8 likewise stores its DisplayMessage rather than a length, under its own title.
        TheAttribInfo.Title = "DALBEZO_MESSAGE_2MESSAGE"
        ' For slot 8 this is the "L2=…", "L<type>=…" or "A3=…" text built from ThisHzk in
        ' CreateDalbezoHzkSectionCurve.
        TheAttribInfo.StringValue = TheDalbezoLengthData8.DisplayMessage
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)


        TheAttribInfo.Title = "DALBEZO_MESSAGE_X9"
        TheAttribInfo.StringValue = (TheDalbezoLengthData9.xPtValue.ToString)
        ' Slot 9's point and length are not assigned in CreateDalbezoHzkSectionCurve. They are
        ' whatever TheDalbezoLengthData9 holds when this runs.
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Y9"
        TheAttribInfo.StringValue = (TheDalbezoLengthData9.yPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        TheAttribInfo.Title = "DALBEZO_MESSAGE_Z9"
        TheAttribInfo.StringValue = (TheDalbezoLengthData9.zPtValue.ToString)
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

        ' Slot 9 is the only slot whose length is rounded here, at write time, and it is stored
        ' under a MESSAGE-style title rather than LEN9.
        TheAttribInfo.Title = "DALBEZO_MESSAGE_3MESSAGE"

        ' Math.Round rounds half to even by default. For example, 0.125 becomes "0.12", 0.375
        ' becomes "0.38" and 12.3456 becomes "12.35".
        TheAttribInfo.StringValue = System.Math.Round(TheDalbezoLengthData9.Length, 2).ToString()
        Call ThisObject.SetUserAttribute(TheAttribInfo, Update.Option.Later)

    End Sub
End Module
