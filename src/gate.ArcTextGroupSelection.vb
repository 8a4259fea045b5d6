' Both functions load the state of one arc-text group into module-level fields and return its
' display name and the tags of its key curves through ByRef parameters. SelectObjectTagAndAskName
' gets its objects from an interactive selection in the work part.
' CycleArcTextGroupObjectTagAndAskName takes a group it is given and walks that group's members.
' Each one fills ugCurve and ugCurveNum, rebuilds TheAppendStackAttribValue, reads the linked-arc
' tags and update ID from group attributes, and sets the main form's arc label. Text comparison
' mode applies to the = and StrComp string tests here, but not to the .NET EndsWith, Contains and
' Replace calls, which stay case-sensitive.
Option Compare Text

Imports NXOpen
Imports System.Math
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Selection
Imports NXOpen.Features

Partial Module gate


    ''' <summary>
    ''' Returns True when at least one object is picked, but sets the result back to False when more
    ''' than one group is in the selection. The ByRef tags come back as Tag.Null for any curve that
    ''' is not found.
    ''' </summary>
    Public Function SelectObjectTagAndAskName(ByRef ThisName As String, ByRef ThisFirstCurveTag As Tag, ByRef ThisCenterArcTag As Tag, ByRef ThisLineTag As Tag,
                                              ByVal ThisAttribTitle_ID As String) As Boolean
        Dim TheAttribIndex As Integer
        Dim theDlgTitle As String = "选择要修改的圆弧文字"
        Dim message As String = theDlgTitle & " - 对话框"

        Dim scope As SelectionScope = SelectionScope.WorkPart
        ' Whether picked objects stay highlighted is set by the shared CurveKeepHighLight flag,
        ' not by this function.
        Dim keepHighlighted As Boolean = CurveKeepHighLight
        Dim includeFeatures As Boolean = False
        Dim selected As TaggedObject() = Nothing

        Dim TheSelectNXObject As NXObject
        Dim selAction As SelectionAction = SelectionAction.ClearAndEnableSpecific
        Dim mask_triple(0) As Selection.MaskTriple
        Dim TempBool, CenterArcBool, LineBool As Boolean
        Dim FirstNameString As String = "", TwoNameString As String = ""
        Dim TwoCurveName As String = ""

        SelectObjectTagAndAskName = False

        ' The single mask entry limits the selection dialog to objects of group type.
        mask_triple(0).Type = UFConstants.UF_group_type
        mask_triple(0).Subtype = UFConstants.UF_group_type
        mask_triple(0).SolidBodySubtype = 0

        ' The output tags are cleared first, so a caller can test them against Tag.Null to see
        ' whether each curve was found.
        ThisFirstCurveTag = NXOpen.Tag.Null
        ThisCenterArcTag = NXOpen.Tag.Null
        ThisLineTag = NXOpen.Tag.Null

        ' The boolean feature is cleared before each run, so a feature found for an earlier group
        ' cannot carry over to this one.
        TheSinkTextBooleanFeature = Nothing

        Try
            ThisName = ""
            ' UI access is locked only around the selection dialog. The Finally block unlocks it
            ' again on every exit path.
            ufSess.Ui.LockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
            ufSess.Ui.SetStatus(theDlgTitle)

            Dim resp As Selection.Response
            resp = TheNXOpen_UI.SelectionManager.SelectTaggedObjects(theDlgTitle, message, scope, selAction, includeFeatures,
                                                                    keepHighlighted, mask_triple, selected)

            ufSess.Ui.SetStatus(theDlgTitle)
            ufSess.Ui.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)

            If resp = Selection.Response.Ok Then
                If selected.Length >= 1 Then
                    SelectObjectTagAndAskName = True
                Else
                    ' On an empty selection or a cancel, ugCurveNum is decremented and the
                    ' function exits early. ugCurve is left as it was.
                    ugCurveNum = ugCurveNum - 1
                    SelectObjectTagAndAskName = False
                    ufSess.Ui.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
                    Exit Function
                End If
            Else
                ugCurveNum = ugCurveNum - 1
                SelectObjectTagAndAskName = False
                ufSess.Ui.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
                Exit Function
            End If

            ' Highlighting from the previous pick is removed only after a valid selection, so a
            ' cancelled pick keeps the earlier highlight.
            UnHighLightLastCurve()

            ' ugCurveNum holds the last valid index, not the count. For example, three selected
            ' objects give ugCurveNum = 2.
            ugCurveNum = selected.Length - 1

            ' ugCurve is resized only above 100000 entries. For smaller selections the code relies
            ' on ugCurve already having at least ugCurveNum + 1 slots.
            If ugCurveNum > 100000 Then
                ReDim ugCurve(0 To ugCurveNum)
            End If

            ' If the first object has no name, the second object's name is used. With a single
            ' unnamed object, the index error is caught and the name becomes "NoneName".
            Try
                If ugCurveNum >= 0 Then
                    ThisName = CType(selected(0), NXObject).Name
                    If ThisName = "" Then
                        ThisName = CType(selected(1), NXObject).Name
                    End If
                End If
            Catch ex As Exception
                ThisName = "NoneName"
            End Try

            TwoCurveName = ThisName

            Dim TempFillBaseString As String
            Dim ii As Integer
            Dim TempIndex As Integer
            Dim theObjType, theObjSubType As Integer

            TempBool = False

            TempIndex = 0
            ' This placeholder is replaced by a feature name or a stored handle string if the
            ' matching group attribute exists.
            TempFillBaseString = "NoBooleanOperationByMelbeto"

            '现在，是Group，Group也是Curve的符合体，需要进一步处理
            For ii = 0 To ugCurveNum
                ' Each selected tag is copied into the shared ugCurve array in selection order, so
                ' other code can work with the same set.
                ugCurve(ii) = selected(ii).Tag

                ' The UF type code decides the branch below: groups carry stored attributes, and
                ' other objects are checked by name.
                ufSess.Obj.AskTypeAndSubtype(ugCurve(ii), theObjType, theObjSubType)

                If theObjType = UFConstants.UF_group_type Then             '15是组对象
                    ' TempIndex counts the groups in the selection. The check after the loop
                    ' rejects more than one.
                    TempIndex = TempIndex + 1     '判断选择的对象中是否存在组

                    Dim TheSelectGroup As Group = selected(ii)

                    Try
                        ThisName = TheSelectGroup.Name
                    Catch ex As Exception
                        ThisName = "NoneName"
                    End Try
                    TwoCurveName = ThisName

                    Dim GroupHandleString As String
                    ' The stored string is looked up as a feature name in the work part. If the
                    ' lookup throws, TheSinkTextBooleanFeature stays Nothing.
                    If TheSelectGroup.HasUserAttribute("SinkSolidTextBooleanJournal", NXObject.AttributeType.String, -1) Then
                        TempFillBaseString = TheSelectGroup.GetUserAttribute("SinkSolidTextBooleanJournal", NXObject.AttributeType.String, -1).StringValue
                        '查找这个Journal依托的布尔体对象
                        Try
                            TheSinkTextBooleanFeature = TheWorkPart.Features.FindObject(TempFillBaseString)
                        Catch ex As Exception
                            TheSinkTextBooleanFeature = Nothing
                        End Try
                    End If

                    If TheSelectGroup.HasUserAttribute("GroupHandleString_Melbeto1968", NXObject.AttributeType.String, -1) Then

                        TempFillBaseString = TheSelectGroup.GetUserAttribute("GroupHandleString_Melbeto1968", NXObject.AttributeType.String, -1).StringValue
                        GroupHandleString = "NoneHandle"
                        ' The group's current handle is compared with the handle saved on it. A
                        ' difference means the group was copied or last changed somewhere else.
                        ufSess.Tag.AskHandleFromTag(ugCurve(ii), GroupHandleString)

                        ' The display part name is swapped for a fixed part file name before
                        ' comparing. This way the saved and current handles match no matter what
                        ' the part is called, as long as the saved value was written with the same
                        ' substitution.
                        GroupHandleString = GroupHandleString.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")

                        If StrComp(TempFillBaseString, GroupHandleString, vbTextCompare) <> 0 Then   '判断前后是否一致
                            Dim TempMsgBoxResult As MsgBoxResult
                            TempMsgBoxResult = MsgBox("注意！" & vbCrLf & vbCrLf &
                                           "这个文字块的最后一步操作，或者不是由本软件直接完成，或者是本软件跨部件完成的。接下来的更新，是创建全新的CAM关联信息，还是保留现有的CAM关联信息？" & vbCrLf & vbCrLf &
                                           "如果这个文字块是从其他Part文件复制过来，而且在本Part文件内是唯一的，建议保留现有CAM关联信息；如果是在同一个Part文件内复制的，则必须创建全新CAM关联！" & vbCrLf & vbCrLf & vbCrLf &
                                           "选择：是(Yes)，保留现有CAM关联信息" & vbCrLf & vbCrLf &
                                           "选择：否(No)，将创建全新的CAM关联信息" & vbCrLf & vbCrLf & vbCrLf,
                                            MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "发现了非本软件创建的文字块")
                            ' Choosing No gives the group a new timestamp-based name, so later
                            ' updates treat it as a new text block. Choosing Yes keeps the
                            ' existing name.
                            If TempMsgBoxResult = MsgBoxResult.No Then

                                ThisName = SetNowTimeString() & "Group"
                                TwoCurveName = ThisName

                                TheSelectGroup.SetName(ThisName)  '更换名称，同时丢失原先与Part参照的属性
                            End If
                        End If
                    End If

                    Try
                        Dim TempPartIndex As Integer
                        Dim OtherFillCurveIndex1, hhh As Integer
                        Dim TempCurveIndex As Integer

                        ' Ten part slots, 0 to 9, are each reset to "no fill curves" (index -1,
                        ' all tags 0) before being read. Stale data from a previous group cannot
                        ' survive in a slot whose attributes are missing.
                        For TempPartIndex = 0 To 9 ' 增加第三维，保证支持多部件同组关联
                            TheTextFormatParam(TempPartIndex).OtherFillCurveIndex1 = -1
                            TheTextFormatParam(TempPartIndex).OtherFillCurveIndex2 = -1
                            For hhh = 0 To TheOtherFillCurveBoundary
                                TheTextFormatParam(TempPartIndex).OtherFillCurveTag1(hhh) = 0
                                TheTextFormatParam(TempPartIndex).OtherFillCurveTag2(hhh) = 0
                            Next

                            OtherFillCurveIndex1 = -1
                            If TheSelectGroup.HasUserAttribute("TheOtherFillCurveIndex1_" & TempPartIndex.ToString, NXObject.AttributeType.String, -1) Then
                                ' The stored count is the last index, so a value of 2 means three
                                ' handle strings, _0 to _2. A non-numeric value throws, and the
                                ' catch below reports it in a message box.
                                OtherFillCurveIndex1 = CType(TheSelectGroup.GetUserAttribute("TheOtherFillCurveIndex1_" & TempPartIndex.ToString, NXObject.AttributeType.String, -1).StringValue, Integer)
                                If OtherFillCurveIndex1 >= 0 Then
                                    TheTextFormatParam(TempPartIndex).OtherFillCurveBasePt1(0) = Val(TheSelectGroup.GetUserAttribute("OtherFillBaseX1_" & TempPartIndex.ToString, NXObject.AttributeType.String, -1).StringValue)
                                    TheTextFormatParam(TempPartIndex).OtherFillCurveBasePt1(1) = Val(TheSelectGroup.GetUserAttribute("OtherFillBaseY1_" & TempPartIndex.ToString, NXObject.AttributeType.String, -1).StringValue)
                                    TheTextFormatParam(TempPartIndex).OtherFillCurveBasePt1(2) = Val(TheSelectGroup.GetUserAttribute("OtherFillBaseZ1_" & TempPartIndex.ToString, NXObject.AttributeType.String, -1).StringValue)
                                End If
                            End If
                            TheTextFormatParam(TempPartIndex).OtherFillCurveIndex1 = OtherFillCurveIndex1
                            ' With index -1 this loop does not run. Otherwise it passes each tag
                            ' slot and its numbered attribute name to
                            ' ReadOneHandleStringInfo_From_NXObject.
                            For TempCurveIndex = 0 To OtherFillCurveIndex1
                                ReadOneHandleStringInfo_From_NXObject(TheSelectGroup, TheTextFormatParam(TempPartIndex).OtherFillCurveTag1(TempCurveIndex), _
                                                                      "OtherHandlStr1_" & TempPartIndex.ToString & "_" & TempCurveIndex.ToString)
                            Next

                            ' The same local variable is reused for the second fill set, which
                            ' mirrors the first set using the keys ending in 2.
                            OtherFillCurveIndex1 = -1
                            If TheSelectGroup.HasUserAttribute("TheOtherFillCurveIndex2_" & TempPartIndex.ToString, NXObject.AttributeType.String, -1) Then
                                OtherFillCurveIndex1 = CType(TheSelectGroup.GetUserAttribute("TheOtherFillCurveIndex2_" & TempPartIndex.ToString, NXObject.AttributeType.String, -1).StringValue, Integer)
                                If OtherFillCurveIndex1 >= 0 Then
                                    TheTextFormatParam(TempPartIndex).OtherFillCurveBasePt2(0) = Val(TheSelectGroup.GetUserAttribute("OtherFillBaseX2_" & TempPartIndex.ToString, NXObject.AttributeType.String, -1).StringValue)
                                    TheTextFormatParam(TempPartIndex).OtherFillCurveBasePt2(1) = Val(TheSelectGroup.GetUserAttribute("OtherFillBaseY2_" & TempPartIndex.ToString, NXObject.AttributeType.String, -1).StringValue)
                                    TheTextFormatParam(TempPartIndex).OtherFillCurveBasePt2(2) = Val(TheSelectGroup.GetUserAttribute("OtherFillBaseZ2_" & TempPartIndex.ToString, NXObject.AttributeType.String, -1).StringValue)
                                End If
                            End If
                            TheTextFormatParam(TempPartIndex).OtherFillCurveIndex2 = OtherFillCurveIndex1

                            For TempCurveIndex = 0 To OtherFillCurveIndex1
                                ReadOneHandleStringInfo_From_NXObject(TheSelectGroup, TheTextFormatParam(TempPartIndex).OtherFillCurveTag2(TempCurveIndex), _
                                                                      "OtherHandlStr2_" & TempPartIndex.ToString & "_" & TempCurveIndex.ToString)
                            Next
                        Next

                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try

                    Try
                        Dim TempNameIndex, LastStackAttribIndex As Integer
                        LastStackAttribIndex = -1

                        ' Stored group names are packed to the front of the array. For example,
                        ' with attributes _0 and _3 only, the values land in slots 0 and 1.
                        For TempNameIndex = 0 To TheAppendStackAttribMaxIndex
                            If TheSelectGroup.HasUserAttribute("TheFillCurveGroupName_" & TempNameIndex.ToString, NXObject.AttributeType.String, -1) Then
                                LastStackAttribIndex = LastStackAttribIndex + 1
                                TheAppendStackAttribValue(LastStackAttribIndex) = TheSelectGroup.GetUserAttribute("TheFillCurveGroupName_" & TempNameIndex.ToString, NXObject.AttributeType.String, -1).StringValue
                            End If
                        Next

                        ' Every slot after the last packed value is filled with "NoneGroup", so no
                        ' entry from an earlier group remains.
                        For TempNameIndex = LastStackAttribIndex + 1 To TheAppendStackAttribMaxIndex
                            TheAppendStackAttribValue(TempNameIndex) = "NoneGroup"
                        Next

                    Catch ex As Exception

                    End Try

                    Try
                        TheMainForm.LabelSelectArc.ImageIndex = 0
                        TheLinkedArcIndex = -1
                        ThisName = TheSelectGroup.Name
                        ' Only the lowercase "group" is removed, because Replace is
                        ' case-sensitive. If nothing is left, the earlier fallback name is used.
                        ThisName = ThisName.Replace("group", "")

                        If ThisName = "" Then ThisName = TwoCurveName

                        Dim LinkedArcTagIndex As Integer
                        If TheSelectGroup.HasUserAttribute("LinkLocationArcHandleIndex", NXObject.AttributeType.String, -1) Then
                            ' The attribute holds the last index. For example, "2" resizes the
                            ' array to three slots and reads LinkLocationArcHandleStr_0 to _2.
                            TheLinkedArcIndex = CType(TheSelectGroup.GetUserAttribute("LinkLocationArcHandleIndex", NXObject.AttributeType.String, -1).StringValue, Integer)
                            ReDim TheLinkedArcTagForPart1(0 To TheLinkedArcIndex)
                            For LinkedArcTagIndex = 0 To TheLinkedArcIndex
                                ReadOneHandleStringInfo_From_NXObject(TheSelectGroup, TheLinkedArcTagForPart1(LinkedArcTagIndex), _
                                                                      "LinkLocationArcHandleStr_" & LinkedArcTagIndex.ToString)
                            Next

                            TheMainForm.LabelSelectArc.ImageIndex = 1
                            ' If slot 0 is still 0 after reading, the link is treated as absent.
                            ' The index goes back to -1 and the label image goes back to 0.
                            If TheLinkedArcTagForPart1(0) = 0 Then
                                TheLinkedArcIndex = -1
                                TheMainForm.LabelSelectArc.ImageIndex = 0
                            End If
                        End If

                        If TheSelectGroup.HasUserAttribute("TheUpdateID_Telvizo1990", NXObject.AttributeType.String, -1) Then
                            ' Val reads only the leading number, so "12abc" gives 12 and a
                            ' non-numeric value gives 0. TheUpdateSendID is set to the same value.
                            TheUpdateID = CType(Val(TheSelectGroup.GetUserAttribute("TheUpdateID_Telvizo1990", NXObject.AttributeType.String, -1).StringValue), Integer)
                            TheUpdateSendID = TheUpdateID
                        End If
                    Catch ex As Exception
                        ThisName = TwoCurveName
                    End Try

                    ' A first curve stored on the group is used only if its tag is non-zero and
                    ' the object is still alive. Otherwise the name and attribute checks on the
                    ' other objects get a chance.
                    Try
                        If TempBool = False Then
                            If TheSelectGroup.HasUserAttribute("ArcTextMelbetoFirstCurveHandleStr", NXObject.AttributeType.String, -1) Then
                                ReadOneHandleStringInfo_From_NXObject(TheSelectGroup, ThisFirstCurveTag, "ArcTextMelbetoFirstCurveHandleStr")
                                If ThisFirstCurveTag <> 0 And ufSess.Obj.AskStatus(ThisFirstCurveTag) = UFConstants.UF_OBJ_ALIVE Then
                                    TempBool = True
                                End If
                            End If
                        End If

                    Catch ex As Exception

                    End Try

                Else
                    ' For a circle whose name contains "CENTER_ARC" (case-sensitive), its tag is
                    ' passed to GetNewWcsByArcText. Errors are ignored.
                    If theObjType = UFConstants.UF_circle_type Then
                        Try
                            If CType(selected(ii), NXObject).Name.Contains("CENTER_ARC") Then
                                GetNewWcsByArcText(ugCurve(ii))
                            End If
                        Catch ex As Exception
                        End Try
                    End If

                    ' Fallback search for the first curve: any name containing four underscores
                    ' wins first, then an integer attribute named by ThisAttribTitle_ID.
                    ' TheAttribIndex is never assigned, so array index 0 is checked.
                    If TempBool = False Then
                        TheSelectNXObject = selected(ii)
                        FirstNameString = TheSelectNXObject.Name
                        If FirstNameString.EndsWith("____") Then
                            ThisFirstCurveTag = selected(ii).Tag
                            TempBool = True
                        ElseIf FirstNameString.Contains("____") Then
                            ThisFirstCurveTag = selected(ii).Tag
                            TempBool = True
                        End If

                        If TempBool = False Then
                            If TheSelectNXObject.HasUserAttribute(ThisAttribTitle_ID, NXObject.AttributeType.Integer, TheAttribIndex) Then
                                ThisFirstCurveTag = selected(ii).Tag
                                TempBool = True
                            End If
                        End If
                    End If

                    ' The center arc and the line are searched from the end of the array. With
                    ' ugCurveNum = 4, ii = 0 reads index 4 and ii = 4 reads index 0, so the match
                    ' nearest the end wins.
                    If CenterArcBool = False Or LineBool = False Then
                        TwoNameString = CType(selected(ugCurveNum - ii), NXObject).Name
                    End If

                    If CenterArcBool = False Then
                        If TwoNameString.EndsWith("_ARC") Then
                            ThisCenterArcTag = selected(ugCurveNum - ii).Tag
                            CenterArcBool = True
                        End If
                    End If

                    If LineBool = False Then
                        If TwoNameString.EndsWith("_LINE") Then
                            ThisLineTag = selected(ugCurveNum - ii).Tag
                            LineBool = True
                        End If
                    End If
                End If
            Next
            ' Selecting more than one group clears the result and resets the main form. Shared
            ' state already filled by the loop is left as it is.
            If TempIndex > 1 Then
                SelectObjectTagAndAskName = False
                MsgBox("一次只能选择一个文字块！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "出现错误")
                TheMainForm.ResetMainForm()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' This unlock also runs after the early exits, which have already unlocked once.
            ufSess.Ui.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
        End Try

    End Function

    ''' <summary>
    ''' This variant takes its objects from the members of ThisGroupObj instead of a selection. It
    ''' returns True only when the whole walk finishes without an exception. It does not read the
    ''' boolean-feature attribute, the fill-curve slots or the handle check.
    ''' </summary>
    Public Function CycleArcTextGroupObjectTagAndAskName(ByRef ThisName As String, ThisGroupObj As Group, ByRef ThisFirstCurveTag As Tag, ByRef ThisCenterArcTag As Tag, ByRef ThisLineTag As Tag, _
                                                         ByVal ThisAttribTitle_ID As String) As Boolean

        Dim TheAttribIndex As Integer
        Dim ii As Integer
        Dim TempBool, CenterArcBool, LineBool As Boolean
        Dim FirstNameString As String = "", TwoNameString As String = ""
        Dim TempNXObject As NXObject

        Dim TheSelectObjectArray() As NXOpen.Tag = Nothing

        TheSinkTextBooleanFeature = Nothing

        CycleArcTextGroupObjectTagAndAskName = False

        ThisFirstCurveTag = NXOpen.Tag.Null
        ThisCenterArcTag = NXOpen.Tag.Null
        ThisLineTag = NXOpen.Tag.Null

        Try
            ThisName = ""

            UnHighLightLastCurve()

            ' AskGroupData returns the member tags and their count. The next line turns the count
            ' into the last index.
            ufSess.Group.AskGroupData(ThisGroupObj.Tag, TheSelectObjectArray, ugCurveNum)

            ugCurveNum = ugCurveNum - 1

            ' The same 100000 threshold as in the selection path applies. Below it, ugCurve must
            ' already be large enough.
            If ugCurveNum > 100000 Then
                ReDim ugCurve(0 To ugCurveNum)
            End If

            ' The stack attributes are packed the same way as in the selection path, and the rest
            ' of the slots are filled with "NoneGroup".
            Try
                Dim TempNameIndex, LastStackAttribIndex As Integer
                LastStackAttribIndex = -1

                For TempNameIndex = 0 To TheAppendStackAttribMaxIndex
                    If ThisGroupObj.HasUserAttribute("TheFillCurveGroupName_" & TempNameIndex.ToString, NXObject.AttributeType.String, -1) Then
                        LastStackAttribIndex = LastStackAttribIndex + 1
                        TheAppendStackAttribValue(LastStackAttribIndex) = ThisGroupObj.GetUserAttribute("TheFillCurveGroupName_" & TempNameIndex.ToString, NXObject.AttributeType.String, -1).StringValue
                    End If
                Next

                For TempNameIndex = LastStackAttribIndex + 1 To TheAppendStackAttribMaxIndex
                    TheAppendStackAttribValue(TempNameIndex) = "NoneGroup"
                Next

            Catch ex As Exception

            End Try

            Try
                TheMainForm.LabelSelectArc.ImageIndex = 0
                TheLinkedArcIndex = -1
                ThisName = ThisGroupObj.Name
                ' Unlike the selection path, an empty name after removing "group" is kept as it
                ' is, with no fallback.
                ThisName = ThisName.Replace("group", "")

                Dim LinkedArcTagIndex As Integer
                If ThisGroupObj.HasUserAttribute("LinkLocationArcHandleIndex", NXObject.AttributeType.String, -1) Then
                    TheLinkedArcIndex = CType(ThisGroupObj.GetUserAttribute("LinkLocationArcHandleIndex", NXObject.AttributeType.String, -1).StringValue, Integer)
                    ReDim TheLinkedArcTagForPart1(0 To TheLinkedArcIndex)
                    For LinkedArcTagIndex = 0 To TheLinkedArcIndex

                        ReadOneHandleStringInfo_From_NXObject(ThisGroupObj, TheLinkedArcTagForPart1(LinkedArcTagIndex), _
                                                              "LinkLocationArcHandleStr_" & LinkedArcTagIndex.ToString)

                    Next


                    TheMainForm.LabelSelectArc.ImageIndex = 1
                    If TheLinkedArcTagForPart1(0) = 0 Then
                        TheLinkedArcIndex = -1
                        TheMainForm.LabelSelectArc.ImageIndex = 0
                    End If
                End If

                If ThisGroupObj.HasUserAttribute("TheUpdateID_Telvizo1990", NXObject.AttributeType.String, -1) Then
                    TheUpdateID = CType(Val(ThisGroupObj.GetUserAttribute("TheUpdateID_Telvizo1990", NXObject.AttributeType.String, -1).StringValue), Integer)
                    TheUpdateSendID = TheUpdateID
                End If
            Catch ex As Exception
            End Try


            ' The stored first curve is checked before the member loop, so a live stored tag stops
            ' the name and attribute search completely.
            Try
                If ThisGroupObj.HasUserAttribute("ArcTextMelbetoFirstCurveHandleStr", NXObject.AttributeType.String, -1) Then
                    ReadOneHandleStringInfo_From_NXObject(ThisGroupObj, ThisFirstCurveTag, "ArcTextMelbetoFirstCurveHandleStr")
                    If ThisFirstCurveTag <> 0 And ufSess.Obj.AskStatus(ThisFirstCurveTag) = UFConstants.UF_OBJ_ALIVE Then
                        TempBool = True
                    End If
                End If

            Catch ex As Exception
                TempBool = False
            End Try

            For ii = 0 To ugCurveNum
                ' Member tags are copied into ugCurve in the order the group returns them.
                ugCurve(ii) = TheSelectObjectArray(ii)
                If TempBool = False Then
                    TempNXObject = NXObjectManager.Get(TheSelectObjectArray(ii))
                    FirstNameString = TempNXObject.Name
                    If FirstNameString.EndsWith("____") Then
                        ThisFirstCurveTag = TheSelectObjectArray(ii)
                        TempBool = True
                    ElseIf FirstNameString.Contains("____") Then
                        ThisFirstCurveTag = TheSelectObjectArray(ii)
                        TempBool = True
                    End If

                    If TempBool = False Then
                        If TempNXObject.HasUserAttribute(ThisAttribTitle_ID, NXObject.AttributeType.Integer, TheAttribIndex) Then
                            ThisFirstCurveTag = TheSelectObjectArray(ii)
                            TempBool = True
                        End If
                    End If
                End If


                If CenterArcBool = False Or LineBool = False Then
                    ' Members are resolved through NXObjectManager to read their names. The
                    ' end-first scan matches the selection path.
                    TwoNameString = CType(NXObjectManager.Get(TheSelectObjectArray(ugCurveNum - ii)), NXObject).Name
                End If

                If CenterArcBool = False Then
                    If TwoNameString.EndsWith("_ARC") Then
                        ThisCenterArcTag = TheSelectObjectArray(ugCurveNum - ii)
                        CenterArcBool = True
                    End If
                End If

                If LineBool = False Then
                    If TwoNameString.EndsWith("_LINE") Then
                        ThisLineTag = TheSelectObjectArray(ugCurveNum - ii)
                        LineBool = True
                    End If
                End If
            Next
            CycleArcTextGroupObjectTagAndAskName = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' This function never locks UI access itself. The unlock is always issued anyway.
            ufSess.Ui.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
        End Try
    End Function

End Module
