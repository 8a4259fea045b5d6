' Gathers tool and text-depth data for CAM operations into the shared TheOperationInformation
' array, draws cached tool-path text as temporary lines and arcs at several depths, and edits
' surface-contour operations. DisplayMultiToolPath reads the stream and buffers one path at a
' time, then calls DisplayToolPathLayerDepth once per depth layer. The two display routines share
' module-level state: TheMotionNum, TheDisplayLastPt and the iVectMultiCut, jVectMultiCut and
' kVectMultiCut tool axis all carry over from one motion line to the next.
' SurfaceContourTransPrepare works out a translation vector and passes it to
' TransFormOperationByDepthOffset. Each editing routine creates, commits and destroys its own
' builders.
Option Compare Text
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Imports System.Management
Partial Module Module_NX_CAM

    ''' <summary>
    ''' Adds one record to TheOperationInformation for the operation: tool number, path name and
    ''' tool name, plus text depth, layer depth and normal offset when the operation has the type
    ''' and subtype pair tested below. A null operation or a zero tag only shows a message and
    ''' leaves the index unchanged.
    ''' </summary>
    Public Sub GetOperationInfo_ToolMcsStock(ByVal ThisOperation As NXOpen.CAM.Operation)
        Dim ThisNcGroup As NXOpen.CAM.NCGroup = Nothing '|操作父项, 原则上为工具, 
        Dim ThisTool As NXOpen.CAM.Tool = Nothing '|工具对象
        Dim ThisMillToolBuilder As NXOpen.CAM.MillToolBuilder = Nothing '|工具生成器O-_-O
        Dim ThisToolName As String = "" '|工具名称
        Dim ThisOperationSubSubType As Integer
        Dim ThisOperationSubType As Integer

        If ThisOperation Is Nothing Then
            MsgBox("Nothing")
            Exit Sub
        End If
        If ThisOperation.Tag = 0 Then
            MsgBox("Null")
            Exit Sub
        End If

        ' The slot is claimed before any reading. An early exit leaves it holding whatever it
        ' already had.
        TheOperationInformationIndex = TheOperationInformationIndex + 1
        ' ReDim Preserve makes the claimed slot exist and keeps the records already stored.
        If TheOperationInformationIndex > TheOperationInformationBoundary Then
            ReDim Preserve TheOperationInformation(0 To TheOperationInformationIndex)
        End If

        Try

            ' The tool is the operation's parent in the machine-tool view. A parent named "none",
            ' in any letter case, means no tool, and the method returns with the slot still
            ' claimed but unfilled.
            ThisNcGroup = ThisOperation.GetParent(NXOpen.CAM.CAMSetup.View.MachineTool)
            ThisToolName = ThisNcGroup.Name
            If ThisToolName.ToLower = "none" Then
                Exit Sub
            End If

            ' The implicit narrowing from NCGroup to Tool throws if the parent is not a tool. The
            ' Catch below handles that case like any other read failure.
            ThisTool = ThisNcGroup
            ThisMillToolBuilder = TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillToolBuilder(ThisTool)

            If TheOperationInformationIndex > TheOperationInformationBoundary Then
                ReDim Preserve TheOperationInformation(0 To TheOperationInformationIndex)
            End If
            TheOperationInformation(TheOperationInformationIndex).LoadToolNum = ThisMillToolBuilder.TlNumberBuilder.Value
            TheOperationInformation(TheOperationInformationIndex).PathName = ThisOperation.Name
            TheOperationInformation(TheOperationInformationIndex).ToolName = ThisToolName
        Catch Ex As Exception
            MsgBox(Ex.ToString)
            ' On any failure while reading the tool, the claimed slot is released by stepping the
            ' index back, so the next call reuses it.
            TheOperationInformationIndex = TheOperationInformationIndex - 1
            Exit Sub
        Finally
            ' Finally runs even after Exit Sub inside the Try or the Catch. The builder is
            ' therefore destroyed whenever it was created, and skipped when the "none" exit left
            ' it as Nothing.
            If ThisMillToolBuilder IsNot Nothing Then
                ThisMillToolBuilder.Destroy()
            End If
        End Try

        ' AskTypeAndSubtype writes the object type into the second argument and the subtype into
        ' the third, whatever the variable names suggest. Only type 100 with subtype 210 or 211
        ' gets text-depth data; every other operation keeps just the tool fields.
        ufSess.Obj.AskTypeAndSubtype(ThisOperation.Tag, ThisOperationSubType, ThisOperationSubSubType)
        If ThisOperationSubType = 100 And (ThisOperationSubSubType = 210 Or ThisOperationSubSubType = 211) Then
            Dim ThisSurfaceContour As NXOpen.CAM.SurfaceContour
            Dim ThisSurfaceContourBuilder As NXOpen.CAM.SurfaceContourBuilder
            ThisSurfaceContour = ThisOperation
            ThisSurfaceContourBuilder = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisSurfaceContour)
            Try
                ' How the layer depth is derived: step-by-depth uses the floor increment as it is.
                ' Otherwise the text depth is split evenly over the number of passes, so a depth
                ' of 0.3 with 3 passes gives 0.1.
                TheOperationInformation(TheOperationInformationIndex).LetterDepth = ThisSurfaceContourBuilder.CutParameters.TextDepth.Value
                If ThisSurfaceContourBuilder.CutParameters.MultiDepthCut.StepMethod = NXOpen.CAM.MultiDepthCut.Types.StepByDepth Then
                    TheOperationInformation(TheOperationInformationIndex).LetterLayerDepth = ThisSurfaceContourBuilder.DmCmBuilder.DmCmMultiplePassesBuilder.FloorIncrementBuilder.Value
                Else
                    TheOperationInformation(TheOperationInformationIndex).LetterLayerDepth = TheOperationInformation(TheOperationInformationIndex).LetterDepth / ThisSurfaceContourBuilder.DmCmBuilder.DmCmMultiplePassesBuilder.FloorNumberPassesBuilder.Value
                End If
                ' User attributes override the builder values, applied in this order. Val reads
                ' only the leading number, so "0.2mm" gives 0.2 and text that is not a number
                ' gives 0.
                If ThisOperation.HasUserAttribute("TextBoxDepth", NXObject.AttributeType.String, -1) Then
                    TheOperationInformation(TheOperationInformationIndex).LetterDepth = Val(ThisOperation.GetUserAttribute("TextBoxDepth", NXObject.AttributeType.String, -1).StringValue)
                End If
                If ThisOperation.HasUserAttribute("TextBoxDepthAlongToolOffset", NXObject.AttributeType.String, -1) Then
                    TheOperationInformation(TheOperationInformationIndex).LetterNormalOffset = Val(ThisOperation.GetUserAttribute("TextBoxDepthAlongToolOffset", NXObject.AttributeType.String, -1).StringValue)
                End If
                If ThisOperation.HasUserAttribute("TextBoxLayerDepth", NXObject.AttributeType.String, -1) Then
                    TheOperationInformation(TheOperationInformationIndex).LetterLayerDepth = Val(ThisOperation.GetUserAttribute("TextBoxLayerDepth", NXObject.AttributeType.String, -1).StringValue)
                End If
                ' A zero or negative layer depth, including one read as 0 from an unreadable
                ' attribute, becomes 0.01.
                If TheOperationInformation(TheOperationInformationIndex).LetterLayerDepth <= 0.0# Then
                    TheOperationInformation(TheOperationInformationIndex).LetterLayerDepth = 0.01
                End If
            Catch ex As Exception
                ' After a failure the record keeps whatever fields were already set. A layer depth
                ' that is still not positive falls back to 0.1 here rather than 0.01, and the
                ' builder is still destroyed in Finally.
                MsgBox(ex.ToString)
                Try
                    If TheOperationInformation(TheOperationInformationIndex).LetterLayerDepth <= 0.0# Then
                        TheOperationInformation(TheOperationInformationIndex).LetterLayerDepth = 0.1
                    End If
                Catch exx As Exception
                End Try
            Finally
                ThisSurfaceContourBuilder.Destroy()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reads tool-path text line by line. LetterDepthInfo lines register depth data per layer tag.
    ''' Each block from "TOOL PATH/" to the end marker is buffered and then drawn once per depth
    ''' layer. The end marker advances the layer counter before drawing, so with ThisStartLayerIndex
    ''' 0 the first layer drawn is layer 1.
    ''' </summary>
    Public Sub DisplayMultiToolPath(ByVal ThisReader As StreamReader, ByVal ThisStartLayerIndex As Integer)
        Dim tempLine As String = ""
        Dim TheLastStrSplit() As String
        Dim ThisLenIndex As Integer = -1
        ' Three collections keyed by layer tag, which is field 1 of a LetterDepthInfo line. Values
        ' are stored as strings and converted with Val when looked up.
        Dim ThisLetterDepth As New Collection
        Dim ThisLayerDepth As New Collection
        Dim ThisLetterNormalOffset As New Collection
        Dim ThisLayerTag As String
        Dim mStep As Double = 0.01
        Dim ThisLayerStep As Double = 0.01
        Dim ThisNormalOffset As Double = 0.0
        Dim stepNumberInt As Integer
        Dim mDef As Boolean = False
        Dim thisLayerIndex As Integer = -1

        ThisLetterDepth.Clear()
        ThisLayerDepth.Clear()
        ThisLetterNormalOffset.Clear()

        Dim MemoryToolPathData As New System.Text.StringBuilder
        Dim mStartReadBySteamTool As Boolean = False

        mDef = False
        While Not ThisReader.EndOfStream
            tempLine = ThisReader.ReadLine
            ' This check runs before the header test, so the "TOOL PATH/" line itself is never
            ' buffered, but the end marker line is. The marker matches no keyword in
            ' DisplayToolPathLayerDepth and is ignored there. Lines starting "END-OF-PATH" are
            ' never buffered.
            If mStartReadBySteamTool And Not tempLine.StartsWith("END-OF-PATH") Then
                MemoryToolPathData.Append(tempLine & vbLf)
            End If
            If tempLine.StartsWith("TOOL PATH/") Then
                ' TheMotionNum restarts for each path, so the first motion of a path only sets the
                ' start point.
                TheMotionNum = 0
                mStartReadBySteamTool = True
                TheLastStrSplit = tempLine.Replace("TOOL PATH/", "").Split(",")
                ThisLayerTag = TheLastStrSplit(0)
                ' The tag must have been registered by an earlier LetterDepthInfo line. A VB
                ' Collection raises an error for a missing key, and Add raises one for a repeated
                ' key.
                Dim ThisLetterDepthValue As Double = Val(ThisLetterDepth(ThisLayerTag).ToString)
                mStep = Val(ThisLayerDepth(ThisLayerTag).ToString)
                ThisNormalOffset = Val(ThisLetterNormalOffset(ThisLayerTag).ToString)
                If mStep <= 0.01 Then mStep = 0.01
                ' Worked example: depth 0.5 with layer depth 0.2 gives 2.5 + 0.4 = 2.9, which
                ' rounds to 3 layers of 0.5 / 3 ≈ 0.1667 each. Adding 0.4 before CInt rounds up
                ' whenever the fraction exceeds 0.1, so 0.5 / 0.15 = 3.33 gives 4. There is always
                ' at least one layer.
                stepNumberInt = CInt(Abs(ThisLetterDepthValue / mStep) + 0.4)
                If stepNumberInt < 1 Then stepNumberInt = 1
                ThisLayerStep = ThisLetterDepthValue / stepNumberInt

                thisLayerIndex = ThisStartLayerIndex
                ' After the clamp above, mStep is at least 0.01, so this test is true only for a
                ' layer depth of 0.01 or less. Such a path is not drawn in layers until a later
                ' LetterDepthInfo line sets mDef again.
                If mStep <= 0.01 Then mDef = False
            ElseIf tempLine.StartsWith("LetterDepthInfo/") Then
                mDef = True
                thisLayerIndex = ThisStartLayerIndex
                TheLastStrSplit = tempLine.Split("/")
                ThisLetterDepth.Add(TheLastStrSplit(2), TheLastStrSplit(1))
                ThisLayerDepth.Add(TheLastStrSplit(3), TheLastStrSplit(1))
                ThisLetterNormalOffset.Add(TheLastStrSplit(4), TheLastStrSplit(1))
            ElseIf tempLine.StartsWith("MELBETO_END_FOR_SHOW_TOOLPATH") Then
                ' The layer counter is reset to the start index by each header and each
                ' LetterDepthInfo line. Within one path it is therefore the start index plus 1
                ' when drawing begins.
                thisLayerIndex += 1
                If mDef Then
                    ' Every buffered line ends in vbLf, so the split leaves an empty last element.
                    ' ThisLenIndex includes that element, and the empty string matches no case
                    ' downstream.
                    TheLastStrSplit = MemoryToolPathData.ToString.Split(vbLf)
                    ThisLenIndex = TheLastStrSplit.Length - 1
                    Dim StepFirst As Integer, StepLast As Integer
                    If mStep < 0.0 Then
                        StepFirst = -stepNumberInt
                        StepLast = thisLayerIndex
                    Else
                        ' With a positive step the loop runs from the current layer up to
                        ' stepNumberInt. Starting from layer 1 with 3 layers, it draws depths
                        ' 0.1667, 0.3333 and 0.5.
                        StepFirst = thisLayerIndex
                        StepLast = stepNumberInt
                    End If
                    ' These module-level progress counters start the index at -1, raise it before
                    ' each layer, and set the total to the span of layer numbers.
                    ProgressWrapTotalIndex = -1
                    ProgressWrapTotalNum = Abs(StepLast - StepFirst)

                    For TheLayerIndex As Integer = StepFirst To StepLast
                        ProgressWrapTotalIndex += 1
                        ' Each layer parses the whole buffered path again, scaling the depth by
                        ' the layer number. DoEvents lets the form process its messages between
                        ' layers.
                        DisplayToolPathLayerDepth(TheLastStrSplit, ThisLenIndex, TheLayerIndex * ThisLayerStep, ThisNormalOffset)
                        System.Windows.Forms.Application.DoEvents()
                    Next
                End If
                ' After the end marker, buffering stops and the buffer is emptied for the next
                ' path.
                mStartReadBySteamTool = False
                MemoryToolPathData.Clear()
            End If
        End While

    End Sub

    Private Sub DisplayToolPathLayerDepth(ByRef ThisStrSpliter() As String, ByVal ThisIndex As Integer, ByVal ThisDepthValue As Double, ByVal ThisOffsetValue As Double)
        Dim TempPts(24) As Double
        Dim TempPntNum As Integer = 3
        Dim PristCenPt(2) As Double
        Dim TheArcCenPt(2) As Double
        Dim TheArcAngle As Double
        Dim TheArcVect(2) As Double
        ' Font 2 is used for the motion after a RAPID, FROM or GOHOME line, and font 1 for the
        ' others.
        Dim TheDisplayTwoPointFont As Integer = 2
        Dim ThisMotion As String
        Dim TheDisplayColor As Integer
        Dim TempDispProps As New UF.UFObj.DispProps
        Dim TestTempPt1(2) As Double
        Dim TestTempPt2(2) As Double

        ufSess.View.AskWorkView(TheDisplayWorkViewTag)

        Dim ThisLineIndex As Integer
        For ThisLineIndex = 0 To ThisIndex
            '移动/0, 3.9994, 292.4428, 工件, , 4.5149, 3.9994, 295.426, 补偿 :
            '工作/0, .0078125, 平面铣 :
            'HPY(DEG) / 90.1615785926, .5181743889, -.8556541232, 中心 / 0, .2260265261, 288.1660139709 :
            Select Case True
                Case ThisStrSpliter(ThisLineIndex).StartsWith("PAINT/COLOR")
                    ' The colour is the text after the first comma, converted implicitly to
                    ' Integer, and it stays in effect until the next PAINT/COLOR line.
                    TheDisplayColor = Mid(ThisStrSpliter(ThisLineIndex), InStr(ThisStrSpliter(ThisLineIndex), ",", CompareMethod.Text) + 1)
                Case ThisStrSpliter(ThisLineIndex).StartsWith("RAPID")
                    TheDisplayTwoPointFont = 2
                Case ThisStrSpliter(ThisLineIndex).StartsWith("FROM/")
                    ' ChangeMultiCut fills TempPts. This code reads the point from indexes 2 to 4
                    ' and the tool axis from 5 to 7. Example: point (10,0,5), axis (0,0,1) and
                    ' depth 0.2 give (10,0,4.8), and an offset of 0.05 draws it at (10,0,4.85).
                    TheMotionNum += 1
                    TheDisplayTwoPointFont = 2
                    ThisMotion = ThisStrSpliter(ThisLineIndex).Replace("FROM/", "")
                    ChangeMultiCut(ThisMotion, TempPts, 2, TempPntNum)
                    PristCenPt(0) = TempPts(2) - ThisDepthValue * TempPts(5)
                    PristCenPt(1) = TempPts(3) - ThisDepthValue * TempPts(6)
                    PristCenPt(2) = TempPts(4) - ThisDepthValue * TempPts(7)
                    ' The axis is kept in module fields so that a following CIRCLE line can shift
                    ' its centre with it.
                    iVectMultiCut = TempPts(5)
                    jVectMultiCut = TempPts(6)
                    kVectMultiCut = TempPts(7)

                    TestTempPt1(0) = TheDisplayLastPt(0) + ThisOffsetValue * TempPts(5)
                    TestTempPt1(1) = TheDisplayLastPt(1) + ThisOffsetValue * TempPts(6)
                    TestTempPt1(2) = TheDisplayLastPt(2) + ThisOffsetValue * TempPts(7)
                    TestTempPt2(0) = PristCenPt(0) + ThisOffsetValue * TempPts(5)
                    TestTempPt2(1) = PristCenPt(1) + ThisOffsetValue * TempPts(6)
                    TestTempPt2(2) = PristCenPt(2) + ThisOffsetValue * TempPts(7)
                    ' A segment is drawn only from the second motion of a path onward and only
                    ' when it is longer than 0.001. Both ends are offset along the current
                    ' motion's axis, including the start point carried over from the previous
                    ' motion.
                    If TheMotionNum > 1 And DistOfTwoPt(TestTempPt1, TestTempPt2) > 0.001 Then
                        MapWCS_to_ACS(TestTempPt1)
                        MapWCS_to_ACS(TestTempPt2)

                        TempDispProps.color = TheDisplayColor
                        TempDispProps.font = TheDisplayTwoPointFont
                        DisplayTempLine(TestTempPt1, TestTempPt2, TempDispProps)
                    End If
                    ' The stored last point carries the depth shift but not the normal offset,
                    ' because the offset is applied again when the next segment is drawn.
                    TheDisplayLastPt(0) = PristCenPt(0)
                    TheDisplayLastPt(1) = PristCenPt(1)
                    TheDisplayLastPt(2) = PristCenPt(2)

                Case ThisStrSpliter(ThisLineIndex).StartsWith("GOHOME/")
                    ' GOHOME is handled exactly like FROM: the font is set to 2 and a segment is
                    ' drawn from the last point.
                    TheMotionNum += 1
                    TheDisplayTwoPointFont = 2
                    ThisMotion = ThisStrSpliter(ThisLineIndex).Replace("GOHOME/", "")
                    ChangeMultiCut(ThisMotion, TempPts, 2, TempPntNum)
                    PristCenPt(0) = TempPts(2) - ThisDepthValue * TempPts(5)
                    PristCenPt(1) = TempPts(3) - ThisDepthValue * TempPts(6)
                    PristCenPt(2) = TempPts(4) - ThisDepthValue * TempPts(7)
                    iVectMultiCut = TempPts(5)
                    jVectMultiCut = TempPts(6)
                    kVectMultiCut = TempPts(7)

                    TestTempPt1(0) = TheDisplayLastPt(0) + ThisOffsetValue * TempPts(5)
                    TestTempPt1(1) = TheDisplayLastPt(1) + ThisOffsetValue * TempPts(6)
                    TestTempPt1(2) = TheDisplayLastPt(2) + ThisOffsetValue * TempPts(7)
                    TestTempPt2(0) = PristCenPt(0) + ThisOffsetValue * TempPts(5)
                    TestTempPt2(1) = PristCenPt(1) + ThisOffsetValue * TempPts(6)
                    TestTempPt2(2) = PristCenPt(2) + ThisOffsetValue * TempPts(7)
                    If TheMotionNum > 1 And DistOfTwoPt(TestTempPt1, TestTempPt2) > 0.001 Then
                        MapWCS_to_ACS(TestTempPt1)
                        MapWCS_to_ACS(TestTempPt2)

                        TempDispProps.color = TheDisplayColor
                        TempDispProps.font = TheDisplayTwoPointFont
                        DisplayTempLine(TestTempPt1, TestTempPt2, TempDispProps)
                    End If
                    TheDisplayLastPt(0) = PristCenPt(0)
                    TheDisplayLastPt(1) = PristCenPt(1)
                    TheDisplayLastPt(2) = PristCenPt(2)

                Case ThisStrSpliter(ThisLineIndex).StartsWith("GOTO/")
                    ' A GOTO draws with the current font and then sets font 1. Only the single
                    ' GOTO straight after a RAPID, FROM or GOHOME line is drawn in font 2.
                    TheMotionNum += 1
                    ThisMotion = ThisStrSpliter(ThisLineIndex).Replace("GOTO/", "")
                    ChangeMultiCut(ThisMotion, TempPts, 2, TempPntNum)
                    PristCenPt(0) = TempPts(2) - ThisDepthValue * TempPts(5)
                    PristCenPt(1) = TempPts(3) - ThisDepthValue * TempPts(6)
                    PristCenPt(2) = TempPts(4) - ThisDepthValue * TempPts(7)
                    iVectMultiCut = TempPts(5)
                    jVectMultiCut = TempPts(6)
                    kVectMultiCut = TempPts(7)

                    TestTempPt1(0) = TheDisplayLastPt(0) + ThisOffsetValue * TempPts(5)
                    TestTempPt1(1) = TheDisplayLastPt(1) + ThisOffsetValue * TempPts(6)
                    TestTempPt1(2) = TheDisplayLastPt(2) + ThisOffsetValue * TempPts(7)
                    TestTempPt2(0) = PristCenPt(0) + ThisOffsetValue * TempPts(5)
                    TestTempPt2(1) = PristCenPt(1) + ThisOffsetValue * TempPts(6)
                    TestTempPt2(2) = PristCenPt(2) + ThisOffsetValue * TempPts(7)
                    If TheMotionNum > 1 And DistOfTwoPt(TestTempPt1, TestTempPt2) > 0.001 Then
                        MapWCS_to_ACS(TestTempPt1)
                        MapWCS_to_ACS(TestTempPt2)

                        TempDispProps.color = TheDisplayColor
                        TempDispProps.font = TheDisplayTwoPointFont
                        DisplayTempLine(TestTempPt1, TestTempPt2, TempDispProps)
                    End If
                    TheDisplayLastPt(0) = PristCenPt(0)
                    TheDisplayLastPt(1) = PristCenPt(1)
                    TheDisplayLastPt(2) = PristCenPt(2)
                    TheDisplayTwoPointFont = 1

                Case ThisStrSpliter(ThisLineIndex).StartsWith("CIRCLE/")
                    ' Fields 0 to 2 are the arc centre, 3 to 5 its axis vector and 6 its angle.
                    ' The centre is shifted along the axis kept from the previous motion, because
                    ' the CIRCLE line carries no tool axis of its own.
                    TheMotionNum += 1
                    TheDisplayTwoPointFont = 1
                    Dim tempHStrSplit() As String
                    tempHStrSplit = ThisStrSpliter(ThisLineIndex).Replace("CIRCLE/", "").Split(",")
                    TheArcCenPt(0) = Val(tempHStrSplit(0))
                    TheArcCenPt(1) = Val(tempHStrSplit(1))
                    TheArcCenPt(2) = Val(tempHStrSplit(2))

                    TheArcCenPt(0) = TheArcCenPt(0) - ThisDepthValue * iVectMultiCut
                    TheArcCenPt(1) = TheArcCenPt(1) - ThisDepthValue * jVectMultiCut
                    TheArcCenPt(2) = TheArcCenPt(2) - ThisDepthValue * kVectMultiCut

                    TheArcCenPt(0) = TheArcCenPt(0) + ThisOffsetValue * iVectMultiCut
                    TheArcCenPt(1) = TheArcCenPt(1) + ThisOffsetValue * jVectMultiCut
                    TheArcCenPt(2) = TheArcCenPt(2) + ThisOffsetValue * kVectMultiCut

                    TheArcVect(0) = Val(tempHStrSplit(3))
                    TheArcVect(1) = Val(tempHStrSplit(4))
                    TheArcVect(2) = Val(tempHStrSplit(5))
                    TheArcAngle = Val(tempHStrSplit(6))

                    ' Raising the loop variable consumes the next line as the arc's end point, so
                    ' the For loop does not handle it again as a GOTO. A CIRCLE line must
                    ' therefore be followed by that line.
                    ThisLineIndex += 1
                    ThisMotion = ThisStrSpliter(ThisLineIndex).Replace("GOTO/", "")
                    ChangeMultiCut(ThisMotion, TempPts, 2, TempPntNum)
                    PristCenPt(0) = TempPts(2) - ThisDepthValue * TempPts(5)
                    PristCenPt(1) = TempPts(3) - ThisDepthValue * TempPts(6)
                    PristCenPt(2) = TempPts(4) - ThisDepthValue * TempPts(7)
                    iVectMultiCut = TempPts(5)
                    jVectMultiCut = TempPts(6)
                    kVectMultiCut = TempPts(7)

                    ' Both arc ends are offset along the end point's axis, not the axis used for
                    ' the centre. Unlike lines, arcs have no minimum-length check.
                    TestTempPt1(0) = TheDisplayLastPt(0) + ThisOffsetValue * iVectMultiCut
                    TestTempPt1(1) = TheDisplayLastPt(1) + ThisOffsetValue * jVectMultiCut
                    TestTempPt1(2) = TheDisplayLastPt(2) + ThisOffsetValue * kVectMultiCut
                    TestTempPt2(0) = PristCenPt(0) + ThisOffsetValue * iVectMultiCut
                    TestTempPt2(1) = PristCenPt(1) + ThisOffsetValue * jVectMultiCut
                    TestTempPt2(2) = PristCenPt(2) + ThisOffsetValue * kVectMultiCut
                    If TheMotionNum > 1 Then
                        MapWCS_to_ACS(TestTempPt1)
                        MapWCS_to_ACS(TestTempPt2)
                        MapWCS_to_ACS(TheArcCenPt)
                        MapVectWCS_to_ACS(TheArcVect)

                        TempDispProps.color = TheDisplayColor
                        TempDispProps.font = TheDisplayTwoPointFont
                        ' Field 7 of the CIRCLE line is passed through to DisplayTempArc
                        ' unchanged.
                        DisplayTempArc(TestTempPt1, TestTempPt2, TheArcCenPt, TheArcVect, TheArcAngle, TempDispProps, Val(tempHStrSplit(7)))
                    End If
                    TheDisplayLastPt(0) = PristCenPt(0)
                    TheDisplayLastPt(1) = PristCenPt(1)
                    TheDisplayLastPt(2) = PristCenPt(2)
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Sets a fixed projection vector and a fixed tool axis, then makes a single plane at the cut
    ''' depth below ProjPoint the operation's only part geometry. The plane's handle is recorded in
    ''' a user attribute so that the next call can delete the previous plane.
    ''' </summary>
    Public Sub DirectAddWorkpieceToOperation(ByVal ThisOperation As NXOpen.CAM.Operation, ByVal ProjPoint() As Double, ByVal ProjVect() As Double, ByVal ThisCutDepth As Double)
        Dim ThisWorkOperation As NXOpen.CAM.SurfaceContourBuilder
        ThisWorkOperation = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(CType(ThisOperation, NXOpen.CAM.SurfaceContour))

        Dim toolAxis As NXOpen.CAM.ToolAxisVariable = Nothing
        toolAxis = ThisWorkOperation.ToolAxisVariable

        Dim jointPoint As NXOpen.Point3d
        jointPoint = New NXOpen.Point3d(ProjPoint(0), ProjPoint(1), ProjPoint(2))
        Dim direction As NXOpen.Vector3d
        direction = New NXOpen.Vector3d(ProjVect(0), ProjVect(1), ProjVect(2))
        Dim theProjectVect As NXOpen.Direction = Nothing
        ' The projection direction is anchored at ProjPoint along ProjVect and is set to update
        ' after modeling.
        theProjectVect = TheWorkPart.Directions.CreateDirection(jointPoint, direction, NXOpen.SmartObject.UpdateOption.AfterModeling)
        ThisWorkOperation.ProjectionVector.Vector = theProjectVect
        toolAxis.ToolAxisType = NXOpen.CAM.ToolAxisVariable.Types.FixedInSpace

        ' The geometry is reset and the list cleared so that the new plane becomes the only
        ' part-geometry set.
        ThisWorkOperation.PartGeometry.InitializeData(False)
        Dim geomSetList As NXOpen.CAM.GeometrySetList = Nothing
        geomSetList = ThisWorkOperation.PartGeometry.GeometryList
        geomSetList.Clear()
        ''单个当前工序对象的全部几何体
        Dim workPartGeometrySet As NXOpen.CAM.GeometrySet = Nothing
        workPartGeometrySet = ThisWorkOperation.PartGeometry.CreateGeometrySet()
        geomSetList.Append(workPartGeometrySet)
        Dim TheNewPlanePoint(2) As Double
        ' Example: point (0,0,10), vector (0,0,1) and depth 0.5 put the plane at (0,0,9.5) with
        ' its normal reversed to (0,0,-1).
        TheNewPlanePoint(0) = ProjPoint(0) - ThisCutDepth * ProjVect(0)
        TheNewPlanePoint(1) = ProjPoint(1) - ThisCutDepth * ProjVect(1)
        TheNewPlanePoint(2) = ProjPoint(2) - ThisCutDepth * ProjVect(2)
        Dim jointPoint2 As NXOpen.Point3d
        jointPoint2 = New NXOpen.Point3d(TheNewPlanePoint(0), TheNewPlanePoint(1), TheNewPlanePoint(2))
        Dim direction2 As NXOpen.Vector3d
        direction2 = New NXOpen.Vector3d(-ProjVect(0), -ProjVect(1), -ProjVect(2))
        Dim planeBuilder4 As NXOpen.Plane
        planeBuilder4 = TheWorkPart.Planes.CreatePlane(jointPoint2, direction2, NXOpen.SmartObject.UpdateOption.AfterModeling)
        planeBuilder4.Evaluate()
        workPartGeometrySet.Selection.Add(planeBuilder4)

        ' Only the text after the last space of the stored handle is kept, then prefixed with
        ' "RM", the current display part name and a space. If there is no space, LastIndexOf
        ' returns -1 and the whole string is used. The old plane is deleted only if it is still
        ' alive.
        If ThisOperation.HasUserAttribute("TheMelbetoDotCaoPlaneHandle", NXOpen.NXObject.AttributeType.String, -1) Then
            Dim plantag0 As Tag = 0
            Dim str1 As String = ThisOperation.GetUserAttribute("TheMelbetoDotCaoPlaneHandle", NXOpen.NXObject.AttributeType.String, -1).StringValue
            Dim id As Integer = str1.LastIndexOf(" "c)
            Dim ss As String = str1.Substring(id + 1)
            plantag0 = ufSess.Tag.AskTagOfHandle("RM" & TheDisplayPartName & " " & ss)
            If ufSess.Obj.AskStatus(plantag0) = UFConstants.UF_OBJ_ALIVE Then
                ufSess.Obj.DeleteObject(plantag0)
            End If
        End If
        Dim str As String = ""

        ' TheAttribInfo is a module-level structure reused here. The display part name in the new
        ' handle is replaced before storing, but the lookup above reads only the part after the
        ' last space.
        TheAttribInfo.Title = "TheMelbetoDotCaoPlaneHandle"
        ufSess.Tag.AskHandleFromTag(planeBuilder4.Tag, str)
        str = str.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")
        TheAttribInfo.StringValue = str
        ThisOperation.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        ' Commit runs after the old plane is deleted and the attribute is written. The builder is
        ' then destroyed.
        ThisWorkOperation.Commit()
        ThisWorkOperation.Destroy()
    End Sub
    ''' <summary>
    ''' Translates a surface-contour operation along its projection vector by
    ''' NXCAMSetup.OperationDepthOffset. A projection-vector type of 3 or more is refused with a
    ''' warning that the vector is not a fixed-axis one.
    ''' </summary>
    Public Sub SurfaceContourTransPrepare(ByRef ThisOperation As NXOpen.CAM.Operation)
        ''''定轴铣的要求
        If NXCAMSetup.ProjVectType >= 3 Then
            ShowSingleWarningNXMessage("提示", "目前的使用的不是定轴投影矢量，无法平移刀路！")
            Exit Sub
        End If
        ' An offset that rounds to 0 at three decimals, such as 0.0004, leaves the operation
        ' untouched.
        If Round(NXCAMSetup.OperationDepthOffset, 3) <> 0.0# Then
            Dim TheDefineDepthVect(2) As Double
            ' The projection vector is negated, mapped to absolute coordinates, made unit length
            ' and scaled by the offset. For (0,0,2) and an offset of 0.3, with the WCS matching
            ' absolute, this gives (0,0,-0.3).
            TheDefineDepthVect(0) = -NXCAMSetup.iProjVect
            TheDefineDepthVect(1) = -NXCAMSetup.jProjVect
            TheDefineDepthVect(2) = -NXCAMSetup.kProjVect
            ' The CAM WCS is made the current WCS before the WCS-to-absolute vector mapping.
            ufSess.Csys.SetWcs(TheNowUsedCamWcsTag)
            MapVectWCS_to_ACS(TheDefineDepthVect)
            UnitVect(TheDefineDepthVect)
            Dim ThisDelta_X As Double, ThisDelta_Y As Double, ThisDelta_Z As Double
            ThisDelta_X = NXCAMSetup.OperationDepthOffset * TheDefineDepthVect(0)
            ThisDelta_Y = NXCAMSetup.OperationDepthOffset * TheDefineDepthVect(1)
            ThisDelta_Z = NXCAMSetup.OperationDepthOffset * TheDefineDepthVect(2)
            TransFormOperationByDepthOffset(ThisOperation, ThisDelta_X, ThisDelta_Y, ThisDelta_Z)
        End If
    End Sub
    ''' <summary>
    ''' 使用NXOpen.CAM.OperationTransformBuilder 进行铣削操作绕中心点旋转操作
    ''' </summary>
    ''' <param name="ThisOperation"></param>
    ''' <remarks>
    ''' 使用OperationTransformBuilder 进行铣削操作绕中心点旋转操作，需要确定已经进入铣削模块了
    ''' </remarks>
    Public Sub TransFormOperation_RotByCenPt(ByRef ThisOperation As NXOpen.CAM.Operation, ByVal ThisRotateAngle As Double)
        Dim myOperationTransformBuilder As NXOpen.CAM.OperationTransformBuilder
        Dim theOperation As NXOpen.CAM.CAMObject()
        ReDim theOperation(0)
        ' The builder and ReplayToolPath both take an array, so the single operation is wrapped in
        ' a one-element array.
        theOperation(0) = ThisOperation

        myOperationTransformBuilder = TheWorkPart.CAMSetup.CreateOperationTransformBuilder(theOperation)

        myOperationTransformBuilder.TransformType = NXOpen.CAM.OperationTransformBuilder.Transform.Rotate
        ' The operation itself is moved, not copied.
        myOperationTransformBuilder.MoveCopyInstance = NXOpen.CAM.OperationTransformBuilder.Result.MoveToInstance

        Dim TempCenPt(2) As Double
        TempCenPt(0) = 0.0#
        TempCenPt(1) = 0.0#
        TempCenPt(2) = 0.0#

        ' The pivot is the WCS origin expressed in absolute coordinates. A new point object is
        ' created on every call.
        MapWCS_to_ACS(TempCenPt)
        Dim jointPoint As NXOpen.Point3d
        jointPoint = New NXOpen.Point3d(TempCenPt(0), TempCenPt(1), TempCenPt(2))
        Dim point1 As NXOpen.Point
        point1 = Nothing
        point1 = TheWorkPart.Points.CreatePoint(jointPoint)

        myOperationTransformBuilder.AnglePivotPoint = point1
        myOperationTransformBuilder.AngleMethod = NXOpen.CAM.OperationTransformBuilder.Angle.FromVector

        myOperationTransformBuilder.AngleValue = ThisRotateAngle

        myOperationTransformBuilder.Commit()
        myOperationTransformBuilder.Destroy()

        ' The tool path is replayed so the displayed path shows the rotation.
        TheWorkPart.CAMSetup.ReplayToolPath(theOperation)
    End Sub
    'OperationTransformBuilder::Transform.DepthOffset Three Cartesian Motions..OperationTransformBuilder::Motion.Translate,Use Origin is Old WCS, Including the WP ::OperationTransformBuilder::WorkPiece.UseOldWcsWithWp. Automatically updates Tool path OperationTransformBuilder::Result.MoveInstance.
    ''' <summary>
    ''' 使用NXOpen.CAM.OperationTransformBuilder 进行铣削操作深度方向平移
    ''' </summary>
    ''' <param name="ThisOperation"></param>
    ''' <remarks>
    ''' 使用OperationTransformBuilder 进行铣削操作深度方向平移，需要确定已经进入铣削模块了
    ''' </remarks>
    Public Sub TransFormOperationByDepthOffset(ByRef ThisOperation As NXOpen.CAM.Operation, ByVal ThisDelat_X As Double, ByVal ThisDelat_Y As Double, ByVal ThisDelat_Z As Double)
        ' Applies a depth-offset transform that translates the operation by the three deltas as
        ' given. Unlike the rotation routine, this one does not replay the tool path.
        Dim myOperationTransformBuilder As NXOpen.CAM.OperationTransformBuilder
        Dim theOperation As NXOpen.CAM.CAMObject()
        ReDim theOperation(0)
        theOperation(0) = ThisOperation


        myOperationTransformBuilder = TheWorkPart.CAMSetup.CreateOperationTransformBuilder(theOperation)

        myOperationTransformBuilder.TransformType = NXOpen.CAM.OperationTransformBuilder.Transform.DepthOffset
        myOperationTransformBuilder.MotionType = NXOpen.CAM.OperationTransformBuilder.Motion.Translate
        myOperationTransformBuilder.DeltaXc = ThisDelat_X
        myOperationTransformBuilder.DeltaYc = ThisDelat_Y
        myOperationTransformBuilder.DeltaZc = ThisDelat_Z
        myOperationTransformBuilder.MoveCopyInstance = NXOpen.CAM.OperationTransformBuilder.Result.MoveToInstance

        myOperationTransformBuilder.Commit()
        myOperationTransformBuilder.Destroy()

    End Sub

    Public Sub DeleteOperationTransForm(ByRef ThisOperation As NXOpen.CAM.Operation)
        Dim myOperationTransformBuilder As NXOpen.CAM.OperationTransformBuilder
        Dim theOperation As NXOpen.CAM.CAMObject()
        ReDim theOperation(0)
        theOperation(0) = ThisOperation


        ' RemoveTransformation clears the transforms recorded on the operation, and the builder is
        ' destroyed without a Commit call.
        myOperationTransformBuilder = TheWorkPart.CAMSetup.CreateOperationTransformBuilder(theOperation)
        myOperationTransformBuilder.RemoveTransformation()
        myOperationTransformBuilder.Destroy()
    End Sub
    ''' <summary>
    ''' Moves the operation under ThisMcs in the geometry view, pasted after it. It then replaces
    ''' the rules of the first part-geometry set with a single-face rule, so ThisFace becomes that
    ''' set's only face.
    ''' </summary>
    Public Sub ChangeOperationPartGeomFace(ByRef ThisOperation As NXOpen.CAM.Operation, ByVal ThisMcs As NXOpen.CAM.OrientGeometry, ByVal ThisFace As NXOpen.Face)  '曲面轮廓铣加工的时候
        Dim TheMillContourCreater As NXOpen.CAM.SurfaceContourBuilder

        TheMillContourCreater = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)
        Dim theOperation As NXOpen.CAM.CAMObject() = New NXOpen.CAM.CAMObject() {ThisOperation}
        TheWorkPart.CAMSetup.MoveObjects(NXOpen.CAM.CAMSetup.View.Geometry, theOperation, ThisMcs, NXOpen.CAM.CAMSetup.Paste.After)
        TheMillContourCreater.Commit()
        'Remeber to reGenerate the partGeomSet
        TheMillContourCreater.PartGeometry.InitializeData(False)
        TheMillContourCreater.Destroy()

        Dim PlanarMillBuilder1 As NXOpen.CAM.SurfaceContourBuilder
        PlanarMillBuilder1 = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)

        Dim PlanarPartGeoSet As NXOpen.CAM.GeometrySet
        ' FindItem(0) requires the part geometry list to hold at least one set.
        PlanarPartGeoSet = PlanarMillBuilder1.PartGeometry.GeometryList.FindItem(0)

        Dim theFaces() As Face = New Face() {ThisFace}
        Dim faceDumbRule1 As NXOpen.FaceDumbRule
        faceDumbRule1 = NXOpen.Session.GetSession.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(theFaces)
        PlanarPartGeoSet.ScCollector.ReplaceRules(New NXOpen.SelectionIntentRule() {faceDumbRule1}, False)

        PlanarMillBuilder1.Commit()

        PlanarMillBuilder1.Destroy()

    End Sub
    ''' <summary>
    ''' Moves the operation under ThisMcs in the geometry view, then adds ThisPlane to the first
    ''' part-geometry set. The plane is added without removing what that set already holds.
    ''' </summary>
    Public Sub ChangeOperationPartGeomPlan(ByRef ThisOperation As NXOpen.CAM.Operation, ByVal ThisMcs As NXOpen.CAM.OrientGeometry, ByVal ThisPlane As NXOpen.Plane)  '面轮廓铣加工的时候
        Dim TheMillPlaneCreater As NXOpen.CAM.SurfaceContourBuilder
        TheMillPlaneCreater = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)

        ''Plane
        TheMillPlaneCreater.Commit()
        Dim theOperation As NXOpen.CAM.CAMObject() = New NXOpen.CAM.CAMObject() {ThisOperation}
        TheWorkPart.CAMSetup.MoveObjects(NXOpen.CAM.CAMSetup.View.Geometry, theOperation, ThisMcs, NXOpen.CAM.CAMSetup.Paste.After)
        TheMillPlaneCreater.Commit()
        TheMillPlaneCreater.Destroy()

        Dim SurfaceContourBuilder1 As NXOpen.CAM.SurfaceContourBuilder
        SurfaceContourBuilder1 = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)
        ' A fresh builder is created after the move, so its geometry is read with the operation
        ' under its new parent.
        SurfaceContourBuilder1.PartGeometry.InitializeData(True)

        Dim PartGeoSet As NXOpen.CAM.GeometrySet
        PartGeoSet = SurfaceContourBuilder1.PartGeometry.GeometryList.FindItem(0)
        PartGeoSet.Selection.Add(ThisPlane)

        SurfaceContourBuilder1.Commit()
        SurfaceContourBuilder1.Destroy()
    End Sub
    ''' <summary>
    ''' Deletes the operation's first part-geometry set, appends an empty set in its place and
    ''' commits. It then moves the operation under the geometry group named GeomNcGroupName.
    ''' </summary>
    Public Sub ClearMyOwnerWorkpieceChangeToNewGeomNcgroup(ByVal GeomNcGroupName As String, ByRef ThisOperation As NXOpen.CAM.Operation)  '面轮廓铣加工的时候
        Dim TheMillPlaneCreater As NXOpen.CAM.SurfaceContourBuilder
        TheMillPlaneCreater = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)

        ''Plane
        TheMillPlaneCreater.PartGeometry.InitializeData(False)
        Dim myGeoSetList As NXOpen.CAM.GeometrySetList = Nothing
        myGeoSetList = TheMillPlaneCreater.PartGeometry.GeometryList
        Dim myGeoSet As NXOpen.CAM.GeometrySet = Nothing
        myGeoSet = myGeoSetList.FindItem(0)
        ' Erase with Delete removes only the set at index 0; any further sets stay in the list.
        myGeoSetList.Erase(0, NXOpen.ObjectList.DeleteOption.Delete)

        Dim workPartGeometrySet As NXOpen.CAM.GeometrySet = Nothing
        workPartGeometrySet = TheMillPlaneCreater.PartGeometry.CreateGeometrySet()
        myGeoSetList.Append(workPartGeometrySet)
        TheMillPlaneCreater.Commit()
        TheMillPlaneCreater.Destroy()

        Dim theOperation As NXOpen.CAM.CAMObject() = New NXOpen.CAM.CAMObject() {ThisOperation}
        ' The group is looked up by name and cast to FeatureGeometry before the operation is
        ' pasted after it.
        Dim theTarget As NXOpen.CAM.FeatureGeometry = TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(GeomNcGroupName)
        TheWorkPart.CAMSetup.MoveObjects(NXOpen.CAM.CAMSetup.View.Geometry, theOperation, theTarget, NXOpen.CAM.CAMSetup.Paste.After)
    End Sub
End Module
