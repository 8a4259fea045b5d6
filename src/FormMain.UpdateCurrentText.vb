' Rebuilds the current text layout in the open NX part. It first clears the curves and numbered
' files left by a previous linked run and resets the output buffers. It then runs the drawing pass
' (DrawingStart, then FinishArcText), inside a temporary WCS at the center typed in the X/Y/Z
' boxes when mirroring or cylinder drawing is on. When the first text part has text and a nonzero
' radius, it computes a radius and angular span for each of up to ten parts and merges them into
' overall radial and angular bounds. It writes those bounds to form fields and to the NX
' expressions R0–R10, A0–A10, PL1–PL10, L0 and H0, then uses them to call DrawHZK_ForNX,
' DrawVirtualHZK_ForNX and CreatLocalHZK and to create a center arc and center line. Finally it
' may call Main_ug_Curve under a mirrored WCS, and its Finally block always writes the total angle
' back to TextBox_TotalAngle, so the geometry pass must run before the expressions and drawing
' steps that read its Angle_n and Radius_n fields.
Option Compare Text

Imports NXOpen
Imports System.Math
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports System.IO
Imports System.Windows.Forms
Imports System

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; all input comes from form controls, the gate object
    ''' and fields such as Radius_1..Radius_10, PartWidthN, PartHigthN, AlignMth_N and
    ''' TheTextFormatParam, and all results go back into fields, NX expressions and NX objects. A
    ''' caller must set those fields and the text boxes before calling. Each call increments
    ''' CharFontLibReadIndex once, whether or not the rest succeeds.
    ''' </summary>
    Public Sub UpdateCurrentText()

        ' Passed only to the DrawHZK_ForNX calls in the outline loops; nothing else in this method
        ' reads it.
        Dim Line_ArcTag As Integer
        ' All four are in radians. ThePhase stays 0 when the geometry block is skipped, which
        ' matters to the Finally block that subtracts it from TotalRotAngle.
        Dim TheAngleRot, TheAngle1, TheAngle2, ThePhase As Double
        ' Starts empty and is only built when the previous link is being torn down; it names the
        ' .txt file beside gate.TheLinkSourceFileName.
        Dim LinkSourceTxtFile As String = ""
        ' Reused by every part block from 2 to 10; each block overwrites it from its own
        ' TheTextFormatParam entry before use, so no value carries from one part to the next.
        Dim TextInsertCol As Integer
        ' Also reused per part; each block sets it fresh from BlockAlignType before scaling it, so
        ' a stale value cannot leak between parts.
        Dim AdjustValue As Double

        ' Holds the center typed in TextBox_X/Y/Z so it can be written back after the drawing pass
        ' has run with those boxes set to zero.
        Dim TheCenterPoint(2) As Double
        ' Scratch copy of TheCenterPoint that MapWCS_to_ACS converts in place, leaving
        ' TheCenterPoint itself in WCS values for the later restore.
        Dim TheNewPosition(2) As Double

        ' Bumped once per call before anything else, so it advances even if the Try block below
        ' fails.
        CharFontLibReadIndex = CharFontLibReadIndex + 1

Label_AutoCreatText: '自动创建文字文件自带尺寸
        ' Any exception from here on is shown in a message box rather than passed to the caller,
        ' and the Finally block still updates the total-angle box.
        Try
            '先删除原来的CurCad.txt,目标modelfile.txt和Font.txt和CurCad.txt，在内部保存NX文字曲线的Tag
            If gate.ModelLink And gate.CreateNewLinkText = False And UG_Curve.ugCurveNum >= 0 Then

                ' Built from the link file's folder and base name with a .txt extension, e.g.
                ' "C:\w\job.dat" gives "C:\w\job.txt"; it is deleted further down together with
                ' the numbered siblings.
                LinkSourceTxtFile = System.IO.Path.GetDirectoryName(gate.TheLinkSourceFileName) & "\" & System.IO.Path.GetFileNameWithoutExtension(gate.TheLinkSourceFileName) & ".txt"

                ' Removes the link file and its siblings with the suffixes 2 through 10 appended
                ' to the full name (e.g. "job.dat2"), each only if it exists, so a missing file is
                ' not an error; a locked file makes File.Delete throw and the outer Catch reports
                ' it.
                If File.Exists(gate.TheLinkSourceFileName) Then
                    File.Delete(gate.TheLinkSourceFileName)
                End If
                If File.Exists(gate.TheLinkSourceFileName & "2") Then
                    File.Delete(gate.TheLinkSourceFileName & "2")
                End If
                If File.Exists(gate.TheLinkSourceFileName & "3") Then
                    File.Delete(gate.TheLinkSourceFileName & "3")
                End If
                If File.Exists(gate.TheLinkSourceFileName & "4") Then
                    File.Delete(gate.TheLinkSourceFileName & "4")
                End If
                If File.Exists(gate.TheLinkSourceFileName & "5") Then
                    File.Delete(gate.TheLinkSourceFileName & "5")
                End If
                If File.Exists(gate.TheLinkSourceFileName & "6") Then
                    File.Delete(gate.TheLinkSourceFileName & "6")
                End If
                If File.Exists(gate.TheLinkSourceFileName & "7") Then
                    File.Delete(gate.TheLinkSourceFileName & "7")
                End If
                If File.Exists(gate.TheLinkSourceFileName & "8") Then
                    File.Delete(gate.TheLinkSourceFileName & "8")
                End If
                If File.Exists(gate.TheLinkSourceFileName & "9") Then
                    File.Delete(gate.TheLinkSourceFileName & "9")
                End If
                If File.Exists(gate.TheLinkSourceFileName & "10") Then
                    File.Delete(gate.TheLinkSourceFileName & "10")
                End If

                ' The .txt companion is deleted last, after all the numbered files.
                If File.Exists(LinkSourceTxtFile) Then
                    File.Delete(LinkSourceTxtFile)
                End If

                ' The old linked curves are removed only when a link was active, not being
                ' recreated, and at least one curve was recorded (UG_Curve.ugCurveNum >= 0).
                DeleteUgCurve()

            End If

            ' Resetting the counter to -1 means the first curve stored in ugCurve by this call
            ' lands at index 0, which is what the "____" name suffix test on the center arc and
            ' line relies on.
            UG_Curve.ugCurveNum = -1

            ' The time-string prefix used in object names is only managed for DefaultModel 1 or 2;
            ' for other models gate.TheStartTimeStr keeps whatever it held before.
            If gate.DefaultModel = 1 Or gate.DefaultModel = 2 Then

                ' A fresh timestamp is taken on the first run (no reference string yet) or when a
                ' new link is being created, and it becomes the new reference for later runs.
                If gate.TheStartTimeIniStr = "" Or gate.CreateNewLinkText = True Then

                    '更新时间字符串，若为新的链接，则重置TheIniStartTimeStr
                    gate.TheStartTimeStr = gate.SetNowTimeString

                    '设置本次启动时间的起始参考时间
                    gate.TheStartTimeIniStr = gate.TheStartTimeStr

                Else

                    ' Later runs reuse the reference timestamp, so objects named by repeated
                    ' updates share the same prefix.
                    gate.TheStartTimeStr = gate.TheStartTimeIniStr

                End If

            End If

            '清除上一次输出加工系统时的选名记录内容
            Valid_Oper_Name_index = 0
            ' Clears the name chosen by the previous output run, together with the index reset
            ' just above.
            TheOutPutName = ""

            ' These three output flags are forced back to True on every update, before the drawing
            ' pass can read them.
            LastOutIsLB = True
            OutToDef = True
            OutToGrip = True

            '清除上一次输出加工系统的字符串缓存，清空
            DefStringBuilder.Clear()

            ' The temporary WCS is used when mirroring across the total-angle line, or when both
            ' line and cylinder drawing are on; the same test is repeated after DrawingStart to
            ' undo it.
            If gate.MirrorTextByTotalAngleLine Or (DrawTextToLine = True And DrawTextToCylinder = True) Then
                ' Val parses only a leading number, so "12.5mm" gives 12.5 and an empty or
                ' non-numeric box gives 0.
                TheCenterPoint(0) = Val(TextBox_X.Text)
                TheCenterPoint(1) = Val(TextBox_Y.Text)
                TheCenterPoint(2) = Val(TextBox_Z.Text)

                ' The drawing pass then works about the origin of the temporary WCS rather than
                ' the typed center.
                RotCenterPoint(0) = 0.0
                RotCenterPoint(1) = 0.0
                RotCenterPoint(2) = 0.0

                ' The boxes show zero while DrawingStart runs and are refilled from TheCenterPoint
                ' afterwards.
                TextBox_X.Text = "0.0"
                TextBox_Y.Text = "0.0"
                TextBox_Z.Text = "0.0"

                TheNewPosition(0) = TheCenterPoint(0)
                TheNewPosition(1) = TheCenterPoint(1)
                TheNewPosition(2) = TheCenterPoint(2)

                '世界绝对到世界相对
                MapWCS_to_ACS(TheNewPosition)

                ' The temporary CSYS is placed at the typed center converted to absolute
                ' coordinates, with orientation TheIniMatrixTag, and made the work CSYS for the
                ' drawing pass.
                gate.ufSess.Csys.CreateTempCsys(TheNewPosition, TheIniMatrixTag, TheIniTempWcsTag)
                gate.ufSess.Csys.SetWcs(TheIniTempWcsTag)

            End If

            ' Runs the main drawing pass; its result is only stored in DrawingFinished and not
            ' tested in this method.
            DrawingFinished = DrawingStart()

            ' This repeats the earlier test, so if DrawingStart changes
            ' MirrorTextByTotalAngleLine, DrawTextToLine or DrawTextToCylinder, the restore below
            ' would not match the setup above.
            If gate.MirrorTextByTotalAngleLine Or (DrawTextToLine = True And DrawTextToCylinder = True) Then

                ' RotCenterPoint gets the typed center back, so every later calculation in this
                ' method works about that point rather than the origin.
                RotCenterPoint(0) = TheCenterPoint(0)
                RotCenterPoint(1) = TheCenterPoint(1)
                RotCenterPoint(2) = TheCenterPoint(2)

                TextBox_X.Text = TheCenterPoint(0).ToString
                TextBox_Y.Text = TheCenterPoint(1).ToString
                TextBox_Z.Text = TheCenterPoint(2).ToString
                ' The WCS is set back to TheIniWcsTag, not to whatever WCS was active before the
                ' temporary one was made.
                gate.ufSess.Csys.SetWcs(TheIniWcsTag)

            End If

            ' The two end markers are appended after the drawing pass and before FinishArcText, so
            ' the buffer ends with them.
            DefStringBuilder.Append("End_Of_Line" & Chr(10))
            DefStringBuilder.Append("End_Of_ugCurve_Data_File" & Chr(10))

            ' Runs after the end markers are in DefStringBuilder.
            FinishArcText()


            ' Cleared so that, if the geometry block below is skipped, the Finally block writes 0
            ' - ThePhase, which is 0 because ThePhase is still 0 then.
            TotalRotAngle = 0.0

            ' Nothing below runs unless the first text part has text; parts 2–10 are only laid out
            ' relative to part 1.
            If NowRTBox_Text_01 <> "" Then
                ' A radius that rounds to 0 at four decimals (e.g. 0.00004) skips the block, which
                ' keeps the PartWidth/Radius_1 divisions below away from zero.
                If Math.Round(Radius_1, 4) <> 0.0 Then

                    Dim ufcurveTag As Tag = 0
                    Dim PointLine(2) As Double
                    Dim PointMiddle(2) As Double
                    Dim PointArc(2) As Double
                    Dim TheTotalRotAngle As Double = 0.0

                    Dim TheSortAngle1, TheSortAngle2, _
                        TheBottomAngle1, TheBottomAngle2, _
                        TheRadiusUp, TheRadiusDown As Double

                    ' Passed to CreateArcThru3pts as its first argument.
                    Dim PointNum As Integer = 1

                    Dim TheArcBeginPositionVertical(2) As Double
                    Dim TheArcBeginPositionVertical_01(2) As Double

                    Dim ufLineTag As Tag = 0

                    ' Refreshes the display before the layout pass creates any new objects.
                    gate.ufSess.Disp.Refresh()
                    '添加同心圆弧和中心线，可以和 Arc Length Offset 复用
                    Dim CopyEdgeAngle As Double
                    ' Angle in radians that part 1's width covers on its radius; e.g. PartWidth1
                    ' 30 on Radius_1 60 gives 0.5 rad (about 28.6°). A negative Radius_1 gives a
                    ' negative angle.
                    CopyEdgeAngle = (PartWidth1 / Radius_1)

                    ' Degrees to radians (the constant is pi/180), e.g. a phase of 10 gives 0.1745
                    ' rad.
                    ThePhase = 0.017453292519943295 * (Val(TextBoxPhase.Text))
                    LocationRotPhase = ThePhase

                    ' The rotation box is converted the same way; phase plus rotation is the
                    ' reference direction every part is placed from.
                    TheAngleRot = 0.017453292519943295 * (Val(TextBox_RotAngle.Text))

                    ' Direction of the center line drawn later; it may be replaced by 90 degrees
                    ' if no center arc is made.
                    VerLineAngle = TheAngleRot + ThePhase

                    ' Modes 0, 2 and 4 center part 1 on the reference direction. E.g. phase 10°,
                    ' rotation 20° (0.5236 rad) and CopyEdgeAngle 0.5 give 0.2736 to 0.7736 rad.
                    If AlignMth_1 = 0 Or AlignMth_1 = 4 Or AlignMth_1 = 2 Then
                        TheAngle1 = ThePhase + TheAngleRot - 0.5 * CopyEdgeAngle
                        TheAngle2 = ThePhase + TheAngleRot + 0.5 * CopyEdgeAngle
                    End If

                    ' Mode 1 ends part 1's span at the reference direction, mode 3 below starts it
                    ' there. Any other mode value leaves TheAngle1 and TheAngle2 at 0.
                    If AlignMth_1 = 1 Then
                        TheAngle1 = ThePhase + TheAngleRot - (PartWidth1 / Radius_1)
                        TheAngle2 = ThePhase + TheAngleRot
                    End If

                    If AlignMth_1 = 3 Then
                        TheAngle1 = ThePhase + TheAngleRot
                        TheAngle2 = ThePhase + TheAngleRot + (PartWidth1 / Radius_1)

                    End If

                    ' For a negative Radius_1 the two angles are passed to ChangeTwoVraible before
                    ' they are used as bounds.
                    If Radius_1 < 0 Then
                        ChangeTwoVraible(TheAngle1, TheAngle2)
                    End If

                    ' The overall angular bounds start from part 1 and are widened by each later
                    ' part that passes its FindPartCenter and DrawPartN test.
                    TheSortAngle1 = TheAngle1
                    TheSortAngle2 = TheAngle2

                    ' Radial bounds start at part 1's centerline plus or minus half its height,
                    ' e.g. radius 50 and height 10 give 55 and 45.
                    TheRadiusUp = Radius_1 + PartHigth1 * 0.5
                    TheRadiusDown = Radius_1 - PartHigth1 * 0.5

                    ' Part 1's span is kept separately for the center arc drawn near the end,
                    ' because TheAngle1 and TheAngle2 are overwritten by every later part.
                    TheBottomAngle1 = TheAngle1
                    TheBottomAngle2 = TheAngle2

                    ' Midpoint and width of part 1's span, e.g. 0.2736 and 0.7736 give Angle_1
                    ' 0.5236 and Angle_1_Delat 0.5; both feed the A1/PL1 expressions and
                    ' CreatLocalHZK.
                    Angle_1 = 0.5 * (TheAngle1 + TheAngle2)
                    Angle_1_Delat = Abs(TheAngle2 - TheAngle1)

                    ' With TotalRadiusOn, the radial bounds move by half the first character
                    ' height read from the expression: down for CharDistLocate 0 or 1, up for 5 or
                    ' 6, not at all otherwise. E.g. a height of 8 moves 55/45 to 51/41. Radius_1
                    ' itself is not shifted here, unlike Radius_2..10 in their blocks.
                    If TotalRadiusOn = True Then
                        Select Case TheTextFormatParam(0).CharDistLocate
                            Case 0, 1
                                ' Whichever branch of this TheLineDist test runs, the same
                                ' half-height shift is applied.
                                If CInt(TheTextFormatParam(0).TheLineDist(0)) = 1 Then
                                    TheRadiusUp = TheRadiusUp - 0.5 * GetValueFromExpression(TheTextFormatParam(0).TheCharHeight(0), 10)
                                    TheRadiusDown = TheRadiusDown - 0.5 * GetValueFromExpression(TheTextFormatParam(0).TheCharHeight(0), 10)
                                Else
                                    TheRadiusUp = TheRadiusUp - 0.5 * GetValueFromExpression(TheTextFormatParam(0).TheCharHeight(0), 10)
                                    TheRadiusDown = TheRadiusDown - 0.5 * GetValueFromExpression(TheTextFormatParam(0).TheCharHeight(0), 10)
                                End If
                            Case 5, 6
                                If CInt(TheTextFormatParam(0).TheLineDist(0)) = 1 Then
                                    TheRadiusUp = TheRadiusUp + 0.5 * GetValueFromExpression(TheTextFormatParam(0).TheCharHeight(0), 10)
                                    TheRadiusDown = TheRadiusDown + 0.5 * GetValueFromExpression(TheTextFormatParam(0).TheCharHeight(0), 10)
                                Else
                                    TheRadiusUp = TheRadiusUp + 0.5 * GetValueFromExpression(TheTextFormatParam(0).TheCharHeight(0), 10)
                                    TheRadiusDown = TheRadiusDown + 0.5 * GetValueFromExpression(TheTextFormatParam(0).TheCharHeight(0), 10)
                                End If

                        End Select

                    End If

                    ' Part 2 block. Parts 3–10 repeat it with their own fields and
                    ' TheTextFormatParam index one below the part number; each block is skipped
                    ' entirely when its text box is empty, leaving that part's Angle_n and
                    ' Radius_n values unchanged from before.
                    If NowRTBox_Text_02 <> "" Then

                        ' BlockAlignDir is used as a multiplier on BlockOffsetStructDst in modes
                        ' 4–6, so 0 removes the structural offset and a negative value reverses
                        ' it.
                        TextInsertCol = TheTextFormatParam(1).BlockAlignDir

                        ' BlockAlignType 1 pulls the block back by half its width, 2 by its full
                        ' width, and any other value adds nothing.
                        If TheTextFormatParam(1).BlockAlignType = 1 Then
                            AdjustValue = -0.5 * PartWidth2
                        ElseIf TheTextFormatParam(1).BlockAlignType = 2 Then
                            AdjustValue = -1 * PartWidth2
                        Else
                            AdjustValue = 0.0
                        End If

                        ' Scaling by Radius_1/Radius_2 lets the later division by Radius_1 give
                        ' the angle this width covers on Radius_2. E.g. PartWidth2 20, type 1,
                        ' Radius_1 60, Radius_2 40: -10 becomes -15, and -15/60 = -0.25 rad =
                        ' -10/40. This uses the Radius_2 present on entry, before the
                        ' relative-radius step below can change it.
                        AdjustValue = AdjustValue * Radius_1 / Radius_2

                        ' A relative radius replaces Radius_2 with a value measured from a
                        ' reference part read by GetRefPartRadiusAndHeight; otherwise Radius_2
                        ' keeps its current value.
                        If TheTextFormatParam(1).UseRelativeRadius = True Then

                            ' RefPartRadius and RefPartHeight are read right after this call, so
                            ' they must hold the reference part's values for part 2 when it
                            ' returns.
                            GetRefPartRadiusAndHeight(2, RefPartRadius, RefPartHeight)

                            ' DelatRadLocation picks the reference edge: negative measures from
                            ' its inner edge, zero from its centerline, positive from its outer
                            ' edge. E.g. reference radius 40, height 8, DelatRadius 5 gives 41, 45
                            ' or 49.
                            If TheTextFormatParam(1).DelatRadLocation < 0 Then
                                Radius_2 = RefPartRadius + TheTextFormatParam(1).DelatRadius - 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(1).DelatRadLocation = 0 Then
                                Radius_2 = RefPartRadius + TheTextFormatParam(1).DelatRadius
                            End If

                            If TheTextFormatParam(1).DelatRadLocation > 0 Then
                                Radius_2 = RefPartRadius + TheTextFormatParam(1).DelatRadius + 0.5 * RefPartHeight
                            End If

                            ' DelatThisRadLocation then picks which edge of this part sits there:
                            ' negative puts its inner edge there by adding half its height,
                            ' positive puts its outer edge there. E.g. 41 with PartHigth2 6 gives
                            ' 44 or 38.
                            If TheTextFormatParam(1).DelatThisRadLocation < 0 Then
                                Radius_2 = Radius_2 + 0.5 * PartHigth2
                            End If

                            If TheTextFormatParam(1).DelatThisRadLocation > 0 Then
                                Radius_2 = Radius_2 - 0.5 * PartHigth2
                            End If

                        End If

                        ' Part 2's span angle uses the final Radius_2, but before the
                        ' TotalRadiusOn shift further down, so that shift never changes the span.
                        CopyEdgeAngle = (PartWidth2 / Radius_2)


                        ' Modes 0 and 2 center part 2 on the reference direction, 1 ends it there,
                        ' 3 starts it there; unlike part 1, mode 4 is not a centering mode here.
                        If AlignMth_2 = 0 Or AlignMth_2 = 2 Then
                            TheAngle1 = ThePhase + TheAngleRot - 0.5 * CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * CopyEdgeAngle
                        End If

                        If AlignMth_2 = 1 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot
                        End If

                        If AlignMth_2 = 3 Then
                            TheAngle1 = ThePhase + TheAngleRot
                            TheAngle2 = ThePhase + TheAngleRot + CopyEdgeAngle
                        End If

                        ' Modes 4–6 set the part's end angle at an anchor taken from part 1, minus
                        ' an offset: part 1's far edge (reference plus half its span) for mode 4,
                        ' the reference itself for mode 5, part 1's near edge for mode 6. The
                        ' offset is (BlockAlignDir*BlockOffsetStructDst + AdjustValue +
                        ' Block_Offset_AddValue_Temp)/Radius_1. E.g. reference 0, PartWidth1 30,
                        ' Radius_1 60, span 0.5, offset 0.1: mode 4 gives -0.35 to 0.15.
                        If AlignMth_2 = 4 Then
                            ' A mode value outside 0–6 leaves TheAngle1 and TheAngle2 as the
                            ' previous part computed them.
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(1).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(1).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_2 = 5 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - (TextInsertCol * TheTextFormatParam(1).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - (TextInsertCol * TheTextFormatParam(1).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_2 = 6 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(1).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(1).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1

                        End If

                        ' Angle2ToOne shifts part 2's whole span by a fixed amount before it is
                        ' swapped or merged into the bounds.
                        TheAngle1 = TheAngle1 - Angle2ToOne
                        TheAngle2 = TheAngle2 - Angle2ToOne

                        ' The swap test uses Radius_1's sign, not Radius_2's, so every part
                        ' follows part 1's direction.
                        If Radius_1 < 0 Then
                            ChangeTwoVraible(TheAngle1, TheAngle2)
                        End If

                        ' The envelope only grows when FindPartCenter(1) is True and part 2 is
                        ' drawn; the FindPartCenter index is the part number minus one.
                        If FindPartCenter(1) = True And DrawPart2 = True Then
                            If TheSortAngle1 > TheAngle1 Then TheSortAngle1 = TheAngle1
                            If TheSortAngle2 < TheAngle2 Then TheSortAngle2 = TheAngle2
                        End If

                        ' Unlike part 1, the character-height shift is applied to Radius_2 itself,
                        ' so R2, HZK_Data_Local(1) and the radial envelope below all see the
                        ' shifted radius.
                        If TotalRadiusOn = True Then
                            Select Case TheTextFormatParam(1).CharDistLocate
                                Case 0, 1
                                    If CInt(TheTextFormatParam(1).TheLineDist(0)) = 1 Then
                                        Radius_2 = Radius_2 - 0.5 * GetValueFromExpression(TheTextFormatParam(1).TheCharHeight(0), 10)
                                    Else
                                        Radius_2 = Radius_2 - 0.5 * GetValueFromExpression(TheTextFormatParam(1).TheCharHeight(0), 10)
                                    End If

                                Case 5, 6
                                    If CInt(TheTextFormatParam(1).TheLineDist(0)) = 1 Then
                                        Radius_2 = Radius_2 + 0.5 * GetValueFromExpression(TheTextFormatParam(1).TheCharHeight(0), 10)
                                    Else
                                        Radius_2 = Radius_2 + 0.5 * GetValueFromExpression(TheTextFormatParam(1).TheCharHeight(0), 10)
                                    End If

                            End Select
                        End If

                        ' The radial bounds grow to part 2's shifted band, e.g. Radius_2 38 and
                        ' height 6 lower TheRadiusDown from 45 to 35.
                        If FindPartCenter(1) = True And DrawPart2 = True Then
                            If TheRadiusUp < Radius_2 + PartHigth2 * 0.5 Then TheRadiusUp = Radius_2 + PartHigth2 * 0.5
                            If TheRadiusDown > Radius_2 - PartHigth2 * 0.5 Then TheRadiusDown = Radius_2 - PartHigth2 * 0.5
                        End If

                        ' Midpoint and width are stored even when part 2 does not widen the
                        ' envelope; they feed A2, PL2 and its CreatLocalHZK call.
                        Angle_2 = 0.5 * (TheAngle1 + TheAngle2)
                        Angle_2_Delat = Abs(TheAngle2 - TheAngle1)

                    End If

                    ' Part 3 block, same steps as part 2 with TheTextFormatParam(2),
                    ' GetRefPartRadiusAndHeight(3), FindPartCenter(2) and Angle3ToOne.
                    If NowRTBox_Text_03 <> "" Then

                        TextInsertCol = TheTextFormatParam(2).BlockAlignDir

                        If TheTextFormatParam(2).BlockAlignType = 1 Then
                            AdjustValue = -0.5 * PartWidth3
                        ElseIf TheTextFormatParam(2).BlockAlignType = 2 Then
                            AdjustValue = -1 * PartWidth3
                        Else
                            AdjustValue = 0.0
                        End If

                        ' Uses Radius_3 as it stands on entry, before the relative-radius step; a
                        ' zero Radius_3 makes this Double division give infinity or NaN rather
                        ' than throw.
                        AdjustValue = AdjustValue * Radius_1 / Radius_3

                        If TheTextFormatParam(2).UseRelativeRadius = True Then

                            ' The reference part's radius and height are read for part 3 into the
                            ' same shared RefPartRadius and RefPartHeight fields every part uses.
                            GetRefPartRadiusAndHeight(3, RefPartRadius, RefPartHeight)

                            If TheTextFormatParam(2).DelatRadLocation < 0 Then
                                Radius_3 = RefPartRadius + TheTextFormatParam(2).DelatRadius - 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(2).DelatRadLocation = 0 Then
                                Radius_3 = RefPartRadius + TheTextFormatParam(2).DelatRadius
                            End If

                            If TheTextFormatParam(2).DelatRadLocation > 0 Then
                                Radius_3 = RefPartRadius + TheTextFormatParam(2).DelatRadius + 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(2).DelatThisRadLocation < 0 Then
                                Radius_3 = Radius_3 + 0.5 * PartHigth3
                            End If

                            If TheTextFormatParam(2).DelatThisRadLocation > 0 Then
                                Radius_3 = Radius_3 - 0.5 * PartHigth3
                            End If

                        End If

                        ' Span angle of part 3 on its final radius, before any character-height
                        ' shift.
                        CopyEdgeAngle = (PartWidth3 / Radius_3)

                        If AlignMth_3 = 0 Or AlignMth_3 = 2 Then
                            TheAngle1 = ThePhase + TheAngleRot - 0.5 * CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * CopyEdgeAngle
                        End If

                        If AlignMth_3 = 1 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot
                        End If

                        If AlignMth_3 = 3 Then
                            TheAngle1 = ThePhase + TheAngleRot
                            TheAngle2 = ThePhase + TheAngleRot + CopyEdgeAngle
                        End If

                        ' Modes 4–6 for part 3 are still anchored to part 1's span and divided by
                        ' Radius_1, not to part 2's position.
                        If AlignMth_3 = 4 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(2).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(2).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_3 = 5 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - (TextInsertCol * TheTextFormatParam(2).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - (TextInsertCol * TheTextFormatParam(2).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_3 = 6 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(2).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(2).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        ' Angle3ToOne shifts part 3's span before the Radius_1 sign swap and the
                        ' merge into the overall bounds.
                        TheAngle1 = TheAngle1 - Angle3ToOne
                        TheAngle2 = TheAngle2 - Angle3ToOne

                        If Radius_1 < 0 Then
                            ChangeTwoVraible(TheAngle1, TheAngle2)
                        End If

                        ' FindPartCenter(2) together with DrawPart3 decide whether part 3 widens
                        ' the overall angular bounds.
                        If FindPartCenter(2) = True And DrawPart3 = True Then
                            If TheSortAngle1 > TheAngle1 Then TheSortAngle1 = TheAngle1
                            If TheSortAngle2 < TheAngle2 Then TheSortAngle2 = TheAngle2
                        End If

                        ' Half the first character height of part 3's format moves Radius_3 inward
                        ' or outward, as for part 2.
                        If TotalRadiusOn = True Then
                            Select Case TheTextFormatParam(2).CharDistLocate
                                Case 0, 1
                                    If CInt(TheTextFormatParam(2).TheLineDist(0)) = 1 Then
                                        Radius_3 = Radius_3 - 0.5 * GetValueFromExpression(TheTextFormatParam(2).TheCharHeight(0), 10)
                                    Else
                                        Radius_3 = Radius_3 - 0.5 * GetValueFromExpression(TheTextFormatParam(2).TheCharHeight(0), 10)
                                    End If

                                Case 5, 6
                                    If CInt(TheTextFormatParam(2).TheLineDist(0)) = 1 Then
                                        Radius_3 = Radius_3 + 0.5 * GetValueFromExpression(TheTextFormatParam(2).TheCharHeight(0), 10)
                                    Else
                                        Radius_3 = Radius_3 + 0.5 * GetValueFromExpression(TheTextFormatParam(2).TheCharHeight(0), 10)
                                    End If

                            End Select
                        End If

                        ' Part 3 can extend the radial bounds only under the same
                        ' FindPartCenter/DrawPart test used for its angles.
                        If FindPartCenter(2) = True And DrawPart3 = True Then
                            If TheRadiusUp < Radius_3 + PartHigth3 * 0.5 Then TheRadiusUp = Radius_3 + PartHigth3 * 0.5
                            If TheRadiusDown > Radius_3 - PartHigth3 * 0.5 Then TheRadiusDown = Radius_3 - PartHigth3 * 0.5
                        End If

                        Angle_3 = 0.5 * (TheAngle1 + TheAngle2)
                        Angle_3_Delat = Abs(TheAngle2 - TheAngle1)

                    End If

                    ' Part 4 block, same steps with TheTextFormatParam(3),
                    ' GetRefPartRadiusAndHeight(4), FindPartCenter(3) and Angle4ToOne.
                    If NowRTBox_Text_04 <> "" Then

                        TextInsertCol = TheTextFormatParam(3).BlockAlignDir

                        If TheTextFormatParam(3).BlockAlignType = 1 Then
                            AdjustValue = -0.5 * PartWidth4
                        ElseIf TheTextFormatParam(3).BlockAlignType = 2 Then
                            AdjustValue = -1 * PartWidth4
                        Else
                            AdjustValue = 0.0
                        End If

                        ' The block-alignment pull-back is converted to a length on Radius_1, so
                        ' divided by Radius_1 below it becomes the angle on Radius_4.
                        AdjustValue = AdjustValue * Radius_1 / Radius_4

                        If TheTextFormatParam(3).UseRelativeRadius = True Then

                            ' Part 4's relative radius is measured from the reference part
                            ' GetRefPartRadiusAndHeight reports for index 4.
                            GetRefPartRadiusAndHeight(4, RefPartRadius, RefPartHeight)

                            If TheTextFormatParam(3).DelatRadLocation < 0 Then
                                Radius_4 = RefPartRadius + TheTextFormatParam(3).DelatRadius - 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(3).DelatRadLocation = 0 Then
                                Radius_4 = RefPartRadius + TheTextFormatParam(3).DelatRadius
                            End If

                            If TheTextFormatParam(3).DelatRadLocation > 0 Then
                                Radius_4 = RefPartRadius + TheTextFormatParam(3).DelatRadius + 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(3).DelatThisRadLocation < 0 Then
                                Radius_4 = Radius_4 + 0.5 * PartHigth4
                            End If

                            If TheTextFormatParam(3).DelatThisRadLocation > 0 Then
                                Radius_4 = Radius_4 - 0.5 * PartHigth4
                            End If

                        End If

                        ' Span angle on Radius_4, e.g. PartWidth4 12 on radius 30 gives 0.4 rad.
                        CopyEdgeAngle = (PartWidth4 / Radius_4)

                        If AlignMth_4 = 0 Or AlignMth_4 = 2 Then
                            TheAngle1 = ThePhase + TheAngleRot - 0.5 * CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * CopyEdgeAngle
                        End If

                        If AlignMth_4 = 1 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot
                        End If

                        If AlignMth_4 = 3 Then
                            TheAngle1 = ThePhase + TheAngleRot
                            TheAngle2 = ThePhase + TheAngleRot + CopyEdgeAngle
                        End If

                        ' Modes 4–6 anchor to part 1's reference and half-span; the offset uses
                        ' TheTextFormatParam(3) and the shared Block_Offset_AddValue_Temp.
                        If AlignMth_4 = 4 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(3).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(3).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_4 = 5 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - (TextInsertCol * TheTextFormatParam(3).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - (TextInsertCol * TheTextFormatParam(3).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_4 = 6 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(3).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(3).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        ' Angle4ToOne is subtracted from both ends, so the span width is
                        ' unchanged.
                        TheAngle1 = TheAngle1 - Angle4ToOne
                        TheAngle2 = TheAngle2 - Angle4ToOne

                        If Radius_1 < 0 Then
                            ChangeTwoVraible(TheAngle1, TheAngle2)
                        End If

                        ' Part 4 widens the sorted bounds only with FindPartCenter(3) and
                        ' DrawPart4 both True.
                        If FindPartCenter(3) = True And DrawPart4 = True Then
                            If TheSortAngle1 > TheAngle1 Then TheSortAngle1 = TheAngle1
                            If TheSortAngle2 < TheAngle2 Then TheSortAngle2 = TheAngle2
                        End If

                        If TotalRadiusOn = True Then
                            Select Case TheTextFormatParam(3).CharDistLocate
                                Case 0, 1
                                    If CInt(TheTextFormatParam(3).TheLineDist(0)) = 1 Then
                                        Radius_4 = Radius_4 - 0.5 * GetValueFromExpression(TheTextFormatParam(3).TheCharHeight(0), 10)
                                    Else
                                        Radius_4 = Radius_4 - 0.5 * GetValueFromExpression(TheTextFormatParam(3).TheCharHeight(0), 10)
                                    End If

                                Case 5, 6
                                    If CInt(TheTextFormatParam(3).TheLineDist(0)) = 1 Then
                                        Radius_4 = Radius_4 + 0.5 * GetValueFromExpression(TheTextFormatParam(3).TheCharHeight(0), 10)
                                    Else
                                        Radius_4 = Radius_4 + 0.5 * GetValueFromExpression(TheTextFormatParam(3).TheCharHeight(0), 10)
                                    End If

                            End Select
                        End If

                        ' The radial envelope takes part 4's shifted band under the same test.
                        If FindPartCenter(3) = True And DrawPart4 = True Then
                            If TheRadiusUp < Radius_4 + PartHigth4 * 0.5 Then TheRadiusUp = Radius_4 + PartHigth4 * 0.5
                            If TheRadiusDown > Radius_4 - PartHigth4 * 0.5 Then TheRadiusDown = Radius_4 - PartHigth4 * 0.5
                        End If


                        Angle_4 = 0.5 * (TheAngle1 + TheAngle2)
                        Angle_4_Delat = Abs(TheAngle2 - TheAngle1)


                    End If

                    ' Part 5 block, same steps with TheTextFormatParam(4),
                    ' GetRefPartRadiusAndHeight(5), FindPartCenter(4) and Angle5ToOne.
                    If NowRTBox_Text_05 <> "" Then

                        TextInsertCol = TheTextFormatParam(4).BlockAlignDir

                        If TheTextFormatParam(4).BlockAlignType = 1 Then
                            AdjustValue = -0.5 * PartWidth5
                        ElseIf TheTextFormatParam(4).BlockAlignType = 2 Then
                            AdjustValue = -1 * PartWidth5
                        Else
                            AdjustValue = 0.0
                        End If

                        ' AdjustValue depends on Radius_5 before it is recomputed below.
                        AdjustValue = AdjustValue * Radius_1 / Radius_5

                        If TheTextFormatParam(4).UseRelativeRadius = True Then

                            ' Fills RefPartRadius and RefPartHeight for part 5, overwriting the
                            ' previous part's values.
                            GetRefPartRadiusAndHeight(5, RefPartRadius, RefPartHeight)

                            If TheTextFormatParam(4).DelatRadLocation < 0 Then
                                Radius_5 = RefPartRadius + TheTextFormatParam(4).DelatRadius - 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(4).DelatRadLocation = 0 Then
                                Radius_5 = RefPartRadius + TheTextFormatParam(4).DelatRadius
                            End If

                            If TheTextFormatParam(4).DelatRadLocation > 0 Then
                                Radius_5 = RefPartRadius + TheTextFormatParam(4).DelatRadius + 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(4).DelatThisRadLocation < 0 Then
                                Radius_5 = Radius_5 + 0.5 * PartHigth5
                            End If

                            If TheTextFormatParam(4).DelatThisRadLocation > 0 Then
                                Radius_5 = Radius_5 - 0.5 * PartHigth5
                            End If

                        End If

                        ' Span angle of part 5 on its final radius.
                        CopyEdgeAngle = (PartWidth5 / Radius_5)

                        If AlignMth_5 = 0 Or AlignMth_5 = 2 Then
                            TheAngle1 = ThePhase + TheAngleRot - 0.5 * CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * CopyEdgeAngle
                        End If

                        If AlignMth_5 = 1 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot
                        End If

                        If AlignMth_5 = 3 Then
                            TheAngle1 = ThePhase + TheAngleRot
                            TheAngle2 = ThePhase + TheAngleRot + CopyEdgeAngle
                        End If

                        ' Part 5 modes 4–6 also anchor to part 1 through PartWidth1 and Radius_1.
                        If AlignMth_5 = 4 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(4).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(4).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_5 = 5 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - (TextInsertCol * TheTextFormatParam(4).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - (TextInsertCol * TheTextFormatParam(4).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_5 = 6 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(4).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(4).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        ' Per-part offset Angle5ToOne is applied before the Radius_1 sign swap.
                        TheAngle1 = TheAngle1 - Angle5ToOne
                        TheAngle2 = TheAngle2 - Angle5ToOne

                        If Radius_1 < 0 Then
                            ChangeTwoVraible(TheAngle1, TheAngle2)
                        End If

                        ' Merge into the overall angular bounds for part 5.
                        If FindPartCenter(4) = True And DrawPart5 = True Then
                            If TheSortAngle1 > TheAngle1 Then TheSortAngle1 = TheAngle1
                            If TheSortAngle2 < TheAngle2 Then TheSortAngle2 = TheAngle2
                        End If

                        If TotalRadiusOn = True Then
                            Select Case TheTextFormatParam(4).CharDistLocate
                                Case 0, 1
                                    If CInt(TheTextFormatParam(4).TheLineDist(0)) = 1 Then
                                        Radius_5 = Radius_5 - 0.5 * GetValueFromExpression(TheTextFormatParam(4).TheCharHeight(0), 10)
                                    Else
                                        Radius_5 = Radius_5 - 0.5 * GetValueFromExpression(TheTextFormatParam(4).TheCharHeight(0), 10)
                                    End If

                                Case 5, 6
                                    If CInt(TheTextFormatParam(4).TheLineDist(0)) = 1 Then
                                        Radius_5 = Radius_5 + 0.5 * GetValueFromExpression(TheTextFormatParam(4).TheCharHeight(0), 10)
                                    Else
                                        Radius_5 = Radius_5 + 0.5 * GetValueFromExpression(TheTextFormatParam(4).TheCharHeight(0), 10)
                                    End If

                            End Select
                        End If

                        ' Merge into the radial bounds for part 5.
                        If FindPartCenter(4) = True And DrawPart5 = True Then
                            If TheRadiusUp < Radius_5 + PartHigth5 * 0.5 Then TheRadiusUp = Radius_5 + PartHigth5 * 0.5
                            If TheRadiusDown > Radius_5 - PartHigth5 * 0.5 Then TheRadiusDown = Radius_5 - PartHigth5 * 0.5
                        End If

                        Angle_5 = 0.5 * (TheAngle1 + TheAngle2)
                        Angle_5_Delat = Abs(TheAngle2 - TheAngle1)
                    End If

                    '########################################
                    If NowRTBox_Text_06 <> "" Then

                        ' Part 6 block, same steps with TheTextFormatParam(5),
                        ' GetRefPartRadiusAndHeight(6), FindPartCenter(5) and Angle6ToOne.
                        TextInsertCol = TheTextFormatParam(5).BlockAlignDir

                        If TheTextFormatParam(5).BlockAlignType = 1 Then
                            AdjustValue = -0.5 * PartWidth6
                        ElseIf TheTextFormatParam(5).BlockAlignType = 2 Then
                            AdjustValue = -1 * PartWidth6
                        Else
                            AdjustValue = 0.0
                        End If

                        ' Scaled by Radius_1/Radius_6 using Radius_6 before the relative-radius
                        ' step.
                        AdjustValue = AdjustValue * Radius_1 / Radius_6

                        If TheTextFormatParam(5).UseRelativeRadius = True Then

                            GetRefPartRadiusAndHeight(6, RefPartRadius, RefPartHeight)

                            If TheTextFormatParam(5).DelatRadLocation < 0 Then
                                Radius_6 = RefPartRadius + TheTextFormatParam(5).DelatRadius - 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(5).DelatRadLocation = 0 Then
                                Radius_6 = RefPartRadius + TheTextFormatParam(5).DelatRadius
                            End If

                            If TheTextFormatParam(5).DelatRadLocation > 0 Then
                                Radius_6 = RefPartRadius + TheTextFormatParam(5).DelatRadius + 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(5).DelatThisRadLocation < 0 Then
                                Radius_6 = Radius_6 + 0.5 * PartHigth6
                            End If

                            If TheTextFormatParam(5).DelatThisRadLocation > 0 Then
                                Radius_6 = Radius_6 - 0.5 * PartHigth6
                            End If

                        End If

                        ' Span angle on Radius_6.
                        CopyEdgeAngle = (PartWidth6 / Radius_6)

                        If AlignMth_6 = 0 Or AlignMth_6 = 2 Then
                            TheAngle1 = ThePhase + TheAngleRot - 0.5 * CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * CopyEdgeAngle
                        End If

                        If AlignMth_6 = 1 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot
                        End If

                        If AlignMth_6 = 3 Then
                            TheAngle1 = ThePhase + TheAngleRot
                            TheAngle2 = ThePhase + TheAngleRot + CopyEdgeAngle
                        End If

                        ' Modes 4–6 for part 6 anchor to part 1.
                        If AlignMth_6 = 4 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(5).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(5).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_6 = 5 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - (TextInsertCol * TheTextFormatParam(5).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - (TextInsertCol * TheTextFormatParam(5).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_6 = 6 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(5).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(5).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        ' Angle6ToOne shift for part 6.
                        TheAngle1 = TheAngle1 - Angle6ToOne
                        TheAngle2 = TheAngle2 - Angle6ToOne

                        If Radius_1 < 0 Then
                            ChangeTwoVraible(TheAngle1, TheAngle2)
                        End If

                        ' Part 6 enters the sorted bounds only with FindPartCenter(5) and
                        ' DrawPart6 both True.
                        If FindPartCenter(5) = True And DrawPart6 = True Then
                            If TheSortAngle1 > TheAngle1 Then TheSortAngle1 = TheAngle1
                            If TheSortAngle2 < TheAngle2 Then TheSortAngle2 = TheAngle2
                        End If

                        If TotalRadiusOn = True Then
                            Select Case TheTextFormatParam(5).CharDistLocate
                                Case 0, 1
                                    If CInt(TheTextFormatParam(5).TheLineDist(0)) = 1 Then
                                        Radius_6 = Radius_6 - 0.5 * GetValueFromExpression(TheTextFormatParam(5).TheCharHeight(0), 10)
                                    Else
                                        Radius_6 = Radius_6 - 0.5 * GetValueFromExpression(TheTextFormatParam(5).TheCharHeight(0), 10)
                                    End If

                                Case 5, 6
                                    If CInt(TheTextFormatParam(5).TheLineDist(0)) = 1 Then
                                        Radius_6 = Radius_6 + 0.5 * GetValueFromExpression(TheTextFormatParam(5).TheCharHeight(0), 10)
                                    Else
                                        Radius_6 = Radius_6 + 0.5 * GetValueFromExpression(TheTextFormatParam(5).TheCharHeight(0), 10)
                                    End If
                            End Select
                        End If

                        ' Radial bounds updated from part 6's shifted radius.
                        If FindPartCenter(5) = True And DrawPart6 = True Then
                            If TheRadiusUp < Radius_6 + PartHigth6 * 0.5 Then TheRadiusUp = Radius_6 + PartHigth6 * 0.5
                            If TheRadiusDown > Radius_6 - PartHigth6 * 0.5 Then TheRadiusDown = Radius_6 - PartHigth6 * 0.5
                        End If


                        Angle_6 = 0.5 * (TheAngle1 + TheAngle2)
                        Angle_6_Delat = Abs(TheAngle2 - TheAngle1)

                    End If

                    ' Part 7 block, same steps with TheTextFormatParam(6),
                    ' GetRefPartRadiusAndHeight(7), FindPartCenter(6) and Angle7ToOne.
                    If NowRTBox_Text_07 <> "" Then

                        TextInsertCol = TheTextFormatParam(6).BlockAlignDir

                        If TheTextFormatParam(6).BlockAlignType = 1 Then
                            AdjustValue = -0.5 * PartWidth7
                        ElseIf TheTextFormatParam(6).BlockAlignType = 2 Then
                            AdjustValue = -1 * PartWidth7
                        Else
                            AdjustValue = 0.0
                        End If

                        ' Uses Radius_7 before any relative-radius recomputation.
                        AdjustValue = AdjustValue * Radius_1 / Radius_7

                        If TheTextFormatParam(6).UseRelativeRadius = True Then

                            GetRefPartRadiusAndHeight(7, RefPartRadius, RefPartHeight)

                            If TheTextFormatParam(6).DelatRadLocation < 0 Then
                                Radius_7 = RefPartRadius + TheTextFormatParam(6).DelatRadius - 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(6).DelatRadLocation = 0 Then
                                Radius_7 = RefPartRadius + TheTextFormatParam(6).DelatRadius
                            End If

                            If TheTextFormatParam(6).DelatRadLocation > 0 Then
                                Radius_7 = RefPartRadius + TheTextFormatParam(6).DelatRadius + 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(6).DelatThisRadLocation < 0 Then
                                Radius_7 = Radius_7 + 0.5 * PartHigth7
                            End If

                            If TheTextFormatParam(6).DelatThisRadLocation > 0 Then
                                Radius_7 = Radius_7 - 0.5 * PartHigth7
                            End If

                        End If

                        ' Span angle on Radius_7.
                        CopyEdgeAngle = (PartWidth7 / Radius_7)

                        If AlignMth_7 = 0 Or AlignMth_7 = 2 Then
                            TheAngle1 = ThePhase + TheAngleRot - 0.5 * CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * CopyEdgeAngle
                        End If

                        If AlignMth_7 = 1 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot
                        End If

                        If AlignMth_7 = 3 Then
                            TheAngle1 = ThePhase + TheAngleRot
                            TheAngle2 = ThePhase + TheAngleRot + CopyEdgeAngle
                        End If

                        ' Modes 4–6 for part 7 anchor to part 1.
                        If AlignMth_7 = 4 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(6).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(6).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_7 = 5 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - (TextInsertCol * TheTextFormatParam(6).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - (TextInsertCol * TheTextFormatParam(6).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_7 = 6 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(6).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(6).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        ' Angle7ToOne shift for part 7.
                        TheAngle1 = TheAngle1 - Angle7ToOne
                        TheAngle2 = TheAngle2 - Angle7ToOne

                        If Radius_1 < 0 Then
                            ChangeTwoVraible(TheAngle1, TheAngle2)
                        End If

                        ' Merge into angular bounds for part 7.
                        If FindPartCenter(6) = True And DrawPart7 = True Then
                            If TheSortAngle1 > TheAngle1 Then TheSortAngle1 = TheAngle1
                            If TheSortAngle2 < TheAngle2 Then TheSortAngle2 = TheAngle2
                        End If

                        If TotalRadiusOn = True Then
                            Select Case TheTextFormatParam(6).CharDistLocate
                                Case 0, 1
                                    If CInt(TheTextFormatParam(6).TheLineDist(0)) = 1 Then
                                        Radius_7 = Radius_7 - 0.5 * GetValueFromExpression(TheTextFormatParam(6).TheCharHeight(0), 10)
                                    Else
                                        Radius_7 = Radius_7 - 0.5 * GetValueFromExpression(TheTextFormatParam(6).TheCharHeight(0), 10)
                                    End If


                                Case 5, 6
                                    If CInt(TheTextFormatParam(6).TheLineDist(0)) = 1 Then
                                        Radius_7 = Radius_7 + 0.5 * GetValueFromExpression(TheTextFormatParam(6).TheCharHeight(0), 10)
                                    Else
                                        Radius_7 = Radius_7 + 0.5 * GetValueFromExpression(TheTextFormatParam(6).TheCharHeight(0), 10)
                                    End If
                            End Select
                        End If

                        ' Merge into radial bounds for part 7.
                        If FindPartCenter(6) = True And DrawPart7 = True Then
                            If TheRadiusUp < Radius_7 + PartHigth7 * 0.5 Then TheRadiusUp = Radius_7 + PartHigth7 * 0.5
                            If TheRadiusDown > Radius_7 - PartHigth7 * 0.5 Then TheRadiusDown = Radius_7 - PartHigth7 * 0.5
                        End If

                        Angle_7 = 0.5 * (TheAngle1 + TheAngle2)
                        Angle_7_Delat = Abs(TheAngle2 - TheAngle1)
                    End If

                    ' Part 8 block, same steps with TheTextFormatParam(7),
                    ' GetRefPartRadiusAndHeight(8), FindPartCenter(7) and Angle8ToOne.
                    If NowRTBox_Text_08 <> "" Then

                        TextInsertCol = TheTextFormatParam(7).BlockAlignDir

                        If TheTextFormatParam(7).BlockAlignType = 1 Then
                            AdjustValue = -0.5 * PartWidth8
                        ElseIf TheTextFormatParam(7).BlockAlignType = 2 Then
                            AdjustValue = -1 * PartWidth8
                        Else
                            AdjustValue = 0.0
                        End If

                        ' Uses Radius_8 before any relative-radius recomputation.
                        AdjustValue = AdjustValue * Radius_1 / Radius_8

                        If TheTextFormatParam(7).UseRelativeRadius = True Then

                            GetRefPartRadiusAndHeight(8, RefPartRadius, RefPartHeight)

                            If TheTextFormatParam(7).DelatRadLocation < 0 Then
                                Radius_8 = RefPartRadius + TheTextFormatParam(7).DelatRadius - 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(7).DelatRadLocation = 0 Then
                                Radius_8 = RefPartRadius + TheTextFormatParam(7).DelatRadius
                            End If

                            If TheTextFormatParam(7).DelatRadLocation > 0 Then
                                Radius_8 = RefPartRadius + TheTextFormatParam(7).DelatRadius + 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(7).DelatThisRadLocation < 0 Then
                                Radius_8 = Radius_8 + 0.5 * PartHigth8
                            End If

                            If TheTextFormatParam(7).DelatThisRadLocation > 0 Then
                                Radius_8 = Radius_8 - 0.5 * PartHigth8
                            End If

                        End If

                        ' Span angle on Radius_8.
                        CopyEdgeAngle = (PartWidth8 / Radius_8)

                        If AlignMth_8 = 0 Or AlignMth_8 = 2 Then
                            TheAngle1 = ThePhase + TheAngleRot - 0.5 * CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * CopyEdgeAngle
                        End If

                        If AlignMth_8 = 1 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot
                        End If

                        If AlignMth_8 = 3 Then
                            TheAngle1 = ThePhase + TheAngleRot
                            TheAngle2 = ThePhase + TheAngleRot + CopyEdgeAngle
                        End If

                        ' Modes 4–6 for part 8 anchor to part 1.
                        If AlignMth_8 = 4 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(7).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(7).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_8 = 5 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - (TextInsertCol * TheTextFormatParam(7).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - (TextInsertCol * TheTextFormatParam(7).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_8 = 6 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(7).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(7).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        ' Angle8ToOne shift for part 8.
                        TheAngle1 = TheAngle1 - Angle8ToOne
                        TheAngle2 = TheAngle2 - Angle8ToOne

                        If Radius_1 < 0 Then
                            ChangeTwoVraible(TheAngle1, TheAngle2)
                        End If

                        ' Merge into angular bounds for part 8.
                        If FindPartCenter(7) = True And DrawPart8 = True Then
                            If TheSortAngle1 > TheAngle1 Then TheSortAngle1 = TheAngle1
                            If TheSortAngle2 < TheAngle2 Then TheSortAngle2 = TheAngle2
                        End If

                        If TotalRadiusOn = True Then
                            Select Case TheTextFormatParam(7).CharDistLocate
                                Case 0, 1
                                    If CInt(TheTextFormatParam(7).TheLineDist(0)) = 1 Then
                                        Radius_8 = Radius_8 - 0.5 * GetValueFromExpression(TheTextFormatParam(7).TheCharHeight(0), 10)
                                    Else
                                        Radius_8 = Radius_8 - 0.5 * GetValueFromExpression(TheTextFormatParam(7).TheCharHeight(0), 10)
                                    End If
                                Case 5, 6
                                    If CInt(TheTextFormatParam(7).TheLineDist(0)) = 1 Then
                                        Radius_8 = Radius_8 + 0.5 * GetValueFromExpression(TheTextFormatParam(7).TheCharHeight(0), 10)
                                    Else
                                        Radius_8 = Radius_8 + 0.5 * GetValueFromExpression(TheTextFormatParam(7).TheCharHeight(0), 10)
                                    End If
                            End Select
                        End If

                        ' Merge into radial bounds for part 8.
                        If FindPartCenter(7) = True And DrawPart8 = True Then
                            If TheRadiusUp < Radius_8 + PartHigth8 * 0.5 Then TheRadiusUp = Radius_8 + PartHigth8 * 0.5
                            If TheRadiusDown > Radius_8 - PartHigth8 * 0.5 Then TheRadiusDown = Radius_8 - PartHigth8 * 0.5
                        End If


                        Angle_8 = 0.5 * (TheAngle1 + TheAngle2)
                        Angle_8_Delat = Abs(TheAngle2 - TheAngle1)

                    End If

                    ' Part 9 block, same steps with TheTextFormatParam(8),
                    ' GetRefPartRadiusAndHeight(9), FindPartCenter(8) and Angle9ToOne.
                    If NowRTBox_Text_09 <> "" Then

                        TextInsertCol = TheTextFormatParam(8).BlockAlignDir

                        If TheTextFormatParam(8).BlockAlignType = 1 Then
                            AdjustValue = -0.5 * PartWidth9
                        ElseIf TheTextFormatParam(8).BlockAlignType = 2 Then
                            AdjustValue = -1 * PartWidth9
                        Else
                            AdjustValue = 0.0
                        End If

                        ' Uses Radius_9 before any relative-radius recomputation.
                        AdjustValue = AdjustValue * Radius_1 / Radius_9

                        If TheTextFormatParam(8).UseRelativeRadius = True Then

                            GetRefPartRadiusAndHeight(9, RefPartRadius, RefPartHeight)

                            If TheTextFormatParam(8).DelatRadLocation < 0 Then
                                Radius_9 = RefPartRadius + TheTextFormatParam(8).DelatRadius - 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(8).DelatRadLocation = 0 Then
                                Radius_9 = RefPartRadius + TheTextFormatParam(8).DelatRadius
                            End If

                            If TheTextFormatParam(8).DelatRadLocation > 0 Then
                                Radius_9 = RefPartRadius + TheTextFormatParam(8).DelatRadius + 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(8).DelatThisRadLocation < 0 Then
                                Radius_9 = Radius_9 + 0.5 * PartHigth9
                            End If

                            If TheTextFormatParam(8).DelatThisRadLocation > 0 Then
                                Radius_9 = Radius_9 - 0.5 * PartHigth9
                            End If

                        End If

                        ' Span angle on Radius_9.
                        CopyEdgeAngle = (PartWidth9 / Radius_9)

                        If AlignMth_9 = 0 Or AlignMth_9 = 2 Then
                            TheAngle1 = ThePhase + TheAngleRot - 0.5 * CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * CopyEdgeAngle
                        End If

                        If AlignMth_9 = 1 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot
                        End If

                        If AlignMth_9 = 3 Then
                            TheAngle1 = ThePhase + TheAngleRot
                            TheAngle2 = ThePhase + TheAngleRot + CopyEdgeAngle
                        End If

                        ' Modes 4–6 for part 9 anchor to part 1.
                        If AlignMth_9 = 4 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(8).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(8).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_9 = 5 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - (TextInsertCol * TheTextFormatParam(8).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - (TextInsertCol * TheTextFormatParam(8).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_9 = 6 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(8).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(8).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        ' Angle9ToOne shift for part 9.
                        TheAngle1 = TheAngle1 - Angle9ToOne
                        TheAngle2 = TheAngle2 - Angle9ToOne

                        If Radius_1 < 0 Then
                            ChangeTwoVraible(TheAngle1, TheAngle2)
                        End If

                        ' Merge into angular bounds for part 9.
                        If FindPartCenter(8) = True And DrawPart9 = True Then
                            If TheSortAngle1 > TheAngle1 Then TheSortAngle1 = TheAngle1
                            If TheSortAngle2 < TheAngle2 Then TheSortAngle2 = TheAngle2
                        End If

                        If TotalRadiusOn = True Then
                            Select Case TheTextFormatParam(8).CharDistLocate
                                Case 0, 1
                                    If CInt(TheTextFormatParam(8).TheLineDist(0)) = 1 Then
                                        Radius_9 = Radius_9 - 0.5 * GetValueFromExpression(TheTextFormatParam(8).TheCharHeight(0), 10)
                                    Else
                                        Radius_9 = Radius_9 - 0.5 * GetValueFromExpression(TheTextFormatParam(8).TheCharHeight(0), 10)
                                    End If
                                Case 5, 6
                                    If CInt(TheTextFormatParam(8).TheLineDist(0)) = 1 Then
                                        Radius_9 = Radius_9 + 0.5 * GetValueFromExpression(TheTextFormatParam(8).TheCharHeight(0), 10)
                                    Else
                                        Radius_9 = Radius_9 + 0.5 * GetValueFromExpression(TheTextFormatParam(8).TheCharHeight(0), 10)
                                    End If
                            End Select
                        End If

                        ' Merge into radial bounds for part 9.
                        If FindPartCenter(8) = True And DrawPart9 = True Then
                            If TheRadiusUp < Radius_9 + PartHigth9 * 0.5 Then TheRadiusUp = Radius_9 + PartHigth9 * 0.5
                            If TheRadiusDown > Radius_9 - PartHigth9 * 0.5 Then TheRadiusDown = Radius_9 - PartHigth9 * 0.5
                        End If

                        Angle_9 = 0.5 * (TheAngle1 + TheAngle2)
                        Angle_9_Delat = Abs(TheAngle2 - TheAngle1)

                    End If

                    ' Part 10 block, same steps with TheTextFormatParam(9),
                    ' GetRefPartRadiusAndHeight(10), FindPartCenter(9) and Angle10ToOne.
                    If NowRTBox_Text_10 <> "" Then

                        TextInsertCol = TheTextFormatParam(9).BlockAlignDir

                        If TheTextFormatParam(9).BlockAlignType = 1 Then
                            AdjustValue = -0.5 * PartWidth10
                        ElseIf TheTextFormatParam(9).BlockAlignType = 2 Then
                            AdjustValue = -1 * PartWidth10
                        Else
                            AdjustValue = 0.0
                        End If

                        ' Uses Radius_10 before any relative-radius recomputation.
                        AdjustValue = AdjustValue * Radius_1 / Radius_10

                        If TheTextFormatParam(9).UseRelativeRadius = True Then

                            GetRefPartRadiusAndHeight(10, RefPartRadius, RefPartHeight)

                            If TheTextFormatParam(9).DelatRadLocation < 0 Then
                                Radius_10 = RefPartRadius + TheTextFormatParam(9).DelatRadius - 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(9).DelatRadLocation = 0 Then
                                Radius_10 = RefPartRadius + TheTextFormatParam(9).DelatRadius
                            End If

                            If TheTextFormatParam(9).DelatRadLocation > 0 Then
                                Radius_10 = RefPartRadius + TheTextFormatParam(9).DelatRadius + 0.5 * RefPartHeight
                            End If

                            If TheTextFormatParam(9).DelatThisRadLocation < 0 Then
                                Radius_10 = Radius_10 + 0.5 * PartHigth10
                            End If

                            If TheTextFormatParam(9).DelatThisRadLocation > 0 Then
                                Radius_10 = Radius_10 - 0.5 * PartHigth10
                            End If

                        End If

                        ' Span angle on Radius_10.
                        CopyEdgeAngle = (PartWidth10 / Radius_10)

                        If AlignMth_10 = 0 Or AlignMth_10 = 2 Then
                            TheAngle1 = ThePhase + TheAngleRot - 0.5 * CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * CopyEdgeAngle
                        End If

                        If AlignMth_10 = 1 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle
                            TheAngle2 = ThePhase + TheAngleRot
                        End If

                        If AlignMth_10 = 3 Then
                            TheAngle1 = ThePhase + TheAngleRot
                            TheAngle2 = ThePhase + TheAngleRot + CopyEdgeAngle
                        End If

                        ' Modes 4–6 for part 10 anchor to part 1.
                        If AlignMth_10 = 4 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(9).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot + 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(9).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_10 = 5 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - (TextInsertCol * TheTextFormatParam(9).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - (TextInsertCol * TheTextFormatParam(9).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        If AlignMth_10 = 6 Then
                            TheAngle1 = ThePhase + TheAngleRot - CopyEdgeAngle - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(9).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                            TheAngle2 = ThePhase + TheAngleRot - 0.5 * PartWidth1 / Radius_1 - (TextInsertCol * TheTextFormatParam(9).BlockOffsetStructDst + AdjustValue + Block_Offset_AddValue_Temp) / Radius_1
                        End If

                        ' Angle10ToOne shift for part 10.
                        TheAngle1 = TheAngle1 - Angle10ToOne
                        TheAngle2 = TheAngle2 - Angle10ToOne


                        If Radius_1 < 0 Then
                            ChangeTwoVraible(TheAngle1, TheAngle2)
                        End If

                        ' Merge into angular bounds for part 10.
                        If FindPartCenter(9) = True And DrawPart10 = True Then
                            If TheSortAngle1 > TheAngle1 Then TheSortAngle1 = TheAngle1
                            If TheSortAngle2 < TheAngle2 Then TheSortAngle2 = TheAngle2
                        End If

                        If TotalRadiusOn = True Then
                            Select Case TheTextFormatParam(9).CharDistLocate
                                Case 0, 1
                                    If CInt(TheTextFormatParam(9).TheLineDist(0)) = 1 Then
                                        Radius_10 = Radius_10 - 0.5 * GetValueFromExpression(TheTextFormatParam(9).TheCharHeight(0), 10)
                                    Else
                                        Radius_10 = Radius_10 - 0.5 * GetValueFromExpression(TheTextFormatParam(9).TheCharHeight(0), 10)
                                    End If
                                Case 5, 6
                                    If CInt(TheTextFormatParam(9).TheLineDist(0)) = 1 Then
                                        Radius_10 = Radius_10 + 0.5 * GetValueFromExpression(TheTextFormatParam(9).TheCharHeight(0), 10)
                                    Else
                                        Radius_10 = Radius_10 + 0.5 * GetValueFromExpression(TheTextFormatParam(9).TheCharHeight(0), 10)
                                    End If
                            End Select
                        End If

                        ' Merge into radial bounds for part 10, the last part that can grow the
                        ' envelope.
                        If FindPartCenter(9) = True And DrawPart10 = True Then
                            If TheRadiusUp < Radius_10 + PartHigth10 * 0.5 Then TheRadiusUp = Radius_10 + PartHigth10 * 0.5
                            If TheRadiusDown > Radius_10 - PartHigth10 * 0.5 Then TheRadiusDown = Radius_10 - PartHigth10 * 0.5
                        End If

                        Angle_10 = 0.5 * (TheAngle1 + TheAngle2)
                        Angle_10_Delat = Abs(TheAngle2 - TheAngle1)

                    End If

                    ' Radius_0 is the middle of the merged radial band, e.g. bounds 55 and 35 give
                    ' 45 and a TotalPartHeight of 20.
                    Radius_0 = 0.5 * (TheRadiusUp + TheRadiusDown)

                    Radius_Max = TheRadiusUp
                    Radius_Min = TheRadiusDown

                    TotalPartHeight = Abs(TheRadiusUp - TheRadiusDown)

                    ' The middle of the merged angular bounds becomes TotalRotAngle, which the
                    ' Finally block converts to degrees for TextBox_TotalAngle.
                    TheTotalRotAngle = 0.5 * (TheSortAngle1 + TheSortAngle2)
                    TotalRotAngle = TheTotalRotAngle

                    ' Rotation only, without phase; with TotalRotAngleOn the value typed in
                    ' TextBox_TotalAngle replaces it for the A0 expression.
                    LocationRotAngle_Ini = 0.017453292519943295 * Val(TextBox_RotAngle.Text)
                    LocationTransLineTextAngle = LocationRotAngle_Ini

                    If TotalRotAngleOn = True Then
                        LocationTransLineTextAngle = 0.017453292519943295 * Val(TextBox_TotalAngle.Text)
                    End If

                    '半径扩展计算式
                    Try
                        ' Each radius is pushed into an NX expression by name; an exception on any
                        ' one skips the rest of the group and is ignored, so R0–R10 can be left
                        ' partly updated.
                        gate.ufSess.Modl.EditExp("R0=" & Radius_0.ToString)
                        gate.ufSess.Modl.EditExp("R1=" & Radius_1.ToString)
                        gate.ufSess.Modl.EditExp("R2=" & Radius_2.ToString)
                        gate.ufSess.Modl.EditExp("R3=" & Radius_3.ToString)
                        gate.ufSess.Modl.EditExp("R4=" & Radius_4.ToString)
                        gate.ufSess.Modl.EditExp("R5=" & Radius_5.ToString)
                        gate.ufSess.Modl.EditExp("R6=" & Radius_6.ToString)
                        gate.ufSess.Modl.EditExp("R7=" & Radius_7.ToString)
                        gate.ufSess.Modl.EditExp("R8=" & Radius_8.ToString)
                        gate.ufSess.Modl.EditExp("R9=" & Radius_9.ToString)
                        gate.ufSess.Modl.EditExp("R10=" & Radius_10.ToString)
                    Catch ex As Exception

                    End Try

                    '角度扩展计算式
                    Try
                        ' A0 is the text angle plus phase in degrees. Each An is the reference
                        ' direction minus that part's midpoint in degrees, e.g. reference 0.5236
                        ' and Angle_2 0.4236 give about 5.73.
                        gate.ufSess.Modl.EditExp("A0=" & ((LocationTransLineTextAngle + ThePhase) * RadianToDegree).ToString)
                        gate.ufSess.Modl.EditExp("A1=" & (RadianToDegree * (TheAngleRot + ThePhase - Angle_1)).ToString)
                        gate.ufSess.Modl.EditExp("A2=" & (RadianToDegree * (TheAngleRot + ThePhase - Angle_2)).ToString)
                        gate.ufSess.Modl.EditExp("A3=" & (RadianToDegree * (TheAngleRot + ThePhase - Angle_3)).ToString)
                        gate.ufSess.Modl.EditExp("A4=" & (RadianToDegree * (TheAngleRot + ThePhase - Angle_4)).ToString)
                        gate.ufSess.Modl.EditExp("A5=" & (RadianToDegree * (TheAngleRot + ThePhase - Angle_5)).ToString)
                        gate.ufSess.Modl.EditExp("A6=" & (RadianToDegree * (TheAngleRot + ThePhase - Angle_6)).ToString)
                        gate.ufSess.Modl.EditExp("A7=" & (RadianToDegree * (TheAngleRot + ThePhase - Angle_7)).ToString)
                        gate.ufSess.Modl.EditExp("A8=" & (RadianToDegree * (TheAngleRot + ThePhase - Angle_8)).ToString)
                        gate.ufSess.Modl.EditExp("A9=" & (RadianToDegree * (TheAngleRot + ThePhase - Angle_9)).ToString)
                        gate.ufSess.Modl.EditExp("A10=" & (RadianToDegree * (TheAngleRot + ThePhase - Angle_10)).ToString)
                    Catch ex As Exception

                    End Try

                    Try
                        ' Each PLn is the arc length on Radius_0 from the part's midpoint to the
                        ' reference direction, e.g. 45 * 0.1 = 4.5. Parts with empty text use
                        ' whatever Angle_n they held before.
                        PL_ArcLenght(0) = Radius_0 * (TheAngleRot + ThePhase - Angle_1)
                        PL_ArcLenght(1) = Radius_0 * (TheAngleRot + ThePhase - Angle_2)
                        PL_ArcLenght(2) = Radius_0 * (TheAngleRot + ThePhase - Angle_3)
                        PL_ArcLenght(3) = Radius_0 * (TheAngleRot + ThePhase - Angle_4)
                        PL_ArcLenght(4) = Radius_0 * (TheAngleRot + ThePhase - Angle_5)
                        PL_ArcLenght(5) = Radius_0 * (TheAngleRot + ThePhase - Angle_6)
                        PL_ArcLenght(6) = Radius_0 * (TheAngleRot + ThePhase - Angle_7)
                        PL_ArcLenght(7) = Radius_0 * (TheAngleRot + ThePhase - Angle_8)
                        PL_ArcLenght(8) = Radius_0 * (TheAngleRot + ThePhase - Angle_9)
                        PL_ArcLenght(9) = Radius_0 * (TheAngleRot + ThePhase - Angle_10)

                        gate.ufSess.Modl.EditExp("PL1=" & PL_ArcLenght(0).ToString)
                        gate.ufSess.Modl.EditExp("PL2=" & PL_ArcLenght(1).ToString)
                        gate.ufSess.Modl.EditExp("PL3=" & PL_ArcLenght(2).ToString)
                        gate.ufSess.Modl.EditExp("PL4=" & PL_ArcLenght(3).ToString)
                        gate.ufSess.Modl.EditExp("PL5=" & PL_ArcLenght(4).ToString)
                        gate.ufSess.Modl.EditExp("PL6=" & PL_ArcLenght(5).ToString)
                        gate.ufSess.Modl.EditExp("PL7=" & PL_ArcLenght(6).ToString)
                        gate.ufSess.Modl.EditExp("PL8=" & PL_ArcLenght(7).ToString)
                        gate.ufSess.Modl.EditExp("PL9=" & PL_ArcLenght(8).ToString)
                        gate.ufSess.Modl.EditExp("PL10=" & PL_ArcLenght(9).ToString)
                    Catch ex As Exception

                    End Try


                    ' '产生中心汉字和局部汉字，用于NX下的CAM
                    HZK_Data_All.CenterRadius = Radius_0
                    ' Each local data set gets its part radius, which at this point already
                    ' includes any TotalRadiusOn character-height shift for parts 2–10.
                    HZK_Data_Local(0).CenterRadius = Radius_1
                    HZK_Data_Local(1).CenterRadius = Radius_2
                    HZK_Data_Local(2).CenterRadius = Radius_3
                    HZK_Data_Local(3).CenterRadius = Radius_4
                    HZK_Data_Local(4).CenterRadius = Radius_5
                    HZK_Data_Local(5).CenterRadius = Radius_6
                    HZK_Data_Local(6).CenterRadius = Radius_7
                    HZK_Data_Local(7).CenterRadius = Radius_8
                    HZK_Data_Local(8).CenterRadius = Radius_9
                    HZK_Data_Local(9).CenterRadius = Radius_10

                    ' Inferred as Boolean; the normal pass passes it as is and the wrap pass
                    ' passes its negation.
                    Dim UseAbsWCS = True
                    Dim nn As Integer
                    Dim TheRadius, AngleRotArc As Double

                    ' With wrapping on, two reference curves are built first; if both tags come
                    ' back 0 the user is warned and wrapping is turned off, so the wrap pass below
                    ' is skipped.
                    If gate.StartWidthWrap = True Then

                        CreateTwoBaseRefCurveAuto(WrapAutoBaseRadValue, MaxSplineDivLengthOfCurve, RotCenterPoint)
                        If OutSideRefCurveTag = 0 And InSideRefCurveTag = 0 Then
                            MsgBox("基准半径不正确，无法贴合文字！", vbMsgBoxSetForeground + vbCritical, "提示")
                            gate.StartWidthWrap = False
                        End If

                    End If

                    ' Length of the merged angular span measured on Radius_0, e.g. 0.8 rad on 45
                    ' gives 36; pushed to L0 with the band height as H0.
                    TheAllTextLen = (TheSortAngle2 - TheSortAngle1) * Radius_0

                    Try
                        gate.ufSess.Modl.EditExp("L0=" & TheAllTextLen.ToString)
                        gate.ufSess.Modl.EditExp("H0=" & TotalPartHeight.ToString)
                    Catch ex As Exception

                    End Try


                    ' For line drawing, the envelope center's offset from the typed rotation is
                    ' measured in degrees and folded once into the range -180 to 180, e.g. 350
                    ' becomes -10.
                    If DrawTextToLine = True Then

                        Dim USERangel As Double

                        USERangel = Val(TextBox_RotAngle.Text)

                        Dim TempRadAngle As Double = RadianToDegree * (TotalRotAngle - ThePhase) - USERangel

                        If TempRadAngle > 180 Then TempRadAngle = TempRadAngle - 360
                        If TempRadAngle < -180 Then TempRadAngle = TempRadAngle + 360

                        If TotalRadiusOn = True Then
                            ' The line midpoint sits at minus the arc length of that offset on
                            ' Radius_0 (or Radius_1 without TotalRadiusOn), e.g. -10° on 45 gives
                            ' 7.85.
                            TheDrawTextLineMidPoint_X = -Radius_0 * TempRadAngle * PiDivBy180
                        Else
                            TheDrawTextLineMidPoint_X = -Radius_1 * TempRadAngle * PiDivBy180
                        End If

                    End If

                    ' Resets the list to an empty 1000-slot array (0 to 999), discarding any names
                    ' from the previous update.
                    HzkIndexForAcad = -1
                    ReDim HzkNameForAcad(999)

                    ' The whole-text outline is drawn when the checkbox, profile-only drawing or
                    ' current-box-only drawing is on, and only for arc or line text.
                    If (ThisChk_HZK_Checked = True Or DrawOnlyUsePartProfile = True Or gate.StartOnlyDrawCurrentBox = True) Then
                        If (DrawTextToArc = True Or DrawTextToLine = True) Then

                            HZK_Data_All.CenterRadius = Radius_0
                            ' Recomputed here so it uses CenterRadius, which equals Radius_0 at
                            ' this point.
                            TheAllTextLen = (TheSortAngle2 - TheSortAngle1) * HZK_Data_All.CenterRadius

                            If HZK_Data_All.AutoHZK = True Or DrawOnlyUsePartProfile = True Then

                                ' Automatic sizing makes the outline the radial band plus
                                ' AutoHZK_RadiusAdd on each side. The length adds
                                ' AutoHZK_CenLenAdd at both ends, signed by Radius_1, so a
                                ' negative radius shortens it.
                                HZK_Data_All.Width = TheRadiusUp - TheRadiusDown + 2 * HZK_Data_All.AutoHZK_RadiusAdd
                                HZK_Data_All.ArcLengthOfCenLine = TheAllTextLen + 2 * Sign(Radius_1) * HZK_Data_All.AutoHZK_CenLenAdd

                            End If

                            ' Converts an arc-length step into degrees on CenterRadius plus
                            ' RadiusDelat (the constant is 180/pi), e.g. 5 on 50 gives about 5.73.
                            If HZK_Data_All.UseArcLenDelat = True Then HZK_Data_All.AngleDelat = 57.29577951308232 * GetValueFromExpression(HZK_Data_All.ArcLenDelat, 0) / (HZK_Data_All.CenterRadius + GetValueFromExpression(HZK_Data_All.RadiusDelat, 0))

                            ' One outline per array copy; ArcArrayNum of 0 or less draws none.
                            ' Copy nn is rotated by nn*ArcArrayLen/Radius_0 radians from the
                            ' envelope center.
                            For nn = 0 To HZK_Data_All.ArcArrayNum - 1

                                TheRadius = Radius_0
                                AngleRotArc = TheTotalRotAngle + nn * HZK_Data_All.ArcArrayLen / Radius_0

                                ' The real outline routine is forced for profile-only and
                                ' current-box-only drawing even when VirtualHzk asks for the
                                ' virtual one.
                                If HZK_Data_All.VirtualHzk = 0 Or DrawOnlyUsePartProfile = True Or gate.StartOnlyDrawCurrentBox = True Then
                                    DrawHZK_ForNX(HZK_Data_All, RotCenterPoint, AngleRotArc, TheRadius, UseAbsWCS, False, 0, Line_ArcTag)
                                Else
                                    DrawVirtualHZK_ForNX(HZK_Data_All, RotCenterPoint, AngleRotArc, TheRadius, UseAbsWCS, False)
                                End If

                            Next

                        End If
                    End If

                    ' Each part's local outline uses its midpoint angle, final radius, width,
                    ' height and span; the last argument runs 1–10 here and 21–30 in the wrap
                    ' pass.
                    If Hzk_01_ToDraw = True Then
                        CreatLocalHZK(HZK_Data_Local(0), Angle_1, Radius_1, PartWidth1, PartHigth1, _
                    RotCenterPoint, Angle_1_Delat, UseAbsWCS, False, 1)
                    End If

                    If Hzk_02_ToDraw = True Then
                        CreatLocalHZK(HZK_Data_Local(1), Angle_2, Radius_2, PartWidth2, PartHigth2, _
                    RotCenterPoint, Angle_2_Delat, UseAbsWCS, False, 2)
                    End If

                    If Hzk_03_ToDraw = True Then
                        CreatLocalHZK(HZK_Data_Local(2), Angle_3, Radius_3, PartWidth3, PartHigth3, _
                    RotCenterPoint, Angle_3_Delat, UseAbsWCS, False, 3)
                    End If

                    If Hzk_04_ToDraw = True Then
                        CreatLocalHZK(HZK_Data_Local(3), Angle_4, Radius_4, PartWidth4, PartHigth4, _
                    RotCenterPoint, Angle_4_Delat, UseAbsWCS, False, 4)
                    End If


                    If Hzk_05_ToDraw = True Then
                        CreatLocalHZK(HZK_Data_Local(4), Angle_5, Radius_5, PartWidth5, PartHigth5, _
                    RotCenterPoint, Angle_5_Delat, UseAbsWCS, False, 5)
                    End If

                    If Hzk_06_ToDraw = True Then
                        CreatLocalHZK(HZK_Data_Local(5), Angle_6, Radius_6, PartWidth6, PartHigth6, _
                    RotCenterPoint, Angle_6_Delat, UseAbsWCS, False, 6)
                    End If

                    If Hzk_07_ToDraw = True Then
                        CreatLocalHZK(HZK_Data_Local(6), Angle_7, Radius_7, PartWidth7, PartHigth7, _
                    RotCenterPoint, Angle_7_Delat, UseAbsWCS, False, 7)
                    End If


                    If Hzk_08_ToDraw = True Then
                        CreatLocalHZK(HZK_Data_Local(7), Angle_8, Radius_8, PartWidth8, PartHigth8, _
                    RotCenterPoint, Angle_8_Delat, UseAbsWCS, False, 8)
                    End If


                    If Hzk_09_ToDraw = True Then
                        CreatLocalHZK(HZK_Data_Local(8), Angle_9, Radius_9, PartWidth9, PartHigth9, _
                    RotCenterPoint, Angle_9_Delat, UseAbsWCS, False, 9)
                    End If


                    If Hzk_10_ToDraw = True Then
                        CreatLocalHZK(HZK_Data_Local(9), Angle_10, Radius_10, PartWidth10, PartHigth10, _
                    RotCenterPoint, Angle_10_Delat, UseAbsWCS, False, 10)
                    End If


                    ' The wrap pass repeats the outlines about a wrap center, only when wrapping
                    ' survived the reference-curve check, a wrap option is set, and profile-only
                    ' drawing is off.
                    If gate.StartWidthWrap = True And WrapAutoTextOption <> 0 And DrawOnlyUsePartProfile = False Then
                        '使用绝对坐标系
                        Dim TempWrapCenter(2) As Double
                        Dim TheAbsRadius As Double

                        ' The wrap center is RotCenterPoint raised by WrapAutoProjZValue along Z.
                        TempWrapCenter(0) = RotCenterPoint(0)
                        TempWrapCenter(1) = RotCenterPoint(1)
                        TempWrapCenter(2) = RotCenterPoint(2) + WrapAutoProjZValue

                        ' Every radius, including those of parts with empty text, is converted
                        ' through CreateTransScaleOneRadAuto with the same tolerance, center and
                        ' base radius.
                        TheAbsRadius = CreateTransScaleOneRadAuto(TheUsedLineTolearnce, RotCenterPoint, WrapAutoBaseRadValue, Radius_0)
                        Dim TheAbsRadius_1 As Double = CreateTransScaleOneRadAuto(TheUsedLineTolearnce, RotCenterPoint, WrapAutoBaseRadValue, Radius_1)
                        Dim TheAbsRadius_2 As Double = CreateTransScaleOneRadAuto(TheUsedLineTolearnce, RotCenterPoint, WrapAutoBaseRadValue, Radius_2)
                        Dim TheAbsRadius_3 As Double = CreateTransScaleOneRadAuto(TheUsedLineTolearnce, RotCenterPoint, WrapAutoBaseRadValue, Radius_3)
                        Dim TheAbsRadius_4 As Double = CreateTransScaleOneRadAuto(TheUsedLineTolearnce, RotCenterPoint, WrapAutoBaseRadValue, Radius_4)
                        Dim TheAbsRadius_5 As Double = CreateTransScaleOneRadAuto(TheUsedLineTolearnce, RotCenterPoint, WrapAutoBaseRadValue, Radius_5)
                        Dim TheAbsRadius_6 As Double = CreateTransScaleOneRadAuto(TheUsedLineTolearnce, RotCenterPoint, WrapAutoBaseRadValue, Radius_6)
                        Dim TheAbsRadius_7 As Double = CreateTransScaleOneRadAuto(TheUsedLineTolearnce, RotCenterPoint, WrapAutoBaseRadValue, Radius_7)
                        Dim TheAbsRadius_8 As Double = CreateTransScaleOneRadAuto(TheUsedLineTolearnce, RotCenterPoint, WrapAutoBaseRadValue, Radius_8)
                        Dim TheAbsRadius_9 As Double = CreateTransScaleOneRadAuto(TheUsedLineTolearnce, RotCenterPoint, WrapAutoBaseRadValue, Radius_9)
                        Dim TheAbsRadius_10 As Double = CreateTransScaleOneRadAuto(TheUsedLineTolearnce, RotCenterPoint, WrapAutoBaseRadValue, Radius_10)


                        ' This pass needs the checkbox itself and ignores the profile-only and
                        ' current-box-only switches that also trigger the normal pass.
                        If (ThisChk_HZK_Checked = True) And (DrawTextToArc = True Or DrawTextToLine = True) Then

                            HZK_Data_All.CenterRadius = TheAbsRadius
                            TheAllTextLen = (TheSortAngle2 - TheSortAngle1) * HZK_Data_All.CenterRadius

                            If HZK_Data_All.AutoHZK = True Or DrawOnlyUsePartProfile = True Then

                                HZK_Data_All.Width = TheRadiusUp - TheRadiusDown + 2 * HZK_Data_All.AutoHZK_RadiusAdd
                                ' Unlike the normal pass, the end padding here is added without
                                ' the sign of Radius_1.
                                HZK_Data_All.ArcLengthOfCenLine = (TheSortAngle2 - TheSortAngle1) * HZK_Data_All.CenterRadius + 2 * HZK_Data_All.AutoHZK_CenLenAdd

                            End If

                            ' Same degree conversion as the normal pass, now on the converted
                            ' radius.
                            If HZK_Data_All.UseArcLenDelat = True Then HZK_Data_All.AngleDelat = 57.29577951308232 * GetValueFromExpression(HZK_Data_All.ArcLenDelat, 0) / (HZK_Data_All.CenterRadius + GetValueFromExpression(HZK_Data_All.RadiusDelat, 0))

                            For nn = 0 To HZK_Data_All.ArcArrayNum - 1

                                TheRadius = TheAbsRadius
                                ' Array copies are spaced on the converted radius, so the same
                                ' ArcArrayLen gives a different angle than in the normal pass.
                                AngleRotArc = TheTotalRotAngle + nn * HZK_Data_All.ArcArrayLen / TheAbsRadius

                                If HZK_Data_All.VirtualHzk = 0 Then
                                    ' Here only VirtualHzk decides between the real and virtual
                                    ' routine, and the last two arguments mark the wrap pass
                                    ' (True, 20).
                                    DrawHZK_ForNX(HZK_Data_All, TempWrapCenter, AngleRotArc, TheRadius, Not (UseAbsWCS), True, 20, Line_ArcTag)
                                Else
                                    DrawVirtualHZK_ForNX(HZK_Data_All, TempWrapCenter, AngleRotArc, TheRadius, Not (UseAbsWCS), True)
                                End If

                            Next

                        End If

                        If Hzk_01_ToDraw = True Then
                            ' Local outlines in the wrap pass use the converted radii, the wrap
                            ' center and the opposite WCS flag.
                            CreatLocalHZK(HZK_Data_Local(0), Angle_1, TheAbsRadius_1, PartWidth1, PartHigth1, TempWrapCenter, Angle_1_Delat, Not (UseAbsWCS), True, 21)
                        End If
                        If Hzk_02_ToDraw = True Then
                            CreatLocalHZK(HZK_Data_Local(1), Angle_2, TheAbsRadius_2, PartWidth2, PartHigth2, TempWrapCenter, Angle_2_Delat, Not (UseAbsWCS), True, 22)
                        End If
                        If Hzk_03_ToDraw = True Then
                            CreatLocalHZK(HZK_Data_Local(2), Angle_3, TheAbsRadius_3, PartWidth3, PartHigth3, TempWrapCenter, Angle_3_Delat, Not (UseAbsWCS), True, 23)
                        End If
                        If Hzk_04_ToDraw = True Then
                            CreatLocalHZK(HZK_Data_Local(3), Angle_4, TheAbsRadius_4, PartWidth4, PartHigth4, TempWrapCenter, Angle_4_Delat, Not (UseAbsWCS), True, 24)
                        End If
                        If Hzk_05_ToDraw = True Then
                            CreatLocalHZK(HZK_Data_Local(4), Angle_5, TheAbsRadius_5, PartWidth5, PartHigth5, TempWrapCenter, Angle_5_Delat, Not (UseAbsWCS), True, 25)
                        End If
                        If Hzk_06_ToDraw = True Then
                            CreatLocalHZK(HZK_Data_Local(5), Angle_6, TheAbsRadius_6, PartWidth6, PartHigth6, TempWrapCenter, Angle_6_Delat, Not (UseAbsWCS), True, 26)
                        End If
                        If Hzk_07_ToDraw = True Then
                            CreatLocalHZK(HZK_Data_Local(6), Angle_7, TheAbsRadius_7, PartWidth7, PartHigth7, TempWrapCenter, Angle_7_Delat, Not (UseAbsWCS), True, 27)
                        End If
                        If Hzk_08_ToDraw = True Then
                            CreatLocalHZK(HZK_Data_Local(7), Angle_8, TheAbsRadius_8, PartWidth8, PartHigth8, TempWrapCenter, Angle_8_Delat, Not (UseAbsWCS), True, 28)
                        End If
                        If Hzk_09_ToDraw = True Then
                            CreatLocalHZK(HZK_Data_Local(8), Angle_9, TheAbsRadius_9, PartWidth9, PartHigth9, TempWrapCenter, Angle_9_Delat, Not (UseAbsWCS), True, 29)
                        End If
                        If Hzk_10_ToDraw = True Then
                            CreatLocalHZK(HZK_Data_Local(9), Angle_10, TheAbsRadius_10, PartWidth10, PartHigth10, TempWrapCenter, Angle_10_Delat, Not (UseAbsWCS), True, 30)
                        End If

                    End If

                    ' Center geometry is built when requested, or automatically for profile-only
                    ' drawing with a negative Radius_1.
                    If DrawPartOneCenterLine = True Or (DrawOnlyUsePartProfile = True And Radius_1 < 0) Then
                        ' The center arc is made for arc text or flat line text; otherwise
                        ' VerLineAngle is forced to 90 degrees below.
                        If DrawTextToArc = True Or (DrawTextToLine = True And DrawTextToCylinder = False) Then

                            ' An empty or reversed part-1 span (e.g. both ends 0.5 rad) is opened
                            ' by 0.2° on each side before the extension is added.
                            If TheBottomAngle1 >= TheBottomAngle2 Then
                                TheBottomAngle1 = TheBottomAngle1 - 0.2 * PI / 180.0
                                TheBottomAngle2 = TheBottomAngle2 + 0.2 * PI / 180.0
                            End If

                            ' Cylinder-line drawing with TotalRadiusOn draws the arc on Radius_0,
                            ' lifted by Radius_1 - Radius_0 along Z; every other case draws it
                            ' flat on Radius_1 at the center's Z.
                            If DrawTextToLine = True And DrawTextToCylinder = True And TotalRadiusOn = True Then

                                ' The extension is an arc length, so dividing by the radius gives
                                ' the angle added at each end.
                                TheBottomAngle1 = TheBottomAngle1 - TheLocateCenterLineExten / Radius_0
                                TheBottomAngle2 = TheBottomAngle2 + TheLocateCenterLineExten / Radius_0

                                PointLine(0) = RotCenterPoint(0) + Radius_0 * Cos(TheBottomAngle1)
                                PointLine(1) = RotCenterPoint(1) + Radius_0 * Sin(TheBottomAngle1)
                                PointLine(2) = RotCenterPoint(2) + Radius_1 - Radius_0

                                ' Reuses the local mid-angle variable after all outline loops have
                                ' read it; TotalRotAngle is not touched.
                                TheTotalRotAngle = 0.5 * (TheBottomAngle1 + TheBottomAngle2)

                                PointMiddle(0) = RotCenterPoint(0) + Radius_0 * Cos(TheTotalRotAngle)
                                PointMiddle(1) = RotCenterPoint(1) + Radius_0 * Sin(TheTotalRotAngle)
                                PointMiddle(2) = RotCenterPoint(2) + Radius_1 - Radius_0

                                PointArc(0) = RotCenterPoint(0) + Radius_0 * Cos(TheBottomAngle2)
                                PointArc(1) = RotCenterPoint(1) + Radius_0 * Sin(TheBottomAngle2)
                                PointArc(2) = RotCenterPoint(2) + Radius_1 - Radius_0
                            Else
                                TheBottomAngle1 = TheBottomAngle1 - TheLocateCenterLineExten / Radius_1
                                TheBottomAngle2 = TheBottomAngle2 + TheLocateCenterLineExten / Radius_1

                                PointLine(0) = RotCenterPoint(0) + Radius_1 * Cos(TheBottomAngle1)
                                PointLine(1) = RotCenterPoint(1) + Radius_1 * Sin(TheBottomAngle1)
                                PointLine(2) = RotCenterPoint(2)

                                TheTotalRotAngle = 0.5 * (TheBottomAngle1 + TheBottomAngle2)

                                PointMiddle(0) = RotCenterPoint(0) + Radius_1 * Cos(TheTotalRotAngle)
                                PointMiddle(1) = RotCenterPoint(1) + Radius_1 * Sin(TheTotalRotAngle)
                                PointMiddle(2) = RotCenterPoint(2)

                                PointArc(0) = RotCenterPoint(0) + Radius_1 * Cos(TheBottomAngle2)
                                PointArc(1) = RotCenterPoint(1) + Radius_1 * Sin(TheBottomAngle2)
                                PointArc(2) = RotCenterPoint(2)
                            End If


                            '-----------------------------
                            TheArcBeginPositionVertical(0) = PointLine(0)
                            ' Each of the three points is converted in turn through the same
                            ' scratch arrays, so the order of copy, map and copy-back must be
                            ' kept.
                            TheArcBeginPositionVertical(1) = PointLine(1)
                            TheArcBeginPositionVertical(2) = PointLine(2)

                            ' Converts the point from The_Wcs_Csys_Const to The_Acs_Csys_Const
                            ' before the arc is created.
                            gate.ufSess.Csys.MapPoint(The_Wcs_Csys_Const,
                                                    TheArcBeginPositionVertical,
                                                    The_Acs_Csys_Const,
                                                    TheArcBeginPositionVertical_01)

                            PointLine(0) = TheArcBeginPositionVertical_01(0)
                            PointLine(1) = TheArcBeginPositionVertical_01(1)
                            PointLine(2) = TheArcBeginPositionVertical_01(2)

                            TheArcBeginPositionVertical(0) = PointMiddle(0)
                            TheArcBeginPositionVertical(1) = PointMiddle(1)
                            TheArcBeginPositionVertical(2) = PointMiddle(2)

                            gate.ufSess.Csys.MapPoint(The_Wcs_Csys_Const,
                                                        TheArcBeginPositionVertical,
                                                        The_Acs_Csys_Const,
                                                        TheArcBeginPositionVertical_01)

                            PointMiddle(0) = TheArcBeginPositionVertical_01(0)
                            PointMiddle(1) = TheArcBeginPositionVertical_01(1)
                            PointMiddle(2) = TheArcBeginPositionVertical_01(2)

                            TheArcBeginPositionVertical(0) = PointArc(0)
                            TheArcBeginPositionVertical(1) = PointArc(1)
                            TheArcBeginPositionVertical(2) = PointArc(2)

                            gate.ufSess.Csys.MapPoint(The_Wcs_Csys_Const,
                                                    TheArcBeginPositionVertical,
                                                    The_Acs_Csys_Const,
                                                    TheArcBeginPositionVertical_01)

                            PointArc(0) = TheArcBeginPositionVertical_01(0)
                            PointArc(1) = TheArcBeginPositionVertical_01(1)
                            PointArc(2) = TheArcBeginPositionVertical_01(2)

                            ' For a negative Radius_0 the end points are passed in reverse order,
                            ' so the arc runs the other way through the same midpoint.
                            If Radius_0 >= 0 Then
                                gate.ufSess.Curve.CreateArcThru3pts(PointNum, PointLine, PointMiddle, PointArc, ufcurveTag)
                            Else
                                gate.ufSess.Curve.CreateArcThru3pts(PointNum, PointArc, PointMiddle, PointLine, ufcurveTag)
                            End If

                            ' Looks up the new arc as an Arc object to set its attribute and
                            ' display style.
                            Dim theArcCenter As Arc = NXObjectManager.Get(ufcurveTag)

                            ' Tags the arc with part 1's TextRadius as a string attribute named
                            ' "Radius"; the update is deferred with Update.Option.Later.
                            With TheAttribInfo
                                .Title = "Radius"
                                .StringValue = TheTextFormatParam(0).TextRadius.ToString
                            End With
                            theArcCenter.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                            theArcCenter.LineFont = DisplayableObject.ObjectFont.Centerline
                            theArcCenter.LineWidth = DisplayableObject.ObjectWidth.Thin

                            Dim TheWcsTag, TheWcsWithSketchTag As Tag
                            ' Reads the current WCS and stores its origin in
                            ' gate.TheArcTextWcsOri, alongside the arc tag stored next.
                            gate.ufSess.Csys.AskWcs(TheWcsTag)

                            gate.ufSess.Csys.AskCsysInfo(TheWcsTag, TheWcsWithSketchTag, gate.TheArcTextWcsOri)

                            gate.TheArcText_ArcTag = ufcurveTag

                            ' Adds the arc to the list of curves made by this update; the array is
                            ' only grown with ReDim Preserve once the count passes CurveBoundary.
                            ugCurveNum = ugCurveNum + 1

                            If ugCurveNum > CurveBoundary Then
                                ReDim Preserve ugCurve(ugCurveNum)
                            End If

                            ugCurve(ugCurveNum) = ufcurveTag

                            gate.ufSess.Obj.SetColor(ufcurveTag, TheCenterLineColor)

                            gate.ufSess.Obj.SetLayer(ufcurveTag, ObjLayer)

                            ' The first curve recorded in this update (index 0) gets the extra
                            ' "____" suffix in its name; later ones do not.
                            If ugCurveNum = 0 Then
                                gate.ufSess.Obj.SetName(ufcurveTag, gate.TheStartTimeStr & "CENTER_ARC" & "____")
                            Else
                                gate.ufSess.Obj.SetName(ufcurveTag, gate.TheStartTimeStr & "CENTER_ARC")
                            End If

                            ' Kept apart from ugCurve so other code can find the center arc
                            ' directly.
                            TheTextCenterArcTag = ufcurveTag

                        Else
                            ' 0.25*PI twice is PI/2, so the center line below points along 90
                            ' degrees when no arc was drawn.
                            VerLineAngle = 0.25 * PI + 0.25 * PI

                        End If

                        '创建一组垂直于转动轴的直线
                        If Not (DrawTextToLine = True And DrawTextToCylinder = False) Then

                            '1. 创建第一条垂直线段
                            Dim LineLength As Double
                            Dim LineLengthOfAbs As Double
                            Dim theMidDis As Double

                            ' For arc or cylinder-line text the line sits out at part 1's radius
                            ' (Radius_0 with cylinder and TotalRadiusOn); otherwise at the center
                            ' point.
                            If DrawTextToArc = True Or (DrawTextToLine = True And DrawTextToCylinder = True) Then '以文字曲线中心点为圆心,
                                LineLength = Radius_1
                                If DrawTextToLine = True And DrawTextToCylinder = True And TotalRadiusOn = True Then
                                    LineLength = Radius_0
                                End If
                            Else
                                LineLength = 0.0
                            End If

                            ' The same half character-height shift as part 1's envelope is applied
                            ' here, but whether or not TotalRadiusOn is set.
                            Select Case TheTextFormatParam(0).CharDistLocate
                                Case 0, 1
                                    LineLength = LineLength - 0.5 * GetValueFromExpression(TheTextFormatParam(0).TheCharHeight(0), 10)

                                Case 5, 6
                                    LineLength = LineLength + 0.5 * GetValueFromExpression(TheTextFormatParam(0).TheCharHeight(0), 10)
                            End Select


                            ' On a cylinder the line runs along Z at a fixed spot in direction
                            ' VerLineAngle, spanning half part 1's height plus the extension each
                            ' way; e.g. height 10 and extension 2 give Z from -7 to +7 about the
                            ' center.
                            If DrawTextToLine = True And DrawTextToCylinder = True Then

                                '1.1 以第一个文字曲线中心点为圆心,
                                LineLengthOfAbs = 0.0
                                ' LineLengthOfAbs is 0 here, so the subtraction does not move the
                                ' point.
                                theMidDis = LineLength * Cos(VerLineAngle) + RotCenterPoint(0) - LineLengthOfAbs
                                ThePublicLine.start_point(0) = theMidDis

                                theMidDis = LineLength * Sin(VerLineAngle) + RotCenterPoint(1) - LineLengthOfAbs
                                ThePublicLine.start_point(1) = theMidDis

                                If TotalRadiusOn = True Then
                                    ' With TotalRadiusOn, both ends are lifted by Radius_1 -
                                    ' Radius_0, matching the lifted center arc.
                                    ThePublicLine.start_point(2) = RotCenterPoint(2) - 0.5 * PartHigth1 - TheLocateCenterLineExten + Radius_1 - Radius_0
                                Else
                                    ThePublicLine.start_point(2) = RotCenterPoint(2) - 0.5 * PartHigth1 - TheLocateCenterLineExten
                                End If

                                TheArcBeginPositionVertical(0) = ThePublicLine.start_point(0)
                                TheArcBeginPositionVertical(1) = ThePublicLine.start_point(1)
                                TheArcBeginPositionVertical(2) = ThePublicLine.start_point(2)

                                '世界绝对到世界相对
                                gate.ufSess.Csys.MapPoint(The_Wcs_Csys_Const, TheArcBeginPositionVertical, The_Acs_Csys_Const, TheArcBeginPositionVertical_01)

                                ThePublicLine.start_point(0) = TheArcBeginPositionVertical_01(0)
                                ThePublicLine.start_point(1) = TheArcBeginPositionVertical_01(1)
                                ThePublicLine.start_point(2) = TheArcBeginPositionVertical_01(2)

                                '1.2 以第一个文字曲线中心点为圆心,
                                LineLengthOfAbs = 0.0
                                theMidDis = LineLength * Cos(VerLineAngle) + RotCenterPoint(0) - LineLengthOfAbs
                                ThePublicLine.end_point(0) = theMidDis

                                theMidDis = LineLength * Sin(VerLineAngle) + RotCenterPoint(1) - LineLengthOfAbs
                                ThePublicLine.end_point(1) = theMidDis

                                If TotalRadiusOn = True Then
                                    ThePublicLine.end_point(2) = RotCenterPoint(2) + 0.5 * PartHigth1 + TheLocateCenterLineExten + Radius_1 - Radius_0
                                Else
                                    ThePublicLine.end_point(2) = RotCenterPoint(2) + 0.5 * PartHigth1 + TheLocateCenterLineExten
                                End If

                                TheArcBeginPositionVertical(0) = ThePublicLine.end_point(0)
                                TheArcBeginPositionVertical(1) = ThePublicLine.end_point(1)
                                TheArcBeginPositionVertical(2) = ThePublicLine.end_point(2)

                                '世界绝对到世界相对
                                gate.ufSess.Csys.MapPoint(The_Wcs_Csys_Const, TheArcBeginPositionVertical, The_Acs_Csys_Const, TheArcBeginPositionVertical_01)

                                ThePublicLine.end_point(0) = TheArcBeginPositionVertical_01(0)
                                ThePublicLine.end_point(1) = TheArcBeginPositionVertical_01(1)
                                ThePublicLine.end_point(2) = TheArcBeginPositionVertical_01(2)

                            Else

                                ' Otherwise the line is radial along VerLineAngle from LineLength
                                ' minus half the height and extension to LineLength plus them,
                                ' e.g. 50, 10 and 2 give 43 to 57.
                                LineLengthOfAbs = 0.5 * PartHigth1
                                theMidDis = (LineLength - LineLengthOfAbs - TheLocateCenterLineExten) * Cos(VerLineAngle) + RotCenterPoint(0)
                                ThePublicLine.start_point(0) = theMidDis
                                theMidDis = (LineLength - LineLengthOfAbs - TheLocateCenterLineExten) * Sin(VerLineAngle) + RotCenterPoint(1)
                                ThePublicLine.start_point(1) = theMidDis
                                ThePublicLine.start_point(2) = RotCenterPoint(2)

                                '世界绝对到世界相对
                                TheArcBeginPositionVertical(0) = ThePublicLine.start_point(0)
                                TheArcBeginPositionVertical(1) = ThePublicLine.start_point(1)
                                TheArcBeginPositionVertical(2) = ThePublicLine.start_point(2)

                                gate.ufSess.Csys.MapPoint(The_Wcs_Csys_Const, TheArcBeginPositionVertical, The_Acs_Csys_Const, TheArcBeginPositionVertical_01)

                                ThePublicLine.start_point(0) = TheArcBeginPositionVertical_01(0)
                                ThePublicLine.start_point(1) = TheArcBeginPositionVertical_01(1)
                                ThePublicLine.start_point(2) = TheArcBeginPositionVertical_01(2)

                                LineLengthOfAbs = 0.5 * PartHigth1
                                theMidDis = (LineLength + LineLengthOfAbs + TheLocateCenterLineExten) * Cos(VerLineAngle) + RotCenterPoint(0)
                                ThePublicLine.end_point(0) = theMidDis
                                theMidDis = (LineLength + LineLengthOfAbs + TheLocateCenterLineExten) * Sin(VerLineAngle) + RotCenterPoint(1)
                                ThePublicLine.end_point(1) = theMidDis

                                ThePublicLine.end_point(2) = RotCenterPoint(2)

                                TheArcBeginPositionVertical(0) = ThePublicLine.end_point(0)
                                TheArcBeginPositionVertical(1) = ThePublicLine.end_point(1)
                                TheArcBeginPositionVertical(2) = ThePublicLine.end_point(2)

                                '世界绝对到世界相对
                                gate.ufSess.Csys.MapPoint(The_Wcs_Csys_Const, TheArcBeginPositionVertical, The_Acs_Csys_Const, TheArcBeginPositionVertical_01)

                                ThePublicLine.end_point(0) = TheArcBeginPositionVertical_01(0)
                                ThePublicLine.end_point(1) = TheArcBeginPositionVertical_01(1)
                                ThePublicLine.end_point(2) = TheArcBeginPositionVertical_01(2)

                            End If

                            ' Cleared first so the field never keeps the previous update's line
                            ' tag while the new line is being made.
                            TheTextCenterLineTag = 0

                            ' Creates the line from the converted end points.
                            gate.ufSess.Curve.CreateLine(ThePublicLine, ufLineTag)

                            '保存第一条线段的Tag值
                            TheTextCenterLineTag = ufLineTag

                            Dim Line_Center As Line = NXObjectManager.Get(ufLineTag)

                            Line_Center.LineFont = DisplayableObject.ObjectFont.Centerline
                            Line_Center.LineWidth = DisplayableObject.ObjectWidth.Thin

                            ' The line is recorded the same way as the arc, after it in the
                            ' ugCurve list.
                            ugCurveNum = ugCurveNum + 1

                            If ugCurveNum > CurveBoundary Then
                                ReDim Preserve ugCurve(ugCurveNum)
                            End If

                            ugCurve(ugCurveNum) = ufLineTag

                            gate.ufSess.Obj.SetColor(ufLineTag, TheCenterLineColor)

                            gate.ufSess.Obj.SetLayer(ufLineTag, ObjLayer)

                            ' A line that is the first curve of this update is named "_LINE____",
                            ' otherwise "CENTER_LINE".
                            If ugCurveNum = 0 Then
                                gate.ufSess.Obj.SetName(ufLineTag, gate.TheStartTimeStr & "_LINE" & "____")
                            Else
                                gate.ufSess.Obj.SetName(ufLineTag, gate.TheStartTimeStr & "CENTER_LINE")
                            End If

                        End If

                    End If

                End If

            End If

            ' Curves are written only when real drawing is on and the outline-only mode is off.
            If DrawTextReallyNow = True AndAlso HzkOnlyDrawHzkForHoleMove = False Then
                ' Set only in the mirror case, and the Finally below restores it only in that same
                ' case.
                Dim TempReallyWcsTag As Tag = 0
                Try
                    ' The mirror case builds a WCS along the total-angle direction, then a
                    ' mirrored one, before the text curves are written.
                    If gate.MirrorTextByTotalAngleLine = True Then
                        gate.ufSess.Csys.AskWcs(TempReallyWcsTag)
                        Dim TheDrawTextOrg(2) As Double
                        TheDrawTextOrg(0) = RotCenterPoint(0)
                        TheDrawTextOrg(1) = RotCenterPoint(1)
                        TheDrawTextOrg(2) = RotCenterPoint(2)
                        ' With DrawTextToIni the origin and the axis direction are fixed at the
                        ' WCS origin and its Y axis instead of the text center and TotalRotAngle.
                        If DrawTextToIni = True Then
                            TheDrawTextOrg(0) = 0.0
                            TheDrawTextOrg(1) = 0.0
                            TheDrawTextOrg(2) = 0.0
                        End If

                        '得到绝对坐标系的坐标
                        MapWCS_to_ACS(TheDrawTextOrg)

                        Dim TempVectX(2), TempVectY(2), TempVectZ(2), TempVectZ_2(2), _
                            TheRotVectBeginPoint(2) As Double

                        ' The current WCS X axis expressed in absolute coordinates, kept for the
                        ' mirror step.
                        TempVectX(0) = 1
                        TempVectX(1) = 0
                        TempVectX(2) = 0
                        MapVectWCS_to_ACS(TempVectX)

                        ' Despite its name this vector is the Z axis (0,0,1); it is passed in WCS
                        ' terms to Vect1XtoVect2.
                        TempVectY(0) = 0
                        TempVectY(1) = 0
                        TempVectY(2) = 1

                        If DrawTextToIni = True Then
                            TheRotVectBeginPoint(0) = 0.0
                            TheRotVectBeginPoint(1) = 1.0
                            TheRotVectBeginPoint(2) = 0.0
                        Else
                            ' Unit vector in the WCS XY plane at TotalRotAngle, e.g. 90° gives
                            ' (0,1,0).
                            TheRotVectBeginPoint(0) = Math.Cos(TotalRotAngle)
                            TheRotVectBeginPoint(1) = Math.Sin(TotalRotAngle)
                            TheRotVectBeginPoint(2) = 0
                        End If

                        '以曲线中点坐标为轴线起点，第一条轴线垂直Z轴,过曲线中点坐标画垂线交于AB轴，方向取与TotalRotAngle相反，
                        Vect1XtoVect2(TempVectY, TheRotVectBeginPoint, TempVectZ)
                        MapVectWCS_to_ACS(TheRotVectBeginPoint)
                        MapVectWCS_to_ACS(TempVectZ)

                        ' The first WCS is set from the rotation direction, TempVectZ and the
                        ' absolute origin, so the next mapping works in this new WCS.
                        gate.SetWcsByTwoVect(TheRotVectBeginPoint, TempVectZ, TheDrawTextOrg)

                        ' The saved X axis is mapped into the new WCS, its Y component negated,
                        ' and mapped back, which reflects it across the new WCS's XZ plane.
                        MapVectACS_to_WCS(TempVectX)
                        TempVectX(1) = -1 * TempVectX(1)
                        MapVectWCS_to_ACS(TempVectX)

                        ' The -Z of the new WCS, mapped to absolute, is combined with the
                        ' reflected X to build the second, mirrored WCS.
                        TempVectY(0) = 0
                        TempVectY(1) = 0
                        TempVectY(2) = -1
                        MapVectWCS_to_ACS(TempVectY)

                        Vect1XtoVect2(TempVectY, TempVectX, TempVectZ)

                        gate.SetWcsByTwoVect(TempVectX, TempVectZ, TheDrawTextOrg)

                    End If
                    ' Errors from writing the text curves pass on to the outer handler, which
                    ' reports them. The WCS is still restored.
                    Main_ug_Curve()
                Finally
                    ' Restores the WCS read before the mirror setup, whether Main_ug_Curve
                    ' succeeded or threw.
                    If gate.MirrorTextByTotalAngleLine = True Then
                        gate.ufSess.Csys.SetWcs(TempReallyWcsTag)
                    End If
                End Try
            End If

            ' Reached only when every step above succeeded; the copy label becomes usable and
            ' CreateNewLinkText is cleared so the next update reuses the link timestamp.
            LabelCopyText.Enabled = True
            LabelCopyText.ImageIndex = 8
            gate.CreateNewLinkText = False
        Catch ex As Exception
            ' The full exception text is shown and not rethrown, so callers cannot tell that the
            ' update failed.
            MessageBox.Show(ex.ToString)
        Finally
            ' Runs even after a failure. Shows the envelope center minus phase in degrees, rounded
            ' to TheTotalAngleDecimalNum places; e.g. 0.6 rad minus 0.1745 rad gives 24.38 at two
            ' places.
            TextBox_TotalAngle.Text = Math.Round(57.29577951308232 * (TotalRotAngle - ThePhase), TheTotalAngleDecimalNum).ToString
            ' Unrounded copy of the same angle.
            LocalTempTotalAngle = 57.29577951308232 * (TotalRotAngle - ThePhase)
        End Try

    End Sub


End Class
