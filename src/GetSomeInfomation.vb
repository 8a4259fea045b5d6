' Builds chains of touching NX curves and declares the native interface to a USB lock library.
' Both chain builders read each curve's endpoints with ufSess.Modl.AskCurveProps at parameter 0
' (start) and 1 (end). A curve joins the chain when one of its endpoints lies within LinkTolerance
' of a loose chain end, measured with Comput.DistOfTwoPt, and that chain end then moves to the
' curve's far end. Each linked curve is removed from the caller's array by swapping in the last
' live element and shrinking the range, so a curve is linked at most once. GetStringsCurve also
' skips excluded curves, appends the specified curve last, and can flag an open boundary with -2.
Imports System.Runtime.InteropServices
Imports NXOpen.UF
Imports NXOpen

Partial Module UG_Curve

    ''' <summary>
    ''' Index is held as a Double, so an integer index read back from this point record needs
    ''' converting.
    ''' </summary>
    Public Structure JoinedCurveErrorPtStruct
        Dim xThis As Double
        Dim yThis As Double
        Dim zThis As Double
        Dim Index As Double
    End Structure

    '此结构是用于记录单孔操作加工孔信息的结构
    Public Structure SingleOffsetHoleSytuct
        Dim x As Double
        Dim y As Double
        Dim z As Double
        Dim PointArcTag As Tag
    End Structure

    ''' <summary>
    ''' Both arrays are declared without bounds and must be ReDim'd before any element is written.
    ''' </summary>
    Public Structure SplineStructureUgCurve
        Dim pt() As Double
        Dim slope() As Double
    End Structure

    Public Structure StructCurveObj
        Dim CurveTag As Tag
        Dim CurveObject As NXObject
        Dim CurveLength As Double
    End Structure

    Public Structure TextLinkCurveStructure
        Dim TextGroupName As String
        Dim MainTitle As String
    End Structure

    ''' <summary>
    ''' Grows one chain outward from both ends of SpecifyCurveTag. Each pass scans the live range,
    ''' takes the first curve touching either chain end, and restarts the scan. The specified curve
    ''' is never written to the output. InputCurveTag is passed ByVal, but an array is a reference
    ''' type, so the swaps below reorder the caller's array. On return ThisStrIndex is -1 when
    ''' nothing linked, otherwise the last filled index.
    ''' </summary>
    Public Sub GetStringsCurveBak(ByVal InputCurveTag() As Tag, ByVal InputTagIndex As Integer, ByVal LinkTolerance As Double, _
                                  ByVal SpecifyCurveTag As Tag, ByVal ThisExitCurveTag() As Tag, ByVal ThisExitCurveIndex As Integer, _
                                  ByRef OutPutStringCurve() As Tag, ByRef ThisStrIndex As Integer)
        'InputTagIndex:  =         Tag的数量内容为：
        '                          0   曲线数量 = 1 
        '                          1   曲线数量 = 2 
        '                          N   曲线数量 = N + 1
        Dim ThisIndex As Integer = InputTagIndex

        ' InputTagIndex + 1 slots is enough because a curve leaves the live range once it is
        ' linked, so the output never holds more entries than the input.
        ReDim OutPutStringCurve(ThisIndex)

        Dim StartPt(2), EndPt(2) As Double, ThisPoint(2) As Double
        Dim tDir(2), tBcs(2), tBnorm(2), tTorsion, tArcRad As Double
        Dim i As Integer
        '输入参数结束 
        Dim StartHaveLink, EndHaveLink As Boolean
        StartHaveLink = False
        EndHaveLink = False

        '字串（参数二）初始化， 端头指定为图素A的端头，用作方向
        ufSess.Modl.AskCurveProps(SpecifyCurveTag, 0, StartPt, tDir, tBcs, tBnorm, tTorsion, tArcRad)
        ' StartPt and EndPt are the two growing chain ends. tDir, tBcs, tBnorm, tTorsion and
        ' tArcRad are scratch outputs that every AskCurveProps call overwrites.
        ufSess.Modl.AskCurveProps(SpecifyCurveTag, 1, EndPt, tDir, tBcs, tBnorm, tTorsion, tArcRad)
        '重置工作候选曲线数组，内容包括所有未被提取的曲线，初始化字串内容为此曲线
        ThisStrIndex = -1  'set  = -1 to mark : none string found !  注意：有可能找到后第一个就已完成！
        ' Each pass links at most one curve. The loop ends when a full scan finds no link or when
        ' the live range is empty.
        Do
            StartHaveLink = False : EndHaveLink = False
            For i = 0 To ThisIndex              '遍历所有剩余的曲线，寻找可连接的曲线
                ' The specified curve stays inside the live range, so it has to be skipped by tag
                ' on every pass.
                If InputCurveTag(i) = SpecifyCurveTag Then Continue For
                ufSess.Modl.AskCurveProps(InputCurveTag(i), 0, ThisPoint, tDir, tBcs, tBnorm, tTorsion, tArcRad)
                ' Test order is: candidate start against StartPt, then against EndPt, then
                ' candidate end against StartPt, then against EndPt. The first hit wins, so a
                ' curve touching both chain ends extends only the start side in this pass.
                If Comput.DistOfTwoPt(ThisPoint, StartPt) <= LinkTolerance Then   '对于曲线的第一个位置端头
                    ThisStrIndex += 1
                    OutPutStringCurve(ThisStrIndex) = InputCurveTag(i)
                    ufSess.Modl.AskCurveProps(InputCurveTag(i), 1, StartPt, tDir, tBcs, tBnorm, tTorsion, tArcRad)

                    ' Swap-removal: with tags [A,B,C,D], ThisIndex 3 and a match at i=1, the array
                    ' becomes [A,D,C,D] with ThisIndex 2. Exit For follows at once, so the moved D
                    ' is not skipped; the next pass rescans from 0.
                    InputCurveTag(i) = InputCurveTag(ThisIndex)
                    ThisIndex -= 1
                    StartHaveLink = True
                    Exit For
                ElseIf Comput.DistOfTwoPt(ThisPoint, EndPt) <= LinkTolerance Then             '对于曲线的第二个位置端头
                    ThisStrIndex += 1
                    OutPutStringCurve(ThisStrIndex) = InputCurveTag(i)
                    ufSess.Modl.AskCurveProps(InputCurveTag(i), 1, EndPt, tDir, tBcs, tBnorm, tTorsion, tArcRad)
                    InputCurveTag(i) = InputCurveTag(ThisIndex)
                    ThisIndex -= 1
                    EndHaveLink = True
                    Exit For
                Else
                    ' ThisPoint is reused here for the candidate's end point, because neither of
                    ' its start-point tests matched.
                    ufSess.Modl.AskCurveProps(InputCurveTag(i), 1, ThisPoint, tDir, tBcs, tBnorm, tTorsion, tArcRad)
                    If Comput.DistOfTwoPt(ThisPoint, StartPt) <= LinkTolerance Then   '对于曲线的第一个位置端头
                        ThisStrIndex += 1
                        OutPutStringCurve(ThisStrIndex) = InputCurveTag(i)
                        ' The candidate joined at its end, so the chain's start moves to the
                        ' candidate's start point.
                        ufSess.Modl.AskCurveProps(InputCurveTag(i), 0, StartPt, tDir, tBcs, tBnorm, tTorsion, tArcRad)
                        InputCurveTag(i) = InputCurveTag(ThisIndex)
                        ThisIndex -= 1
                        StartHaveLink = True
                        Exit For
                    ElseIf Comput.DistOfTwoPt(ThisPoint, EndPt) <= LinkTolerance Then     '对于曲线的第二个位置端头
                        ThisStrIndex += 1
                        OutPutStringCurve(ThisStrIndex) = InputCurveTag(i)
                        ufSess.Modl.AskCurveProps(InputCurveTag(i), 0, EndPt, tDir, tBcs, tBnorm, tTorsion, tArcRad)
                        InputCurveTag(i) = InputCurveTag(ThisIndex)
                        ThisIndex -= 1
                        EndHaveLink = True
                        Exit For
                    End If
                End If
            Next i
        Loop While (ThisIndex >= 0) And (StartHaveLink Or EndHaveLink)
        '对一个图素找到则查找下一个，对所剩下的图素循环查找
        '如果有的找到则完成此图素，转去下一个图素查找
        '直到全部完成，即所剩下的图素已经不能被查找到
        '退出循环后一部分已找出最大图素的点列在OutPutStringCurve()中,查找结束
        If ThisStrIndex >= 0 Then ReDim Preserve OutPutStringCurve(ThisStrIndex)
    End Sub

    ''' <summary>
    ''' Builds one chain in two phases. First it extends only from the specified curve's start point
    ''' until no curve links. Then it extends only from its end point. Finally the specified curve
    ''' is appended. Output order is start-side curves in the order reached, then end-side curves,
    ''' then SpecifyCurveTag. Curves for which Module_NX_CAM.FoundCurveInMyselfTag reports a match
    ''' in ThisExitCurveTag are never linked. When ThisClosedBoundaryID is set, a gap between the
    ''' final ends can prompt the user and set ThisStrIndex to -2.
    ''' </summary>
    Public Sub GetStringsCurve(ByVal InputCurveTag() As Tag, ByVal InputTagIndex As Integer, ByVal LinkTolerance As Double, _
                               ByVal SpecifyCurveTag As Tag, ByVal ThisClosedBoundaryID As Boolean, ByVal ThisExitCurveTag() As Tag, ByVal ThisExitCurveIndex As Integer, _
                               ByRef OutPutStringCurve() As Tag, ByRef ThisStrIndex As Integer)
        'InputTagIndex:  =         Tag的数量内容为：
        '                          0   曲线数量 = 1 
        '                          1   曲线数量 = 2 
        '                          N   曲线数量 = N + 1
        Dim ThisIndex As Integer = InputTagIndex
        '0 - 10、设置输入参数，输入参数指定如下：
        '	-3:  Tag数组，Tag数组内容为进行连接操作的图素
        '	-2:  Tag数量，Tag的数量内容为：
        '                      0   曲线数量 = 1 
        '                      1   曲线数量 = 2 
        '                      N   曲线数量 = N + 1
        ReDim OutPutStringCurve(ThisIndex)
        ' The same scratch outputs serve every AskCurveProps call. StartPt and EndPt hold the
        ' current loose ends of the chain.
        Dim StartPt(2), EndPt(2) As Double, ThisPoint(2) As Double
        Dim tDir(2), tBcs(2), tBnorm(2), tTorsion, tArcRad As Double
        '输入参数结束 
        Dim StartHaveLink As Boolean
        StartHaveLink = False
        '窗口刷新 
        ufSess.Disp.Refresh()
        '字串初始化， 起始点为指定曲线的起始点
        '注：指定曲线将不参与计算，但起始点将为第一个点
        ufSess.Modl.AskCurveProps(SpecifyCurveTag, 0, StartPt, tDir, tBcs, tBnorm, tTorsion, tArcRad)
        '终止点初始化，为指定曲线的终止点
        ufSess.Modl.AskCurveProps(SpecifyCurveTag, 1, EndPt, tDir, tBcs, tBnorm, tTorsion, tArcRad)

        '重置工作候选曲线数组，内容包括所有未被提取的曲线，初始化字串内容为此曲线
        ThisStrIndex = -1     'set  = -1 to mark : none string found !  注意：有可能找到后第一个就已完成！
        ' j drives both scan phases. StartHaveLink is reused as the "linked this pass" flag in
        ' each phase.
        Dim j As Integer

        ' Phase one: only StartPt is matched and moved, so the chain grows away from the specified
        ' curve's start.
        Do
            StartHaveLink = False
            For j = 0 To ThisIndex              '遍历所有剩余的曲线，寻找可连接的曲线，以起始点为模板找
                ' Excluded curves stay in the live range and are rejected again on every scan.
                If Not Module_NX_CAM.FoundCurveInMyselfTag(InputCurveTag(j), ThisExitCurveTag, ThisExitCurveIndex) Then
                    If InputCurveTag(j) <> SpecifyCurveTag Then
                        ufSess.Modl.AskCurveProps(InputCurveTag(j), 0, ThisPoint, tDir, tBcs, tBnorm, tTorsion, tArcRad)
                        If Comput.DistOfTwoPt(ThisPoint, StartPt) <= LinkTolerance Then   '对于曲线的第一个位置端头
                            ThisStrIndex += 1
                            OutPutStringCurve(ThisStrIndex) = InputCurveTag(j)
                            ufSess.Modl.AskCurveProps(InputCurveTag(j), 1, StartPt, tDir, tBcs, tBnorm, tTorsion, tArcRad)
                            ' Swap-removal shrinks the live range, so phase two sees only curves
                            ' that phase one did not take.
                            InputCurveTag(j) = InputCurveTag(ThisIndex)
                            ThisIndex -= 1
                            StartHaveLink = True
                            Exit For
                        Else
                            ufSess.Modl.AskCurveProps(InputCurveTag(j), 1, ThisPoint, tDir, tBcs, tBnorm, tTorsion, tArcRad)
                            If Comput.DistOfTwoPt(ThisPoint, StartPt) <= LinkTolerance Then   '对于曲线的第一个位置端头
                                ThisStrIndex += 1
                                OutPutStringCurve(ThisStrIndex) = InputCurveTag(j)
                                ufSess.Modl.AskCurveProps(InputCurveTag(j), 0, StartPt, tDir, tBcs, tBnorm, tTorsion, tArcRad)
                                InputCurveTag(j) = InputCurveTag(ThisIndex)
                                ThisIndex -= 1
                                StartHaveLink = True
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next j
        Loop While (ThisIndex >= 0) And StartHaveLink
        '对一个图素找到则查找下一个，对所剩下的图素循环查找
        '如果有的找到则完成此图素，转去下一个图素查找
        '直到全部完成，即所剩下的图素已经不能被查找到
        Do
            StartHaveLink = False
            ' Phase two rescans the reduced range from index 0 and matches only against EndPt.
            For j = 0 To ThisIndex              '遍历所有剩余的曲线，寻找可连接的曲线，以终止点为模板找
                If Not Module_NX_CAM.FoundCurveInMyselfTag(InputCurveTag(j), ThisExitCurveTag, ThisExitCurveIndex) Then
                    If InputCurveTag(j) <> SpecifyCurveTag Then
                        ufSess.Modl.AskCurveProps(InputCurveTag(j), 0, ThisPoint, tDir, tBcs, tBnorm, tTorsion, tArcRad)
                        If Comput.DistOfTwoPt(ThisPoint, EndPt) <= LinkTolerance Then   '对于曲线的第一个位置端头
                            ThisStrIndex += 1
                            OutPutStringCurve(ThisStrIndex) = InputCurveTag(j)
                            ufSess.Modl.AskCurveProps(InputCurveTag(j), 1, EndPt, tDir, tBcs, tBnorm, tTorsion, tArcRad)
                            InputCurveTag(j) = InputCurveTag(ThisIndex)
                            ThisIndex -= 1
                            StartHaveLink = True
                            Exit For
                        Else
                            ufSess.Modl.AskCurveProps(InputCurveTag(j), 1, ThisPoint, tDir, tBcs, tBnorm, tTorsion, tArcRad)
                            If Comput.DistOfTwoPt(ThisPoint, EndPt) <= LinkTolerance Then   '对于曲线的第二个位置端头
                                ThisStrIndex += 1
                                OutPutStringCurve(ThisStrIndex) = InputCurveTag(j)
                                ufSess.Modl.AskCurveProps(InputCurveTag(j), 0, EndPt, tDir, tBcs, tBnorm, tTorsion, tArcRad)
                                InputCurveTag(j) = InputCurveTag(ThisIndex)
                                ThisIndex -= 1
                                StartHaveLink = True
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next j
        Loop While (ThisIndex >= 0) And StartHaveLink
        ' The specified curve is appended after both phases. For example, 2 start-side and 1
        ' end-side link give ThisStrIndex 3 and an output of 4 tags.
        ThisStrIndex += 1
        OutPutStringCurve(ThisStrIndex) = SpecifyCurveTag
        If ThisStrIndex >= 0 Then ReDim Preserve OutPutStringCurve(ThisStrIndex)

        ' For a closed boundary both chain ends should meet once every linked curve is in place.
        If ThisClosedBoundaryID Then
            ' The gap test uses 1.25 times the link tolerance. With LinkTolerance 0.1, ends more
            ' than 0.125 apart count as open.
            If Comput.DistOfTwoPt(StartPt, EndPt) > LinkTolerance * 1.25 Then
                If MsgBox("线串中有断点，或者是曲线不在同一层，或者是串选半径范围太小！(当前指定半径为：" & Comput.TheCurveStringRangeRadius.ToString _
                          & ")" & vbCrLf & vbCrLf & "可能影响边界生成，是否退出并整理边界？ (已选过的线串将正常创建边界，整理后可继续添加。)", MsgBoxStyle.Question + vbYesNo + MsgBoxStyle.MsgBoxSetForeground, "提示") = vbYes Then
                    ' -2 tells the caller the user chose to stop. The output array still holds the
                    ' chain built so far.
                    ThisStrIndex = -2
                End If
                Dim ThisPoint1(2) As Double
                Dim DispProps As UFObj.DispProps
                Dim OrientationPmark As UFDisp.PolyMarker = 3
                Dim Workview As Tag = 0
                ' Both loose ends are marked as temporary points in the work view, whatever the
                ' user answered, so the gap can be located.
                ufSess.View.AskWorkView(Workview)
                '标记点位置共用同一点的标记，这个不指定位置，直接传过去点坐标
                ufSess.Disp.DisplayTemporaryPoint(Workview, 4, StartPt, DispProps, OrientationPmark)    '标记点
                ' Start and end markers use the same view, colour argument and marker settings.
                ' Only the coordinates differ.
                ufSess.Disp.DisplayTemporaryPoint(Workview, 4, EndPt, DispProps, OrientationPmark)    '标记点

            End If
        End If

    End Sub

End Module


''' <summary>
''' Status codes, native entry points and marshalled structures for the USB lock library declared
''' below.
''' </summary>
Module ClassForUsbLock

    ' encryption status and error codes 
    Public Const LIV_SUCCESS As Short = 0
    ''' <summary>
    ''' Non-zero status values, from 1 to 14, identify the individual failure causes.
    ''' </summary>
    Public Const LIV_OPEN_DEVICE_FAILED As Short = 1
    Public Const LIV_FIND_DEVICE_FAILED As Short = 2
    Public Const LIV_INVALID_PARAMETER As Short = 3
    Public Const LIV_INVALID_BLOCK_NUMBER As Short = 4
    Public Const LIV_HARDWARE_COMMUNICATE_ERROR As Short = 5
    Public Const LIV_INVALID_PASSWORD As Short = 6
    Public Const LIV_ACCESS_DENIED As Short = 7
    Public Const LIV_ALREADY_OPENED As Short = 8
    Public Const LIV_ALLOCATE_MEMORY_FAILED As Short = 9
    Public Const LIV_INVALID_UPDATE_PACKAGE As Short = 10
    Public Const LIV_SYN_ERROR As Short = 11
    Public Const LIV_OTHER_ERROR As Short = 12
    Public Const LIV_OPERATION_NOT_SUPPORTED As Short = 13
    Public Const LIV_DEVICE_BLOCKED As Short = 14

    ''' <summary>
    ''' Declare binds to the native library on first call, so a missing library surfaces as an
    ''' exception at that call, not at load.
    ''' </summary>
    Public Declare Function LIV_open Lib "living1" (ByVal vendor As Integer, ByVal index As Integer, ByRef handle As Long) As Integer
    Public Declare Function LIV_close Lib "living1" (ByVal handle As Integer) As Integer
    ''' <summary>
    ''' A Declare without Ansi or Unicode passes these String arguments as ANSI text.
    ''' </summary>
    Public Declare Function LIV_passwd Lib "living1" (ByVal handle As Integer, ByVal flag As Integer, ByVal passwd As String) As Integer
    ''' <summary>
    ''' ByRef As Byte hands the native side the address of that one byte. Callers pass the first
    ''' element of a byte array to expose the whole buffer.
    ''' </summary>
    Public Declare Function LIV_read Lib "living1" (ByVal handle As Integer, ByVal block As Integer, ByRef buffer As Byte) As Integer
    Public Declare Function LIV_write Lib "living1" (ByVal handle As Integer, ByVal block As Integer, ByRef buffer As Byte) As Integer
    ''' <summary>
    ''' Plaintext and ciphertext are both passed as first-element references, so each byte array
    ''' must already be allocated before the call.
    ''' </summary>
    Public Declare Function LIV_encrypt Lib "living1" (ByVal handle As Integer, ByRef plaintext As Byte, ByRef ciphertext As Byte) As Integer
    Public Declare Function LIV_decrypt Lib "living1" (ByVal handle As Integer, ByRef ciphertext As Byte, ByRef plaintext As Byte) As Integer
    Public Declare Function LIV_set_passwd Lib "living1" (ByVal handle As Integer, ByVal flag As Integer, ByVal newpasswd As String, ByVal reties As Integer) As Integer
    Public Declare Function LIV_change_passwd Lib "living1" (ByVal handle As Integer, ByVal flag As Integer, ByVal oldpasswd As String, ByVal newpasswd As String) As Integer
    ''' <summary>
    ''' The structure is filled in place through the ByRef reference.
    ''' </summary>
    Public Declare Function LIV_get_hardware_info Lib "living1" (ByVal handle As Integer, ByRef info As LIV_hardware_info) As Integer
    Public Declare Function LIV_get_software_info Lib "living1" (ByRef info As LIV_hardware_info) As Integer

    ''' <summary>
    ''' Field order and the fixed array size give this structure its unmanaged layout.
    ''' </summary>
    Public Structure LIV_hardware_info
        Dim developerNumber As Integer
        ''' <summary>
        ''' SizeConst 8 marshals serialNumber as an inline 8-byte block inside the structure, not as
        ''' a pointer.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Dim serialNumber() As Byte
        Dim setDate As Integer
        Dim reservation As Integer
    End Structure

    Public Structure LC_software_info
        Dim version As Integer
        Dim reservation As Integer
    End Structure

End Module
