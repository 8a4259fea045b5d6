' Places circular vent-hole curves in NX in rings around a center point, can move them onto a
' sheet built from a boundary, and groups and tags the result so it can be found again later.
' ReadInterFaceDate restores the form's controls from a key/value settings file. The three hole
' buttons all call DrawAirVentHole. That method first deletes the holes held in
' TheAirVentHoleTag/TheAirVentHoleIndex, then draws new ones and leaves them in the same pair.
' BtnSelect_Click refills that pair, TheVentHoleCurveBaseName and the boundary list
' LocalAddCurveTag/LocalAddCurveIndex from a picked group. A later update therefore deletes the
' picked holes, draws against the same boundary and reuses the group's name.
Option Compare Text
Option Strict Off
Imports System
Imports System.IO
Imports System.Math
Imports System.Text
Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports NXOpen.UIStyler
Imports NXOpen.Selection


Partial Public Class FormVentLine
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads LastVentSet.ini under IniFilePath\iniFile one line at a time; each line is
    ''' "Key/Value". Keys are found anywhere in the line with IndexOf, so line order does not
    ''' matter. A missing key leaves its control unchanged, and when a key repeats the last line
    ''' wins. A line with no slash gets IndexOf -1, so ThisValue becomes the whole line, but no key
    ''' matches it and it changes nothing.
    ''' </summary>
    Private Sub ReadInterFaceDate()
        Dim ThisValue As String
        Dim FileReader As System.IO.StreamReader = Nothing
        ' Encoding.Default decodes with the system's ANSI code page, so any non-ASCII values only
        ' read back correctly if the file was written with the same code page.
        FileReader = New System.IO.StreamReader(IniFilePath & "\iniFile\LastVentSet.ini", System.Text.Encoding.Default)
        Do While FileReader.EndOfStream <> True
            Dim ThisLine As String
            ThisLine = FileReader.ReadLine()
            ' Only the first slash splits the line. "TextBox_X/12.5" gives "12.5", and
            ' "TextBoxHoleDia/3/4" gives "3/4".
            ThisValue = ThisLine.Substring(ThisLine.IndexOf("/") + 1)
            If ThisLine.IndexOf("TextBox_OffsetDist/") >= 0 Then
                TextBox_OffsetDist.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_X/") >= 0 Then
                TextBox_X.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_Y/") >= 0 Then
                TextBox_Y.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_Z/") >= 0 Then
                TextBox_Z.Text = ThisValue
            End If
            If ThisLine.IndexOf("RdbToOneLine/") >= 0 Then
                ' Lower-casing first means "True", "TRUE" or "true" all check the box; any other
                ' text, including an empty value, unchecks it. The swept-line button is set to the
                ' opposite, so exactly one of the pair ends up checked.
                RdbToOneLine.Checked = ThisValue.ToLower().StartsWith("true")
                RdbSweptLine.Checked = (Not RdbToOneLine.Checked)
            End If
            If ThisLine.IndexOf("TextBoxZeroAngleDefine/") >= 0 Then
                TextBoxZeroAngleDefine.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBoxHoleNum/") >= 0 Then
                TextBoxHoleNum.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBoxHoleDia/") >= 0 Then
                TextBoxHoleDia.Text = ThisValue
            End If
            ' Each of the sixteen numbered boxes is filled only by a key with its exact suffix.
            ' For example, "TextBox_07/" fills TextBox_07 and no other box.
            If ThisLine.IndexOf("TextBox_00/") >= 0 Then
                TextBox_00.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_01/") >= 0 Then
                TextBox_01.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_02/") >= 0 Then
                TextBox_02.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_03/") >= 0 Then
                TextBox_03.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_04/") >= 0 Then
                TextBox_04.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_05/") >= 0 Then
                TextBox_05.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_06/") >= 0 Then
                TextBox_06.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_07/") >= 0 Then
                TextBox_07.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_08/") >= 0 Then
                TextBox_08.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_09/") >= 0 Then
                TextBox_09.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_10/") >= 0 Then
                TextBox_10.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_11/") >= 0 Then
                TextBox_11.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_12/") >= 0 Then
                TextBox_12.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_13/") >= 0 Then
                TextBox_13.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_14/") >= 0 Then
                TextBox_14.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_15/") >= 0 Then
                TextBox_15.Text = ThisValue
            End If
            ' The sixteen hole check boxes follow the same rule: checked only when the value
            ' starts with "true", ignoring case.
            If ThisLine.IndexOf("CheckBox_Hole_00/") >= 0 Then
                CheckBox_Hole_00.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_01/") >= 0 Then
                CheckBox_Hole_01.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_02/") >= 0 Then
                CheckBox_Hole_02.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_03/") >= 0 Then
                CheckBox_Hole_03.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_04/") >= 0 Then
                CheckBox_Hole_04.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_05/") >= 0 Then
                CheckBox_Hole_05.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_06/") >= 0 Then
                CheckBox_Hole_06.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_07/") >= 0 Then
                CheckBox_Hole_07.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_08/") >= 0 Then
                CheckBox_Hole_08.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_09/") >= 0 Then
                CheckBox_Hole_09.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_10/") >= 0 Then
                CheckBox_Hole_10.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_11/") >= 0 Then
                CheckBox_Hole_11.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_12/") >= 0 Then
                CheckBox_Hole_12.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_13/") >= 0 Then
                CheckBox_Hole_13.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_14/") >= 0 Then
                CheckBox_Hole_14.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBox_Hole_15/") >= 0 Then
                CheckBox_Hole_15.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("CheckBoxNormalAngle/") >= 0 Then
                CheckBoxNormalAngle.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("TextBoxShortLineNum/") >= 0 Then
                TextBoxShortLineNum.Text = ThisValue
            End If

            If ThisLine.IndexOf("TextBox_In_Long/") >= 0 Then
                TextBox_In_Long.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_Out_Long/") >= 0 Then
                TextBox_Out_Long.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_In_Short/") >= 0 Then
                TextBox_In_Short.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBox_Out_Short/") >= 0 Then
                TextBox_Out_Short.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBoxLineNum/") >= 0 Then
                TextBoxLineNum.Text = ThisValue
            End If
            If ThisLine.IndexOf("TextBoxZeroAngleLine/") >= 0 Then
                TextBoxZeroAngleLine.Text = ThisValue
            End If
            If ThisLine.IndexOf("CheckBoxDrawAll/") >= 0 Then
                CheckBoxDrawAll.Checked = ThisValue.ToLower().StartsWith("true")
            End If
            If ThisLine.IndexOf("VentLineWithHole/") >= 0 Then
                ' CInt raises an exception on text that is not numeric, and it leaves this method,
                ' so later lines in the file are not applied. A decimal value is rounded to even:
                ' "2.6" gives 3 and "2.5" gives 2.
                TheAirVentLineBaseData.VentLineWithHole = CInt(ThisValue)
                ' Select Case True tests each condition in order: 1 checks Mid, 2 In, 3 Out and 4
                ' In_Out. Any other value, such as 0 or 7, checks NoHole.
                Select Case True
                    Case (TheAirVentLineBaseData.VentLineWithHole = 1)
                        Rdb_Mid.Checked = True
                    Case (TheAirVentLineBaseData.VentLineWithHole = 2)
                        Rdb_In.Checked = True
                    Case (TheAirVentLineBaseData.VentLineWithHole = 3)
                        Rdb_Out.Checked = True
                    Case (TheAirVentLineBaseData.VentLineWithHole = 4)
                        Rdb_In_Out.Checked = True
                    Case Else
                        Rdb_NoHole.Checked = True
                End Select
            End If
        Loop

        FileReader.Close()
        Return

    End Sub


    ''' <summary>
    ''' Runs in two phases. First it places a full circle of diameter HoleDia at each array angle on
    ''' every checked ring, skipping positions HoleLocationOverLap rejects unless Draw All is on.
    ''' Then, if boundary curves are held and CheckCurveLoop reports no gap points, it rebuilds the
    ''' holes at the points CreateVentHoleProjectPoint returns on a sheet extruded from the
    ''' boundary. DrawHoleShowIndex adds temporary ring-number labels. Finally the holes are grouped
    ''' and cross-linked by attributes.
    ''' </summary>
    Private Sub DrawAirVentHole(DrawHoleShowIndex As Boolean)
        GetVentHoleBaseData()
        Dim DelTagArryNum As Integer
        DelTagArryNum = TheAirVentHoleBaseData.NumOfArray - 1
        Dim i As Integer
        Dim ArryNum As Integer
        Dim ArryTotalNum As Integer
        ArryTotalNum = TheAirVentHoleBaseData.NumOfArray - 1
        Dim ArryAngle As Double
        ' "/" gives a Double, so NumOfArray 6 gives 60° steps and a 30° swept offset. NumOfArray 0
        ' gives an infinite step, but ArryTotalNum is then -1, so the inner loop places nothing.
        ArryAngle = 360 / TheAirVentHoleBaseData.NumOfArray
        Dim SweptRotateAngle As Double
        SweptRotateAngle = 0.5 * ArryAngle
        ' With SweptLineOnCircleID False the half-step offset is zero, so every ring lines up
        ' radially.
        If TheAirVentHoleBaseData.SweptLineOnCircleID = False Then
            SweptRotateAngle = 0
        End If
        Dim TempPt03 As Double()
        ReDim TempPt03(2)
        ' SecondTest starts True and flips before each checked ring, so the first checked ring is
        ' unshifted, the next is shifted and so on. It alternates over checked rings only: with
        ' rings 2, 5 and 9 checked, ring 5 is shifted and rings 2 and 9 are not.
        Dim SecondTest As Boolean = True
        Dim TempAngleDefine As Double
        TempAngleDefine = TheAirVentHoleBaseData.DefZeroAngle
        Dim ToRad As Double
        Dim PDrawALL As Boolean = CheckBoxDrawAll.Checked
        ' The holes from the previous draw or selection are deleted first, so each run replaces
        ' them rather than adding more. The array then gets VentHoleNumBoundary+1 empty slots, and
        ' index -1 means none.
        If TheAirVentHoleIndex >= 0 Then
            DeleteDefinedUgCurve(TheAirVentHoleTag, TheAirVentHoleIndex)
        End If
        ReDim TheAirVentHoleTag(VentHoleNumBoundary)
        TheAirVentHoleIndex = -1
        ufSess.Disp.Refresh()
        ' Val reads a leading number and returns 0 when the text does not start with one. A blank
        ' box puts the center at 0 on that axis, and "12abc" gives 12.
        LocalRotCenPt(0) = Val(TextBox_X.Text)
        LocalRotCenPt(1) = Val(TextBox_Y.Text)
        LocalRotCenPt(2) = Val(TextBox_Z.Text)
        For i = 0 To 15
            If LocalAirHoleCheckOutDim(i) = True Then
                SecondTest = (Not SecondTest)
                For ArryNum = 0 To ArryTotalNum
                    If SecondTest = True Then
                        ' Degrees are turned into radians with PiDivBy180. Example: zero angle 0,
                        ' ArryNum 2, 60° steps: a shifted ring gives 150° and an unshifted ring
                        ' 120°.
                        ToRad = PiDivBy180 * (TempAngleDefine + ArryNum * ArryAngle + SweptRotateAngle)
                    Else
                        ToRad = PiDivBy180 * (TempAngleDefine + ArryNum * ArryAngle)
                    End If
                    ' Each hole lies on a circle of radius LocalAirHoleRadiusDim(i) in the plane
                    ' of the center's Z. Center (10,0,0), radius 20 at 90° gives (10,20,0).
                    TempPt03(0) = LocalRotCenPt(0) + LocalAirHoleRadiusDim(i) * Cos(ToRad)
                    TempPt03(1) = LocalRotCenPt(1) + LocalAirHoleRadiusDim(i) * Sin(ToRad)
                    TempPt03(2) = LocalRotCenPt(2)
                    ' A position is kept when HoleLocationOverLap returns False, or always when
                    ' Draw All is checked. Or does not short-circuit, so the overlap test still
                    ' runs when Draw All is on.
                    If (HoleLocationOverLap(TempPt03, LocalAirHoleRadiusDim(i), LocalRotCenPt) = False) Or (PDrawALL = True) Then
                        TheAirVentHoleIndex = TheAirVentHoleIndex + 1
                        ' Past the preallocated slots the array grows one slot per hole, and
                        ' Preserve keeps the tags already stored.
                        If TheAirVentHoleIndex > VentHoleNumBoundary Then
                            ReDim Preserve TheAirVentHoleTag(TheAirVentHoleIndex)
                        End If
                        CreateArc_ug_Curve(TempPt03, 0.5 * TheAirVentHoleBaseData.HoleDia, 0, 360, TheAirVentHoleTag(TheAirVentHoleIndex))
                        ufSess.Obj.SetColor(TheAirVentHoleTag(TheAirVentHoleIndex), TheVentHoleColor)
                        ufSess.Obj.SetName(TheAirVentHoleTag(TheAirVentHoleIndex), "AirVentHole")
                        ufSess.Obj.SetLayer(TheAirVentHoleTag(TheAirVentHoleIndex), ObjLayer)
                        ' Color, name, layer and this title attribute are set again in exactly the
                        ' same way when holes are rebuilt in the second phase. Holes from either
                        ' path are therefore marked alike.
                        TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                        TheAttribInfo.StringValue = "TheManuVentHoleTitle"
                        Dim objAir As NXObject = NXObjectManager.Get(TheAirVentHoleTag(TheAirVentHoleIndex))
                        objAir.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                        If DrawHoleShowIndex = True Then
                            Dim DispPt As Double()
                            ' The label point is a copy, so whatever MapWCS_to_ACS does to its
                            ' argument leaves TempPt03 in work coordinates.
                            ReDim DispPt(2)
                            DispPt(0) = TempPt03(0)
                            DispPt(1) = TempPt03(1)
                            DispPt(2) = TempPt03(2)
                            MapWCS_to_ACS(DispPt)
                            ' The label is the ring index, not the hole index. Ring 3 shows " 03"
                            ' beside each of its holes.
                            DisplayTempTextAndPoint(DispPt, " " + Format(i, "00"))
                        End If


                    End If
                Next
            End If
        Next


        ' The boundary phase runs only when at least one hole was drawn and LocalAddCurveIndex
        ' shows at least one boundary curve.
        If TheAirVentHoleIndex >= 0 Then
            If LocalAddCurveIndex >= 0 Then
                ufSess.Disp.Refresh()
                Dim MinLength As Double = 0.01
                Dim ReTPt As Double(,) = Nothing
                ' The upper row bound is 2*LocalAddCurveIndex+2 with three coordinates per row; an
                ' index of 2 gives rows 0 to 6.
                ReDim ReTPt(2 * LocalAddCurveIndex + 2, 2)

                ' The 0.01 start value is replaced by the modeling distance tolerance, which
                ' CheckCurveLoop then uses.
                ufSess.Modl.AskDistanceTolerance(MinLength)

                Dim ReCheckNum As Integer
                Dim TempCurctTag(LocalAddCurveIndex) As Tag
                For i = 0 To LocalAddCurveIndex
                    TempCurctTag(i) = LocalAddCurveTag(i)
                Next
                ReCheckNum = -1
                ' ReCheckNum stays -1 when CheckCurveLoop reports no points; otherwise it is the
                ' last filled row of ReTPt.
                CheckCurveLoop(TempCurctTag, LocalAddCurveIndex, MinLength, ReTPt, ReCheckNum)
                Dim TempTPt As Double()
                ReDim TempTPt(2)
                Dim PtColor As NXOpen.UF.UFDisp.PolyMarker
                PtColor = NXOpen.UF.UFDisp.PolyMarker.Asterisk
                ' When points are reported, each one is marked with a temporary asterisk in the
                ' work view and a warning is shown. The first-phase holes are kept as drawn,
                ' without the boundary step.
                If ReCheckNum >= 0 Then

                    Dim DispPtColor As UFObj.DispProps
                    Dim DispView As Tag = 0
                    ufSess.View.AskWorkView(DispView)
                    For i = 0 To ReCheckNum
                        TempTPt(0) = ReTPt(i, 0)
                        TempTPt(1) = ReTPt(i, 1)
                        TempTPt(2) = ReTPt(i, 2)
                        ufSess.Disp.DisplayTemporaryPoint(DispView, CType(4, NXOpen.UF.UFDisp.ViewType), TempTPt, DispPtColor, PtColor)
                    Next
                    MsgBox("非参数化轮廓中出现了断点，排气孔避开可能不正确！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "提示")
                Else

                    ' Each hole's center is saved as a point object before its arc is deleted.
                    ' These points are what get projected onto the sheet.
                    Dim VentHoleTagBak(TheAirVentHoleIndex) As Tag
                    For i = 0 To TheAirVentHoleIndex
                        Dim arcCircle As UFCurve.Arc
                        arcCircle = New UFCurve.Arc
                        ReDim arcCircle.arc_center(2)
                        ufSess.Curve.AskArcData(TheAirVentHoleTag(i), arcCircle)
                        ufSess.Curve.CreatePoint(arcCircle.arc_center, VentHoleTagBak(i))
                    Next
                    DeleteDefinedUgCurve(TheAirVentHoleTag, TheAirVentHoleIndex)
                    Dim aCircleTempTag As Tag
                    Dim ArcCircleTempTag As Tag
                    ' MaxCurveNum keeps the original last index so the backup points can still be
                    ' deleted after TheAirVentHoleIndex is reset.
                    Dim MaxCurveNum = TheAirVentHoleIndex
                    ' ScanCurveNum is the last index of the scan array: the boundary curves plus
                    ' two helper circles.
                    Dim ScanCurveNum As Integer = LocalAddCurveIndex + 2
                    Dim MaxScanLength As Double
                    Dim TempTheScanCurveTag As Curve()
                    ReDim TempTheScanCurveTag(LocalAddCurveIndex + 2)
                    ' MaxScanLength is the largest distance from the center to any boundary
                    ' curve's point at parameter 0.5. That point is mapped to work coordinates to
                    ' compare it with LocalRotCenPt.
                    For i = 0 To LocalAddCurveIndex
                        TempTheScanCurveTag(i) = NXObjectManager.Get(LocalAddCurveTag(i))
                        AskCurvePt(LocalAddCurveTag(i), 0.5, TempTPt)
                        MapACS_to_WCS(TempTPt)
                        Dim TempTwoPDist As Double
                        TempTwoPDist = AskTwoPointDistance(LocalRotCenPt, TempTPt)
                        If i = 0 Then
                            MaxScanLength = TempTwoPDist
                        Else
                            If MaxScanLength < TempTwoPDist Then
                                MaxScanLength = TempTwoPDist
                            End If
                        End If
                    Next
                    ' Two helper circles join the boundary: one of radius 5 at the center and one
                    ' of radius 2*MaxScanLength. Midpoint distances of 40 and 55 give a radius of
                    ' 110.
                    CreateArc_ug_Curve(LocalRotCenPt, 5, 0, 360, ArcCircleTempTag)
                    TempTheScanCurveTag(LocalAddCurveIndex + 1) = NXObjectManager.Get(ArcCircleTempTag)

                    CreateArc_ug_Curve(LocalRotCenPt, 2 * MaxScanLength, 0, 360, aCircleTempTag)
                    TempTheScanCurveTag(LocalAddCurveIndex + 2) = NXObjectManager.Get(aCircleTempTag)

                    Try
                        If ScanCurveNum >= 0 Then
                            Dim TempFace() As Face = Nothing
                            Dim TempObj() As NXObject = Nothing
                            Dim ReStartTag As Tag() = Nothing
                            Dim ReStartIndex As Integer = -1
                            ' The sheet is extruded by minus OffsetDist from the center's Z. Its
                            ' faces come back in TempFace and every created object in TempObj for
                            ' cleanup.
                            Dim ReCut As Boolean = CreateCurveSheetByExtrusionOnlyForVentHoleAndLine(TempTheScanCurveTag, ScanCurveNum, TempFace, TempObj, -TheAirVentHoleBaseData.OffsetDist, LocalRotCenPt(2))
                            If ReCut = True Then

                                ' The saved center points are projected onto the sheet faces. The
                                ' resulting points come back in ReStartTag, with ReStartIndex as
                                ' the last index and -1 when there are none.
                                CreateVentHoleProjectPoint(VentHoleTagBak, TempFace, ReStartTag, ReStartIndex)

                                DeleteSpecifyNXObject(TempObj)
                                ufSess.Obj.DeleteObject(ArcCircleTempTag)
                                ufSess.Obj.DeleteObject(aCircleTempTag)
                                If ReStartIndex >= 0 Then
                                    Dim aaArcTag As Tag
                                    ' The hole list is rebuilt from scratch with exactly
                                    ' ReStartIndex+1 slots, one per projected point.
                                    TheAirVentHoleIndex = -1
                                    ReDim TheAirVentHoleTag(ReStartIndex)
                                    For i = 0 To ReStartIndex
                                        TheAirVentHoleIndex = TheAirVentHoleIndex + 1
                                        ufSess.Curve.AskPointData(ReStartTag(i), TempTPt)
                                        ' Point data is mapped to work coordinates before the arc
                                        ' is made, as in the first phase, which built arcs from
                                        ' work-coordinate points.
                                        MapACS_to_WCS(TempTPt)
                                        CreateArc_ug_Curve(TempTPt, 0.5 * TheAirVentHoleBaseData.HoleDia, 0, 360, aaArcTag)
                                        TheAirVentHoleTag(TheAirVentHoleIndex) = aaArcTag

                                        ufSess.Obj.SetColor(TheAirVentHoleTag(TheAirVentHoleIndex), TheVentHoleColor)
                                        ufSess.Obj.SetName(TheAirVentHoleTag(TheAirVentHoleIndex), "AirVentHole")
                                        ufSess.Obj.SetLayer(TheAirVentHoleTag(TheAirVentHoleIndex), ObjLayer)
                                        TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                                        TheAttribInfo.StringValue = "TheManuVentHoleTitle"
                                        Dim objAir As NXObject = NXObjectManager.Get(TheAirVentHoleTag(TheAirVentHoleIndex))
                                        objAir.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                                    Next
                                    ' The projected points and the saved centers are deleted; only
                                    ' the rebuilt arcs remain.
                                    DeleteDefinedUgCurve(ReStartTag, ReStartIndex)
                                    DeleteDefinedUgCurve(VentHoleTagBak, MaxCurveNum)
                                End If
                            End If

                        End If

                    Catch ex As Exception
                        MsgBox(ex.ToString)

                    Finally
                        ' Finally deletes the helper circles only if they are still alive. This
                        ' covers an exception raised before the explicit deletes, without deleting
                        ' them twice.
                        If ufSess.Obj.AskStatus(ArcCircleTempTag) = UFConstants.UF_OBJ_ALIVE Then
                            ufSess.Obj.DeleteObject(ArcCircleTempTag)
                        End If
                        If ufSess.Obj.AskStatus(aCircleTempTag) = UFConstants.UF_OBJ_ALIVE Then
                            ufSess.Obj.DeleteObject(aCircleTempTag)
                        End If
                    End Try

                End If
            End If

            ' The final hole set is highlighted first; all the group tagging below runs inside a
            ' Try whose Catch does nothing.
            SetObjectHighLight(TheAirVentHoleTag, TheAirVentHoleIndex, CurveKeepHighLight)
            Try
                ' The name is empty on the first run or after New Hole, so a time-based name is
                ' made. Update keeps the existing name, so the rebuilt group is named like the old
                ' one.
                If TheVentHoleCurveBaseName = "" Then
                    TheVentHoleCurveBaseName = SetNowTimeString()
                End If
                Dim airholeGroupTag As Tag = 0
                ' CreateGroup takes a count, hence index+1.
                ufSess.Group.CreateGroup(TheAirVentHoleTag, TheAirVentHoleIndex + 1, airholeGroupTag)
                Dim airholeGroup As Group = NXObjectManager.Get(airholeGroupTag)

                airholeGroup.SetName(TheVentHoleCurveBaseName + "_Group")
                TheAttribInfo.Title = "TheAirVentHoleCurveGroup_ID"
                TheAttribInfo.StringValue = "This is AirVentHoleGroup"
                airholeGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                Dim TempHandleStr As String = ""
                Dim ReMapPrtName As String
                Dim TempMethodHandleStr As String = ""
                ' Every stored handle has the displayed part name replaced by the fixed name
                ' "MelbetoEvlaniaBelrefenTemp.prt". This keeps the attribute text the same
                ' whichever part file holds the group.
                ufSess.Tag.AskHandleFromTag(airholeGroupTag, TempHandleStr)
                ReMapPrtName = TempHandleStr.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")

                ' Each hole stores the group's remapped handle under LinkToCamObjectHandleStr and
                ' is marked as a hole curve. In return, the group stores each hole's handle under
                ' TheManuVentHoleTitle_i, so either side can find the other.
                For i = 0 To TheAirVentHoleIndex
                    TheAttribInfo.Title = "LinkToCamObjectHandleStr"
                    TheAttribInfo.StringValue = ReMapPrtName
                    Dim TempObj As NXObject = NXObjectManager.Get(TheAirVentHoleTag(i))

                    '增加一个属性
                    TempObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    ufSess.Tag.AskHandleFromTag(TheAirVentHoleTag(i), TempMethodHandleStr)
                    TempMethodHandleStr = TempMethodHandleStr.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")
                    TheAttribInfo.Title = "TheManuVentHoleTitle_" + i.ToString()
                    TheAttribInfo.StringValue = TempMethodHandleStr
                    airholeGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                    TheAttribInfo.Title = "TheAirVentHoleCurveGroup_ID"
                    TheAttribInfo.StringValue = "This is AirVentHoleCurve"
                    TempObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Next


                ' The stored value is the last index, not the count: five holes store "4".
                TheAttribInfo.Title = "TheManuVentHoleTitle_AllIndex"
                TheAttribInfo.StringValue = TheAirVentHoleIndex.ToString
                airholeGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                TheAttribInfo.Title = "AirVentHoleGroupByTelvizo1990EvlaniaBelrefen"
                TheAttribInfo.StringValue = "This is group of ArcText"
                airholeGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                '增加边界曲线的关联
                For i = 0 To LocalAddCurveIndex
                    ' The boundary curves' handles are stored under TheManuVentBoundaryTitle_i.
                    ' BtnSelect_Click reads them back with that prefix to restore the boundary
                    ' list.
                    ufSess.Tag.AskHandleFromTag(LocalAddCurveTag(i), TempMethodHandleStr)
                    TempMethodHandleStr = TempMethodHandleStr.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")
                    TheAttribInfo.Title = "TheManuVentBoundaryTitle_" + i.ToString()
                    TheAttribInfo.StringValue = TempMethodHandleStr
                    airholeGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Next


                ' With no boundary curves the loop above runs zero times and "-1" is stored here.
                TheAttribInfo.Title = "TheManuVentBoundaryTitle_AllIndex"
                TheAttribInfo.StringValue = LocalAddCurveIndex.ToString
                airholeGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                SetCurveAttribute_VentHole(airholeGroup)

            Catch ex As Exception

            End Try

            ' DoEvents lets the form process pending window messages before the click handler
            ' returns.
            Application.DoEvents()
        End If

    End Sub

    Private Sub BtnNewHole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNewHole.Click
        ' Only the name is cleared: the holes last drawn or selected are still deleted by
        ' DrawAirVentHole, and the new group gets a new time-based name.
        TheVentHoleCurveBaseName = ""
        DrawAirVentHole(False)


    End Sub
    Private Sub BtnUpd_AddMark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpd_AddMark.Click

        ' Same as Update, but each hole also gets a temporary ring-number label.
        DrawAirVentHole(True)

    End Sub
    Public Sub BtnUpdateAirHole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpdateAirHole.Click
        ' The base name is kept, so the replacement group reuses the current name.
        DrawAirVentHole(False)
        Return
    End Sub

    ''' <summary>
    ''' The form is hidden and disabled during interactive selection. It is shown again at the end,
    ''' after success, after a swallowed exception, and on each early return.
    ''' </summary>
    Private Sub BtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectHole.Click
        Dim keepHighLight As Boolean = True

        Dim mTripleArr(0) As Selection.MaskTriple

        Dim rCurve As TaggedObject

        Dim theDimObject As NXObject = Nothing
        Dim GtTag As Tag = Nothing

        rCurve = Nothing

        ' The selection mask is limited to the group type; subtype 15 is passed as it stands.
        mTripleArr(0).Type = UFConstants.UF_group_type
        mTripleArr(0).Subtype = 15
        mTripleArr(0).SolidBodySubtype = 0

        Me.Enabled = False
        Me.Visible = False

        Try
            Dim dimReturnStatus As Selection.Response

            dimReturnStatus = SelectSingleObj("选择排气孔对话框", "选择排气孔", keepHighLight, mTripleArr, rCurve)

            If dimReturnStatus = Selection.Response.ObjectSelected Then
                CloseObjHilight()
                Dim objType As Integer
                Dim objSubtype As Integer
                ufSess.Obj.AskTypeAndSubtype(rCurve.Tag, objType, objSubtype)
                ' A picked group is used directly. Any other object is traced to the group that
                ' contains it, and if it has none, nothing is loaded.
                If objType = UFConstants.UF_group_type Then
                    theDimObject = rCurve
                    ' Only groups with the ID attribute written by DrawAirVentHole are accepted.
                    ' Otherwise a warning is shown, the form is restored and the current holes are
                    ' highlighted again.
                    If theDimObject.HasUserAttribute("TheAirVentHoleCurveGroup_ID", NXObject.AttributeType.[String], -1) = False Then
                        MsgBox("选择的不是参数化排气孔，请选择由本软件排布的参数化排气孔！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "提示")
                        Me.Visible = True
                        Me.Enabled = True
                        Me.BringToFront()
                        SetObjectHighLight(TheAirVentHoleTag, TheAirVentHoleIndex, CurveKeepHighLight)
                        Return
                    End If
                    ' Removing "_Group" recovers the base name, so "Vent_Group" gives "Vent";
                    ' Replace removes every occurrence in the name.
                    TheVentHoleCurveBaseName = theDimObject.Name.Replace("_Group", "")

                    '取出后续选定添加曲线边界
                    GetCurveAttribute_VentHole(theDimObject)
                    TheAirVentHoleIndex = -1
                    TheAirVentHoleTag = Nothing
                    ' AskGroupData returns the member tags and their count. Subtracting one turns
                    ' the count into the last index, so 8 members give 7.
                    ufSess.Group.AskGroupData(theDimObject.Tag, TheAirVentHoleTag, TheAirVentHoleIndex)
                    TheAirVentHoleIndex = TheAirVentHoleIndex - 1
                Else
                    Dim GroupTag As Tag = 0
                    ufSess.Group.AskGroupOfTag(rCurve.Tag, GroupTag)
                    If GroupTag <> 0 Then
                        theDimObject = NXObjectManager.Get(GroupTag)

                        If theDimObject.HasUserAttribute("TheAirVentHoleCurveGroup_ID", NXObject.AttributeType.[String], -1) = False Then
                            MsgBox("选择的不是参数化排气孔，请选择由本软件排布的参数化排气孔！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "提示")
                            Me.Visible = True
                            Me.Enabled = True
                            Me.BringToFront()
                            SetObjectHighLight(TheAirVentHoleTag, TheAirVentHoleIndex, CurveKeepHighLight)
                            Return
                        End If
                        TheVentHoleCurveBaseName = theDimObject.Name.Replace("_Group", "")
                        '取出后续选定添加曲线边界
                        GetCurveAttribute_VentHole(theDimObject)
                        TheAirVentHoleIndex = -1
                        TheAirVentHoleTag = Nothing
                        ufSess.Group.AskGroupData(theDimObject.Tag, TheAirVentHoleTag, TheAirVentHoleIndex)
                        TheAirVentHoleIndex = TheAirVentHoleIndex - 1

                    End If

                End If

                SetObjectHighLight(TheAirVentHoleTag, TheAirVentHoleIndex, CurveKeepHighLight)

                ' The boundary curves are restored from the group's TheManuVentBoundaryTitle
                ' attributes into LocalAddCurveTag/LocalAddCurveIndex. The next DrawAirVentHole
                ' then filters against the same boundary.
                GetAddCurveBoundaryByGroupObj(theDimObject, "TheManuVentBoundaryTitle", LocalAddCurveTag, LocalAddCurveIndex)
            End If
        Catch ex As Exception

        End Try
        Me.Visible = True
        Me.Enabled = True
        Me.BringToFront()
    End Sub
End Class
