' Configures NX CAM surface contour operations and supports the interactive steps around them.
' Tolerance and cut settings go through a SurfaceContourBuilder opened on an existing operation.
' The curve-drive routine turns each prepared record in CamDriveCurveObjStruct into one section,
' choosing where its chain starts from the record's end points relative to a center point. Sorting
' helpers reorder record arrays in place by angle or by string key. The selection routines write
' picked names or points into text files under TheVBtoGripPathName, and the point routines then
' run a GRIP program while the WCS is switched and restored; the rest pick a tool-axis vector or
' restore curve colors, all through module-level state such as NXCAMSetup, ufSess and the
' drive-curve arrays.
Option Compare Text
Option Strict Off
Imports System
Imports NXOpen
Imports System.Math
Imports System.Windows.Forms
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.CAM
Imports NXOpen.Tool

Partial Module Module_NX_CAM
    ''' <summary>
    ''' Opens a builder on the given operation, applies the shared cut parameters, writes the
    ''' boundary and profile tolerances, then commits. Returns at once when ThisOperation is
    ''' Nothing, and reports any exception in a message box.
    ''' </summary>
    Public Sub SetSurfaceContourMillingOperationCutParam(ByRef workPart As Part, ByRef ThisOperation As NXOpen.CAM.Operation, ByVal RapidFlag As Integer)
        If ThisOperation Is Nothing Then Exit Sub
        Try
            Dim theBuilder As SurfaceContourBuilder
            theBuilder = workPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)
            Call SetSurfaceContourBuilderCutParam(theBuilder, RapidFlag)

            With theBuilder
                '边界容差是指的理论边界与实际生成边界的最大距离和，经过测试，外边界容差是上述所说的最大距离和值，但是内边界容差是小于或者等于最大距离和值的（当值=1时：大多数内边界与理论边界相等，但是会有最大距离的微小变化）
                Dim DoubleValue(1) As Double
                DoubleValue(0) = NXCAMSetup.ToleranceBoundary          '用CGTECH的容差
                DoubleValue(1) = NXCAMSetup.ToleranceBoundary
                ' Both entries of DoubleValue are passed in one call as the inner and outer
                ' boundary tolerance, so the two get the same ToleranceBoundary value.
                .DmboundaryBuilder.SetDmBndIntolOuttol(DoubleValue) 'setter method to combine multiple value inputs
                Dim Inheritable2dLengthValue As NXOpen.CAM.Inheritable2dLength = Nothing
                'set value
                Inheritable2dLengthValue = .CutParameters.Tolerances
                Inheritable2dLengthValue.Value0 = NXCAMSetup.FaceProfileTolearnce
                Inheritable2dLengthValue.Value1 = NXCAMSetup.FaceProfileTolearnce

                ' The tool path tolerance replaces the face profile tolerance only when
                ' DriveTypeFlag is 0 or 1, VarTaxisType is 6, AddToolAxis is False and
                ' InsertToolAxisMethod is 1. Every other combination keeps the face profile
                ' values.
                If (NXCAMSetup.DriveTypeFlag = 0 Or NXCAMSetup.DriveTypeFlag = 1) And NXCAMSetup.VarTaxisType = 6 And NXCAMSetup.AddToolAxis = False And NXCAMSetup.InsertToolAxisMethod = 1 Then
                    Inheritable2dLengthValue.Value0 = NXCAMSetup.FaceProfileToolPathTolearnce
                    Inheritable2dLengthValue.Value1 = NXCAMSetup.FaceProfileToolPathTolearnce
                End If

                theBuilder.Commit()
                theBuilder.Destroy()
            End With
        Catch Ex As Exception
            MsgBox(Ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the curve drive with one section per entry of CamDriveCurveObjStruct, each holding
    ''' that entry's chain of curves with a seed curve and a help point at the same end. The array
    ''' must be filled before the call; an empty array leaves the operation with no drive curves.
    ''' The builder is destroyed in Finally whether Commit succeeds or not.
    ''' </summary>
    Private Sub SetSurfaceContourMillingOperationCurveDrive(ByRef workPart As Part, ByRef ThisOperation As NXOpen.CAM.Operation, ByVal RapidFlag As Integer)
        Dim CuvDrvTolearnce As Double = 0.0254
        Dim CuvDrvAngTolearnce As Double = 0.5
        ' When UseCustomTolearnce is False, the modeling distance and angle tolerances are read
        ' from the session. The distance value is replaced per record at the top of the loop, so
        ' only the angle tolerance from here reaches CreateSection.
        If UseCustomTolearnce = True Then
            CuvDrvTolearnce = TheLineTolearnce
            CuvDrvAngTolearnce = TheAngleTolearnce
        Else
            ufSess.Modl.AskDistanceTolerance(CuvDrvTolearnce)
            ufSess.Modl.AskAngleTolerance(CuvDrvAngTolearnce)

        End If


        Dim theBuilder As SurfaceContourBuilder = Nothing
        Try
            theBuilder = workPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)

            '设置进刀参数
            If NXCAMSetup.CamParmSwitchOpen Then
                SetSurfaceContourBuilderCutParam(theBuilder, RapidFlag)

            End If

            theBuilder.CleanupType = SurfaceContourBuilder.CleanupTypes.None
            theBuilder.SetDriveMethod(SurfaceContourBuilder.DriveMethodTypes.Curve) '设置驱动类型为曲线驱动
            Dim DrivePoint As CAM.DriveChainItemBuilder
            Dim SectionList(CamDriveCurveObjStruct.Length - 1) As Section
            Dim CurveList() As IBaseCurve
            Dim ChainInt, CurveInt As Integer
            Dim DumRule As CurveDumbRule         '曲线规则
            Dim rule1(0) As SelectionIntentRule  '驱动链选择规则
            Dim ContrAxisDirection As NXOpen.Point3d
            Dim NullNXOpen_NXObject As NXOpen.NXObject = Nothing

            '成员映射到ACS
            Dim startPt1(2), startPt2(2), endPt1(2), endPt2(2), ChairCenterPt(2) As Double
            Dim StartChairLength, EndChairLength, MoveLength, RotZAng, StartPER, EndPER As Double
            ' Type 0 steps along the drive curve by tolerance and type 1 by a fixed number of
            ' segments; any other value leaves the builder's step type as it was.
            Select Case NXCAMSetup.CurveDriveTolearnceType
                Case 0
                    theBuilder.DmcurveBuilder.DpmcvStepType = CAM.DmCurveBuilder.DpmcvStepTypes.Tolerance
                    theBuilder.DmcurveBuilder.DpmcvStepTolBuilder.Value = NXCAMSetup.CurveDriveTolearnceValue
                Case 1
                    theBuilder.DmcurveBuilder.DpmcvStepType = CAM.DmCurveBuilder.DpmcvStepTypes.NumberOfSegments
                    theBuilder.DmcurveBuilder.DpmcvNumSegsBuilder.Value = NXCAMSetup.CurveDriveSegmentNum
            End Select
            ' Existing drive curves are cleared first, so running this again does not stack
            ' duplicate sections on the operation.
            theBuilder.DmcurveBuilder.DpmcvDriveCurves.Clear(0)
            ChairCenterPt(0) = NXCAMSetup.xCenterPoint
            ChairCenterPt(1) = NXCAMSetup.yCenterPoint
            ChairCenterPt(2) = NXCAMSetup.zCenterPoint
            For i As Integer = 0 To CamDriveCurveObjStruct.Length - 1

                CuvDrvTolearnce = CamDriveCurveObjStruct(i).FinalTolearnceForCurveDrive
                '#####创建截面选择的点####
                SectionList(i) = workPart.Sections.CreateSection(0.95 * CuvDrvTolearnce, CuvDrvTolearnce, CuvDrvAngTolearnce)
                SectionList(i).SetAllowedEntityTypes(Section.AllowTypes.CurvesAndPoints)
                SectionList(i).SetInterpart(False)
                SectionList(i).AllowSelfIntersection(True)
                SectionList(i).DistanceTolerance = CuvDrvTolearnce
                SectionList(i).SkipSorting(False)
                ' The drive curve item is appended while its section is still empty; AddToSection
                ' fills it at the end of this iteration.
                DrivePoint = theBuilder.DmcurveBuilder.CreateDpmcvDriveCurve(SectionList(i))
                theBuilder.DmcurveBuilder.DpmcvDriveCurves.Append(DrivePoint)
                ' With RightTopStart, the record's start and end are swapped into the working
                ' arrays, so the start copies hold EndPoint. The copies ending in 2 keep the
                ' record coordinates unmapped and later become the help point. The copies ending
                ' in 1 are mapped and shifted for the geometry tests.
                If Not NXCAMSetup.RightTopStart Then
                    MoveTwoPt(CamDriveCurveObjStruct(i).StartPoint, startPt1)
                    MoveTwoPt(CamDriveCurveObjStruct(i).EndPoint, endPt1)
                    MoveTwoPt(CamDriveCurveObjStruct(i).StartPoint, startPt2)
                    MoveTwoPt(CamDriveCurveObjStruct(i).EndPoint, endPt2)
                Else
                    MoveTwoPt(CamDriveCurveObjStruct(i).StartPoint, endPt1)
                    MoveTwoPt(CamDriveCurveObjStruct(i).EndPoint, startPt1)
                    MoveTwoPt(CamDriveCurveObjStruct(i).StartPoint, endPt2)
                    MoveTwoPt(CamDriveCurveObjStruct(i).EndPoint, startPt2)
                End If
                ' Only the copies ending in 1 are mapped to WCS and then shifted so the center
                ' point becomes the origin; their lengths are therefore distances from that
                ' center.
                MapACS_to_WCS(endPt1)
                MapACS_to_WCS(startPt1)
                endPt1(0) = endPt1(0) - ChairCenterPt(0)
                endPt1(1) = endPt1(1) - ChairCenterPt(1)
                endPt1(2) = endPt1(2) - ChairCenterPt(2)
                startPt1(0) = startPt1(0) - ChairCenterPt(0)
                startPt1(1) = startPt1(1) - ChairCenterPt(1)
                startPt1(2) = startPt1(2) - ChairCenterPt(2)

                ' RotZAng is the polar angle of the midpoint of the two shifted points. MoveLength
                ' is a quarter of the chord between them and acts as the margin for the length
                ' tests below.
                RotZAng = Atan2(0.5 * (endPt1(1) + startPt1(1)), 0.5 * (endPt1(0) + startPt1(0)))
                StartChairLength = LengthOfVect(startPt1)
                EndChairLength = LengthOfVect(endPt1)
                MoveLength = 0.25 * DistOfTwoPt(endPt1, startPt1)
                ' Both shifted points get the same Rot_z call with -RotZAng before their angles
                ' are taken with Atan2, so StartPER and EndPER are compared after that common
                ' turn.
                Rot_z(startPt1, -RotZAng)
                Rot_z(endPt1, -RotZAng)
                ' RadianToDegree is 180/π. StartPER holds endPt1's angle and EndPER holds
                ' startPt1's angle, both in degrees.
                StartPER = RadianToDegree * Atan2(endPt1(1), endPt1(0))
                EndPER = RadianToDegree * Atan2(startPt1(1), startPt1(0))

                ' CurveIndex is the last valid index into CurvTag, so CurveList gets CurveIndex +
                ' 1 entries; for example, CurveIndex 2 loads CurvTag(0) through CurvTag(2).
                CurveInt = CamDriveCurveObjStruct(i).CurveIndex
                ReDim CurveList(CurveInt)

                '创建IbaseCurve
                For ChainInt = 0 To CurveInt
                    CurveList(ChainInt) = NXOpen.Utilities.NXObjectManager.Get(CamDriveCurveObjStruct(i).CurvTag(ChainInt))
                Next
                ' After reversing, CurveList(0) holds CurvTag(CurveInt) and CurveList(CurveInt)
                ' holds CurvTag(0), which matches the swapped start and end points.
                If NXCAMSetup.RightTopStart Then System.Array.Reverse(CurveList)

                ' One dumb curve rule takes every curve of the chain; rule1 is reused and
                ' overwritten on each iteration.
                DumRule = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(CurveList)

                rule1(0) = DumRule



                '添加成员
                If NXCAMSetup.RightTopStart Then
                    If EndChairLength >= StartChairLength + MoveLength Then
                        ContrAxisDirection = New Point3d(endPt2(0), endPt2(1), endPt2(2))
                        ' ContrAxisDirection fills the help-point argument of AddToSection next to
                        ' the seed curve, and both connector arguments are Nothing.
                        SectionList(i).AddToSection(rule1, CurveList(CurveInt), NullNXOpen_NXObject, NullNXOpen_NXObject, ContrAxisDirection, Section.Mode.Create, False)
                    ElseIf EndChairLength <= StartChairLength - MoveLength Then
                        ContrAxisDirection = New Point3d(startPt2(0), startPt2(1), startPt2(2))
                        SectionList(i).AddToSection(rule1, CurveList(0), NullNXOpen_NXObject, NullNXOpen_NXObject, ContrAxisDirection, Section.Mode.Create, False)
                    ElseIf EndPER >= StartPER Then
                        ContrAxisDirection = New Point3d(endPt2(0), endPt2(1), endPt2(2))
                        SectionList(i).AddToSection(rule1, CurveList(CurveInt), NullNXOpen_NXObject, NullNXOpen_NXObject, ContrAxisDirection, Section.Mode.Create, False)
                    Else
                        ContrAxisDirection = New Point3d(startPt2(0), startPt2(1), startPt2(2))
                        SectionList(i).AddToSection(rule1, CurveList(0), NullNXOpen_NXObject, NullNXOpen_NXObject, ContrAxisDirection, Section.Mode.Create, False)
                    End If
                ElseIf EndChairLength >= StartChairLength + MoveLength Then
                    ContrAxisDirection = New Point3d(startPt2(0), startPt2(1), startPt2(2))
                    SectionList(i).AddToSection(rule1, CurveList(0), NullNXOpen_NXObject, NullNXOpen_NXObject, ContrAxisDirection, Section.Mode.Create, False)
                ElseIf EndChairLength <= StartChairLength - MoveLength Then
                    ContrAxisDirection = New Point3d(endPt2(0), endPt2(1), endPt2(2))
                    SectionList(i).AddToSection(rule1, CurveList(CurveInt), NullNXOpen_NXObject, NullNXOpen_NXObject, ContrAxisDirection, Section.Mode.Create, False)
                ElseIf EndPER >= StartPER Then
                    ContrAxisDirection = New Point3d(startPt2(0), startPt2(1), startPt2(2))
                    SectionList(i).AddToSection(rule1, CurveList(0), NullNXOpen_NXObject, NullNXOpen_NXObject, ContrAxisDirection, Section.Mode.Create, False)
                Else
                    ContrAxisDirection = New Point3d(endPt2(0), endPt2(1), endPt2(2))
                    SectionList(i).AddToSection(rule1, CurveList(CurveInt), NullNXOpen_NXObject, NullNXOpen_NXObject, ContrAxisDirection, Section.Mode.Create, False)
                End If
            Next

            '设置偏移值
            With theBuilder
                ' Curve offset and tool contact shift are set to override with zero, so no
                ' inherited value moves the path away from the drive curves.
                .CurveOffset.InheritanceStatus = False
                .CurveOffset.Intent = NXOpen.CAM.ParamValueIntent.Override
                .CurveOffset.Value = 0.0
                .ToolContactShift.InheritanceStatus = False
                .ToolContactShift.Intent = NXOpen.CAM.ParamValueIntent.Override
                .ToolContactShift.Value = 0.0

                '提交并且销毁ProfileMillingOperationBuilder
                '如果成功，则提交的对象不是Nothing
                .Commit()
            End With


        Catch Ex As Exception
            MsgBox("曲线驱动设置操作失败" & Ex.ToString)
        Finally
            ' Destroy in Finally releases the builder even when a section step or Commit throws.
            If theBuilder IsNot Nothing Then theBuilder.Destroy()
        End Try
    End Sub
    ''####按照坐标角度数值排列数组
    Public Sub IndexObjByAngle(ByRef ThisCamObj() As CurveObject_Structure)
        ' Reorders the array in place by ascending Angle. Angles and an index array are sorted
        ' together, then each slot is refilled from the tempObj snapshot; reading from ThisCamObj
        ' directly could pick entries already overwritten. Array.Sort is not stable, so records
        ' with equal angles may change their relative order. An empty array leaves nothing to
        ' sort.
        Dim i As Integer = 0
        Dim LastIndex As Integer = ThisCamObj.Length() - 1
        Dim tempAng(LastIndex) As Double
        Dim tempIndex(LastIndex) As Integer
        Dim tempObj(LastIndex) As CurveObject_Structure

        ThisCamObj.CopyTo(tempObj, 0)

        For i = 0 To LastIndex
            tempIndex(i) = i
        Next

        Try
            For i = 0 To LastIndex
                tempAng(i) = ThisCamObj(i).Angle
            Next
            ' tempIndex follows its keys through the sort, so it records where each sorted angle
            ' came from; for example, angles (30, 10, 20) give tempIndex (1, 2, 0).
            Array.Sort(Of Double, Integer)(tempAng, tempIndex, 0, LastIndex + 1)

            For i = 0 To LastIndex
                ThisCamObj(i) = tempObj(tempIndex(i))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            tempAng = Nothing
        End Try

    End Sub
    '#####按照复合字符串进行排列
    Public Sub IndexObjByComplexStr(ByRef ThisCamObj() As CurveObject_Structure)
        ' Uses the same snapshot-and-index scheme keyed by Complex_String. Array.Sort on String
        ' keys uses the default culture-sensitive comparer, not Option Compare Text, so the order
        ' follows the current culture's rules.
        Dim i As Integer = 0
        Dim LastIndex As Integer = ThisCamObj.Length() - 1
        Dim tempKey(LastIndex) As String
        Dim tempIndex(LastIndex) As Integer
        Dim tempObj(LastIndex) As CurveObject_Structure

        ThisCamObj.CopyTo(tempObj, 0)

        For i = 0 To LastIndex
            tempIndex(i) = i
        Next

        Try
            For i = 0 To LastIndex
                tempKey(i) = ThisCamObj(i).Complex_String
            Next
            Array.Sort(Of String, Integer)(tempKey, tempIndex, 0, LastIndex + 1)

            For i = 0 To LastIndex
                ThisCamObj(i) = tempObj(tempIndex(i))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try

    End Sub
    ''' <summary>
    ''' An overload of the angle sort for CamFinallyCharDriveStruct arrays, using the same
    ''' snapshot-and-index method.
    ''' </summary>
    Public Sub IndexObjByAngle(ByRef ThisCamObj() As CamFinallyCharDriveStruct)
        Dim i As Integer = 0
        Dim LastIndex As Integer = ThisCamObj.Length() - 1
        Dim tempAng(LastIndex) As Double
        Dim tempIndex(LastIndex) As Integer
        Dim tempObj(LastIndex) As CamFinallyCharDriveStruct

        ThisCamObj.CopyTo(tempObj, 0)

        For i = 0 To LastIndex
            tempIndex(i) = i
        Next

        Try
            For i = 0 To LastIndex
                tempAng(i) = ThisCamObj(i).Angle
            Next
            Array.Sort(Of Double, Integer)(tempAng, tempIndex, 0, LastIndex + 1)

            For i = 0 To LastIndex
                ThisCamObj(i) = tempObj(tempIndex(i))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try

    End Sub

    ''#####点选面法线的面
    Public Function SelectFaceForNormalLine(ByVal MessageStr As String) As Boolean
        ' Lets the user pick objects matching the mask. Each picked object gets a generated name
        ' unless it already has the ZCWFACE3D_ prefix, and every name is written to
        ' FaceNameForNormalLine.txt, followed by an END_OF_NAME line. Returns True only after the
        ' whole file is written; a cancelled selection or an exception inside the Try returns
        ' False.
        Dim WriteObj As IO.StreamWriter = Nothing
        Dim EndFlag As Boolean = False
        Dim PointInt As Integer
        Dim TheSelectPoint(0) As Selection.MaskTriple
        Dim TheNXobj() As NXObject = Nothing
        Dim TheObjName As String
        Dim NowTimeString As String
        NowTimeString = SetNowTimeString()
        Try
            SelectFaceForNormalLine = False
            TheSelectPoint(0).Type = 71               'NX类型
            TheSelectPoint(0).Subtype = 2             'NX子类型
            TheSelectPoint(0).SolidBodySubtype = 0
            If SelectNXObjects(MessageStr, EndFlag, TheSelectPoint, TheNXobj) = False Then
                SelectFaceForNormalLine = False
                Exit Function
            End If
            Dim PointLength As Integer = TheNXobj.Length() - 1
            If System.IO.File.Exists(TheVBtoGripPathName & "\FaceNameForNormalLine.txt") Then System.IO.File.Delete(TheVBtoGripPathName & "\FaceNameForNormalLine.txt")
            WriteObj = New System.IO.StreamWriter(TheVBtoGripPathName & "\FaceNameForNormalLine.txt", False, System.Text.Encoding.Default) '写入UniGraphics文件名
            For PointInt = 0 To PointLength
                TheObjName = ""
                Try
                    ' If AskName throws, the name stays empty and the object receives a generated
                    ' name.
                    ufSess.Obj.AskName(TheNXobj(PointInt).Tag, TheObjName)
                Catch ex As Exception
                    TheObjName = ""
                End Try

                ' The prefix test uses ToUpper, so a prefix in any letter case is kept. A
                ' generated name joins the prefix, the time string taken at entry and the
                ' selection index; the object at index 3, for example, gets a name ending in _3.
                If Not TheObjName.ToUpper.StartsWith("ZCWFACE3D_") Then
                    TheObjName = "ZCWFACE3D_" & NowTimeString & "_" & PointInt.ToString
                    TheNXobj(PointInt).SetName(TheObjName)
                End If
                WriteObj.WriteLine(TheObjName)
            Next
            WriteObj.WriteLine("END_OF_NAME")
            WriteObj.Close()
            SelectFaceForNormalLine = True
        Catch ex As Exception

        Finally
            ' Close in Finally releases the file when writing fails partway; after the normal
            ' close, this second Close has no effect.
            If WriteObj IsNot Nothing Then WriteObj.Close()
        End Try

    End Function
    '#####根据一个面的法向矢量来创建曲线驱动的刀轴#####
    Public Sub CreatNormalVectForToolAxis()
        ' Switches the WCS to TheCurrentWcs and asks for the normal line length. It then loops:
        ' each picked point is written with the length to NormalFacePointName.txt and the GRIP
        ' program is run, until SelectWcsPosition returns False. Finally restores the saved WCS,
        ' and a point with a fixed name is deleted afterwards.
        Dim ProjectPoint(2) As Double
        Dim Endflag As Boolean
        Dim TheWCScsys As Tag
        TheWCScsys = Tag.Null
        Try
            '设置为活动坐标系,也就是默认坐标系
            ufSess.Csys.AskWcs(TheWCScsys)
            ufSess.Csys.SetWcs(TheCurrentWcs)

            CloseShowMessageDialog = False
            ' A negative index means no tire side face was chosen. Exit Sub still runs Finally, so
            ' the WCS is restored, but it skips the point clean-up after it.
            If TheTireSideFaceIndex < 0 Then
                MsgBox("还没有选择胎侧曲面！请从主窗口中选择。", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
                Exit Sub
            Else
                '设置坐标线名称
                SetFaceNameForGrip(TheTireSideFaceTag, TheTireSideFaceIndex)

                ' The prompt repeats while the answer is empty, which includes a cancelled box.
                ' Text whose Val is below 10, including non-numeric text (Val gives 0), becomes
                ' "10.0"; for example, "5" turns into "10.0" while "12.5" is kept.
                Do
                    FaceNormalLineLength = InputBox("请输入法线长度(不小于10mm)", "输入法线长度", FaceNormalLineLength)
                Loop Until FaceNormalLineLength <> ""
                If Val(FaceNormalLineLength) < 10.0 Then
                    FaceNormalLineLength = "10.0"
                End If

                If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then ShowTempMessage("选择刀轴位置点 -该点沿WCS的Z轴投影到被加工曲面上，在投影点创建法向刀轴")
                Endflag = SelectWcsPosition("选择法线定位点", ProjectPoint)


                Do While Endflag = True
                    ' The file is overwritten on each pick, so only the current point, rounded to
                    ' 9 decimals, and the length are in it when the GRIP run starts.
                    Dim WriteCenterObject As New IO.StreamWriter(TheVBtoGripPathName & "\NormalFacePointName.txt", False, System.Text.Encoding.Default)
                    WriteCenterObject.WriteLine(Math.Round(ProjectPoint(0), 9))
                    WriteCenterObject.WriteLine(Math.Round(ProjectPoint(1), 9))
                    WriteCenterObject.WriteLine(Math.Round(ProjectPoint(2), 9))
                    WriteCenterObject.WriteLine(FaceNormalLineLength)
                    WriteCenterObject.Close()

                    Try
                        Dim ArgArray(0) As Object                   ' Declare the array of arguments to pass
                        ArgArray(0) = "0"                              ' Initialize a parameter
                        ' Exceptions from the GRIP run are swallowed, so a failed run does not end
                        ' the picking loop.
                        TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\FaceNormalLine.grx", ArgArray)   '运行Grip
                    Catch ex As Exception

                    End Try


                    Endflag = SelectWcsPosition("选择法线定位点", ProjectPoint)
                Loop
            End If

        Catch ex As Exception
        Finally
            ' Runs whether the loop ends normally or by exception, resetting the dialog flag and
            ' the saved WCS.
            CloseShowMessageDialog = True
            '返回原始坐标系
            ufSess.Csys.SetWcs(TheWCScsys)
        End Try
        Try
            Dim ThePointTag As Tag
            ThePointTag = Tag.Null
            ' Finds a point with this fixed name in the work part and deletes it; only the first
            ' match is removed per call, and errors are ignored.
            ufSess.Obj.CycleByNameAndType(TheWorkPart.Tag, "ZCWTEMPPOINT730512000000000042", UFConstants.UF_point_type, False, ThePointTag)
            If ThePointTag <> Tag.Null Then ufSess.Obj.DeleteObject(ThePointTag)
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Runs the same picking loop, but takes the line length as an argument and sets a WCS first.
    ''' The unit X and Y axes of the current WCS and the origin typed in TheMainForm's X, Y and Z
    ''' boxes are mapped to absolute and passed to SetWcsByTwoVect. There is no tire side face check
    ''' here, and coordinates are rounded to 12 decimals.
    ''' </summary>
    Public Sub CreatNormalVectForToolAxis(ByVal NormalLineLen As Double)
        Dim ProjectPoint(2) As Double
        Dim Endflag As Boolean
        Dim TheWCScsys As Tag
        TheWCScsys = Tag.Null
        ' The WCS is saved before the new one is set, so Finally can restore it.
        ufSess.Csys.AskWcs(TheWCScsys)
        Dim TheMatrixCoord(2) As Double, TheMatrixPoint(2) As Double, TheOrigin(2) As Double
        TheMatrixCoord(0) = 1
        TheMatrixCoord(1) = 0
        TheMatrixCoord(2) = 0
        TheMatrixPoint(0) = 0
        TheMatrixPoint(1) = 1
        TheMatrixPoint(2) = 0
        ' The text box strings convert implicitly to Double under Option Strict Off; this happens
        ' before the Try.
        TheOrigin(0) = TheMainForm.TextBox_X.Text
        TheOrigin(1) = TheMainForm.TextBox_Y.Text
        TheOrigin(2) = TheMainForm.TextBox_Z.Text
        '将该坐标系的矢量映射到临时坐标系
        MapVectWCS_to_ACS(TheMatrixCoord)
        MapVectWCS_to_ACS(TheMatrixPoint)
        MapWCS_to_ACS(TheOrigin)
        SetWcsByTwoVect(TheMatrixCoord, TheMatrixPoint, TheOrigin)
        Try

            CloseShowMessageDialog = False
            '设置坐标线名称
            SetFaceNameForGrip(TheTireSideFaceTag, TheTireSideFaceIndex)
            If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then ShowTempMessage("选择刀轴位置点 -该点沿WCS的Z轴投影到被加工曲面上，在投影点创建法向刀轴")
            Endflag = SelectWcsPosition("选择法线定位点", ProjectPoint)


            Do While Endflag = True
                Dim WriteCenterObject As New IO.StreamWriter(TheVBtoGripPathName & "\NormalFacePointName.txt", False, System.Text.Encoding.Default)
                WriteCenterObject.WriteLine(Math.Round(ProjectPoint(0), 12))
                WriteCenterObject.WriteLine(Math.Round(ProjectPoint(1), 12))
                WriteCenterObject.WriteLine(Math.Round(ProjectPoint(2), 12))
                WriteCenterObject.WriteLine(NormalLineLen)
                WriteCenterObject.Close()

                Try
                    Dim ArgArray(0) As Object                   ' Declare the array of arguments to pass
                    ArgArray(0) = "0"                              ' Initialize a parameter
                    TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\FaceNormalLine.grx", ArgArray)   '运行Grip
                Catch ex As Exception

                End Try


                Endflag = SelectWcsPosition("选择法线定位点", ProjectPoint)
            Loop
        Catch ex As Exception
        Finally
            CloseShowMessageDialog = True
            '返回原始坐标系
            ufSess.Csys.SetWcs(TheWCScsys)
        End Try
        Try
            Dim ThePointTag As Tag
            ThePointTag = Tag.Null
            ufSess.Obj.CycleByNameAndType(TheWorkPart.Tag, "ZCWTEMPPOINT730512000000000042", UFConstants.UF_point_type, False, ThePointTag)
            If ThePointTag <> Tag.Null Then ufSess.Obj.DeleteObject(ThePointTag)
        Catch ex As Exception

        End Try

    End Sub
    '按照所选择的直驱动轮廓线作为刀轨方向
    Public Sub GetToolVectBySelectedLine(ByRef ThisVect() As Double, ByRef ThisPt() As Double)
        ' Shows a cone at the stored tool axis point and direction, then asks for a vector with
        ' those values as defaults. ThisVect and ThisPt are written only when statusValue is 2;
        ' otherwise they keep what the caller passed. Both need at least three elements.
        Dim statusValue As Integer
        Dim PointStr(2), result(2) As Double
        CloseShowMessageDialog = False
        If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
            If OperationHasBeenCreated = True Then
                ShowTempMessage("选取刀轴 - 如果刀轴已经正确创建，可以取消本次操作")
            End If
        End If

        PointStr(0) = NXCAMSetup.xToolAxisPt
        PointStr(1) = NXCAMSetup.yToolAxisPt
        PointStr(2) = NXCAMSetup.zToolAxisPt

        result(0) = NXCAMSetup.xToolAxis
        result(1) = NXCAMSetup.yToolAxis
        result(2) = NXCAMSetup.zToolAxis

        ufSess.Disp.Conehead(-1, PointStr, result, 0)
        '选出刀轴矢量
        Try

            ' Access is locked before SpecifyVector and unlocked in Finally, so the lock is
            ' released even if the dialog throws.
            ufSess.Ui.LockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
            ufSess.Ui.SetStatus("选取矢量刀轴")
            ufSess.Ui.SpecifyVector("选取刀轴矢量", 13, 1, result, PointStr, statusValue)
            ufSess.Ui.SetStatus("选取刀轴矢量")
            '如果点选了矢量
            If statusValue = 2 Then
                '点选的坐标点
                ThisPt(0) = PointStr(0)
                ThisPt(1) = PointStr(1)
                ThisPt(2) = PointStr(2)
                ThisVect(0) = result(0)
                ThisVect(1) = result(1)
                ThisVect(2) = result(2)
            End If

        Catch ex As Exception
        Finally
            CloseShowMessageDialog = True
            ufSess.Ui.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
        End Try
    End Sub
    '复制结构体
    Public Sub CopyToDriveCurveStruct(ByRef DriveCurveStruct1 As DriveCurve_Structure, ByRef DriveCurveStruct2 As DriveCurve_Structure)
        ' Copies the five fields of the first structure into the second; only the second argument
        ' changes.
        DriveCurveStruct2.CurveTag = DriveCurveStruct1.CurveTag                 '曲线标记
        DriveCurveStruct2.DisplayProps = DriveCurveStruct1.DisplayProps  '原始显示属性
        DriveCurveStruct2.Name = DriveCurveStruct1.Name                         '曲线标记名字
        DriveCurveStruct2.SelectedColor = DriveCurveStruct1.SelectedColor  '选择时候的颜色0-默认颜色
        DriveCurveStruct2.SelectedName = DriveCurveStruct1.SelectedName  '选择时候的名称
    End Sub
    ''' <summary>
    ''' Restores the saved DisplayProps color of every outer and then every inner drive curve, then
    ''' sets each array to Nothing so a repeat call does nothing. Each list has its own Try, so a
    ''' failure on the outer curves does not stop the inner ones; a failure partway through a list
    ''' skips its remaining curves and leaves that array set.
    ''' </summary>
    Public Sub UnHighLightClosedBoundary()
        Dim ThisInt As Integer
        Try
            If OutDriveCurve IsNot Nothing Then
                For ThisInt = 0 To OutDriveCurve.Length - 1
                    ufSess.Obj.SetColor(OutDriveCurve(ThisInt).CurveTag, OutDriveCurve(ThisInt).DisplayProps.color)
                Next
                OutDriveCurve = Nothing
            End If
        Catch ex As Exception

        End Try
        Try
            If InDriveCurve IsNot Nothing Then
                For ThisInt = 0 To InDriveCurve.Length - 1
                    ufSess.Obj.SetColor(InDriveCurve(ThisInt).CurveTag, InDriveCurve(ThisInt).DisplayProps.color)
                Next
                InDriveCurve = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Outer-only version of the color restore; InDriveCurve is left untouched.
    ''' </summary>
    Public Sub UnHighLightExternalClosedBoundary()

        Try
            If OutDriveCurve IsNot Nothing Then
                Dim ThisInt As Integer
                For ThisInt = 0 To OutDriveCurve.Length - 1
                    ufSess.Obj.SetColor(OutDriveCurve(ThisInt).CurveTag, OutDriveCurve(ThisInt).DisplayProps.color)
                Next
                OutDriveCurve = Nothing
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Inner-only version of the color restore; OutDriveCurve is left untouched.
    ''' </summary>
    Public Sub UnHighLightInternalClosedBoundary()

        Try
            If InDriveCurve IsNot Nothing Then
                Dim ThisInt As Integer
                For ThisInt = 0 To InDriveCurve.Length - 1
                    ufSess.Obj.SetColor(InDriveCurve(ThisInt).CurveTag, InDriveCurve(ThisInt).DisplayProps.color)
                Next
                InDriveCurve = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Restores colors saved as the string user attribute ThisCurveIniColorTitle, converted with
    ''' CInt. Curves without that attribute keep their current color. The tag array is not cleared,
    ''' so the restore can run again.
    ''' </summary>
    Public Sub UnHighLightTheMixedBoundaryClosedAndOpenedCurve()
        Dim ThisNXobject As NXObject
        Dim CurveInt, ThisCurveColor As Integer

        Try
            If TheMixedBoundaryClosedAndOpenedCurveTag IsNot Nothing Then
                For CurveInt = 0 To TheMixedBoundaryClosedAndOpenedCurveTag.Length - 1
                    ThisNXobject = NXOpen.Utilities.NXObjectManager.Get(TheMixedBoundaryClosedAndOpenedCurveTag(CurveInt))
                    If ThisNXobject.HasUserAttribute("ThisCurveIniColorTitle", NXOpen.NXObject.AttributeType.String, -1) Then
                        ThisCurveColor = CInt(ThisNXobject.GetUserAttribute("ThisCurveIniColorTitle", NXOpen.NXObject.AttributeType.String, -1).StringValue)
                        ufSess.Obj.SetColor(TheMixedBoundaryClosedAndOpenedCurveTag(CurveInt), ThisCurveColor)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
End Module
