' Keeps the shared state and helpers for NX CAM milling and drilling work. Module-level fields
' hold selected geometry, tool references, point coordinates and cutting settings, so separate
' routines can fill them in and read them back later. The helpers highlight arrays of NX objects,
' add a named program group under an existing CAM group, and turn a text tool library into a
' line-per-value file before running a GRIP program. All state is Public and module-wide, so
' whatever a routine writes here stays until another routine overwrites or resets it.
Imports NXOpen
Imports NXOpen.CAM
Imports NXOpen.Utilities

Imports NXOpen.UF
Imports System.Text
Imports NXOpen.GeometricUtilities
Imports System.IO
Imports System.Windows.Forms
Imports System.DirectoryServices
Imports System.Management
Imports NXOpen.Assemblies
Imports NXOpen.BlockStyler
Imports ArcText.ModuleDALBEZO_Mill

Module ModuleDALBEZO_Mill

    '建立用户工具库（或是铣工具库）的全局类型变量
    Public Structure UsersToolStructure
        ''' <summary>
        ''' No field is initialized here, so each tool reference stays Nothing until some routine
        ''' assigns it; code reading them should test for Nothing.
        ''' </summary>
        Public MillTool_R As CAM.Tool
        Public MillTool_C As CAM.Tool
        Public MillTool_F As CAM.Tool

        Public MillTool_BotFloor As CAM.Tool
        Public MillTool_QC As CAM.Tool

        Public DrillTool_Hole As CAM.Tool
        Public DrillTool_Back As CAM.Tool

        Public DrillTool_Chmf As CAM.Tool
        Public DrillTool_PreDRill As CAM.Tool
    End Structure

    '创建用户工具库UsersToolStructure的变量HzcUsersToolLib
    Public DalbezoUsersToolLib As UsersToolStructure

    Public CM_BotFaceObj As Face = Nothing     '定义所选择的特征所在的底面

    '建立平面去除料所需要的基础图形的变量
    Public DalbezoPlanMillBoundCurveObj As Curve() = Nothing
    ''' <summary>
    ''' -1 marks an empty list. Passed as ObjIndex to HighLightObj, it fails the ObjIndex &gt;= 0
    ''' test, so nothing is touched. The other counters below start at the same value.
    ''' </summary>
    Public DalbezoPlanMillBoundNum As Integer = -1
    Public DalbezoPlanMillInsideCurveObj As Curve() = Nothing
    Public DalbezoPlanMillInsideCurveNum As Integer = -1

    Public Mill_K_Type_VerLevel As Boolean
    Public Mill_K_Type_VerTotalDepth As Double = 30

    '建立铣平面绕边框的工序变量和可能需要的钻孔
    Public DalbezoPreDrilArcObj(0) As NXObject

    '定义用于计算含有圆弧的切割方式中3点的位置
    Public DalbezoDrillConnectArcObj As NXObject()
    Public DalbezoDrillPtArcObj As NXObject() = Nothing
    Public DalbezoDrillPtArcNum As Integer = -1
    Public DALBEZODrillArcObj As NXObject() = Nothing
    Public DALBEZODrillArcNum As Integer = -1
    Public DalbezoDrillConnectArcNum As Integer = -1

    Public DALBEZODrillPushOuteArcObj As NXObject() = Nothing
    Public DALBEZODrillPushOutArcNum As Integer = -1
    Public DalbezoRadialLine As NXObject = Nothing

    Public DalbezoPtSelected As Boolean = False

    '定义铣削所需要的控制平面——安全平面和底面
    Public Structure PlanClearnceStruct
        ''' <summary>
        ''' A point on the plane plus its normal vector. Nothing in this module normalizes the
        ''' vector, so code using it should not assume unit length.
        ''' </summary>
        Public xPt As Double
        Public yPt As Double
        Public zpt As Double   'X，Y，Z为平面上的一个点位置
        Public xVect As Double
        Public yVect As Double
        Public zVect As Double  '为平面的法向量
    End Structure
    Public DalbezoPlanClearnce As PlanClearnceStruct

    '定义钻孔时所需要的3个点的位置，一个是圆弧点的数组用于计算中间圆弧点的位置
    Public DalbezoOutPt_2D(2) As Double
    ''' <summary>
    ''' Each of these arrays is declared with upper bound 2, so each holds three Doubles at indexes
    ''' 0 to 2.
    ''' </summary>
    Public DalbezoMidPt_2D(2) As Double
    Public DalbezoInsidePt_2D(2) As Double
    Public DalbezoFloorPtForBack(2) As Double

    ''' <summary>
    ''' Assigning one array variable to another shares the same storage rather than copying it. To
    ''' keep these arrays independent of the ones above, copy them element by element.
    ''' </summary>
    Public DalbezoOutPt_2D_Ini(2) As Double
    Public DalbezoMidPt_2D_Ini(2) As Double
    Public DalbezoInsidePt_2D_Ini(2) As Double

    '定义计算主轴向量
    Public DalbezoTopPt_3D(2) As Double  '定义圆弧中心所在的3D点
    Public DalbezoTopPt_3D_Back(2) As Double  '定义反钻的3D点
    Public DalbezoTopPt1(2) As Double  '定义一个圆弧上的点
    Public DalbezoTopPt2(2) As Double  '定义一个圆弧上的点
    Public DalbezoTopPt3(2) As Double  '定义一个圆弧上的点
    Public DalbezoPlanMillSplindleVect(2) As Double  '定义平面铣削的主轴向量

    Public DalbezoCsysTag As Tag

    '定义修改孔加工程序参数时，程序序号的一个标识
    Public DalbezoMillProgIndexChange As Boolean = False

    ''' <summary>
    ''' Groups every cutting, drilling, clearance and compensation setting in one value type. As a
    ''' Structure it is copied on assignment and when passed ByVal, so a routine that edits a copy
    ''' must hand it back for the change to last.
    ''' </summary>
    Public Structure CamCutParamStruct
        Public MillMethType As Integer
        Public DrillDepthTypeOn_Connect_5 As Double
        Public DrillDepthTypeOn_PushOut_5 As Double
        Public SpindleSpeed As Double
        Public CutFeedrat As Double
        Public EnageType As Integer      '定义是顺铣（1）还是逆铣（2）
        '定义是否设置夹角
        Public EnageClampAngle As Double
        Public EnageQiCaoClampAngle As Double
        Public EnageFloorClampAngle As Double
        Public ToolDiameter As Double
        Public CutPattern As NXOpen.CAM.CutPatternBuilder.Types
        Public PartStock As Double
        Public PartStock_F As Double
        Public PartStock_JX As Double
        Public FloorStock As Double
        Public PartSideStock As Double
        Public SideStepValue As Double
        Public CommonDepth As Double
        Public BoundarySide_ID As Integer
        Public InsideTol As Double
        Public OutTol As Double
        Public PrefTool As NXOpen.CAM.Tool
        Public OverLapDist As Double
        Public OverLapLength As Double
        Public ToolDiaPercentStepOver As Double
        Public ToolPathStepOver As Double
        Public BreakChip As Integer
        '添加钻孔时的一些 钻孔的类型
        Public DrillStep As Double
        Public DrillRtrcto As Double
        Public DrillDwell As Double
        Public TappingOpenID As Boolean
        Public TappingDelayID As Boolean
        Public TappingDelayTime As Double
        Public TappingPitchLen As Double
        Public TappingSpindleType As Integer
        Public UseToolDiaPercentEngID As Boolean
        Public ArcEngToolDep As Double
        Public ArcEngCircleDia As Double
        Public ArcEngCircleAngle As Double
        '铣削平面和铣削孔的安全平面和开始速度点
        Public EnageHeigth As Double
        Public RetractHeigth As Double
        Public EnageIniHeigth As Double
        Public MinClearnceDist_R As Double
        Public MinClearnceDist_C As Double
        Public MinClearnceDist_F1 As Double
        Public MinClearnceDist_F2 As Double

        Public MinClearnceDistB_R As Double
        Public MinClearnceDistB_C As Double
        Public MinClearnceDistB_F1 As Double
        Public MinClearnceDistB_F2 As Double

        Public MinClearnceDist_Drill As Double
        Public ChamferDia As Double
        Public ChamferSize As Double
        Public DalbezoDepthLocation As Integer
        Public MillFloorOnly As Boolean

        '定义是否采用预钻孔和钻孔类型的一个标识
        Public PreDrill_ID As Boolean
        Public PreDrillAutoPt As Boolean
        Public PreDrillPt_X As Double
        Public PreDrillPt_Y As Double
        Public PreDrillPt_Z As Double
        Public PreDrillDepthOffset As Double

        '定义开始切削的几种方式
        '其中 0    表示第一切削层开始
        '     1    表示沿着开始下刀的位置
        '     2    表示在切削起点位置 
        Public StartEnageLocation As Integer  '0 第一切削层开始 1 沿着第一切削开始下刀的位置 2 切削起点位置
        Public StartPoint_X As Double
        Public StartPoint_Y As Double
        Public StartPoint_Z As Double

        '定义安全平面的位置
        Public ClearncePlan_xPt As Double
        Public ClearncePlan_yPt As Double
        Public ClearncePlan_zPt As Double

        Public TopPlan_xPt As Double
        Public TopPlan_yPt As Double
        Public TopPlan_zPt As Double
        '底面的位置
        Public FloorPlan_xPt As Double
        Public FloorPlan_yPt As Double
        Public FloorPlan_zPt As Double
        '主轴轴向向量
        Public ToolAxis_xVect As Double
        Public ToolAxis_yVect As Double
        Public ToolAxis_zVect As Double

        '工件几何为
        Public PartPlan_xPt As Double
        Public PartPlan_yPt As Double
        Public PartPlan_zPt As Double

        Public ArcSpeedControl As Boolean
        Public ArcSpeedMinScale As Double
        Public ArcSpeedMaxScale As Double

        Public CornerSpeedControl As Boolean
        Public CornerSpeedOnlyOnSide As Boolean
        Public CornerSpeedDist_ToolPer As Double
        Public CornerSpeedStepNum As Integer
        Public CornerSpeedSlowTo As Double
        Public CornerSpeedMinAngle As Double
        Public CornerSpeedMaxAngle As Double

        ''刀具补偿设置
        Public ToolCompPosition As Integer
        Public ToolCompUnit As Integer
        Public ToolCompMinDist As Double
        Public ToolCompMinAngle As Double
        Public ToolCompSuppressIfMindist As Boolean
        Public ToolCompOutPlan As Boolean
        Public ToolCompOutContactData As Boolean
        Public ToolCompAddressNum As Integer
        Public ToolLenChangeAddjustAddressNum As Integer

        Public ProfileTolearnce As Double
        Public TempIndex As Integer
    End Structure


    ''' <summary>
    ''' Coordinates are grouped by axis. The fields sharing a digit, such as x2, y2 and z2, together
    ''' give one of the five points.
    ''' </summary>
    Public Structure CurveFivePtStruct
        Public x0 As Double
        Public x1 As Double
        Public x2 As Double
        Public x3 As Double
        Public x4 As Double
        Public y0 As Double
        Public y1 As Double
        Public y2 As Double
        Public y3 As Double
        Public y4 As Double
        Public z0 As Double
        Public z1 As Double
        Public z2 As Double
        Public z3 As Double
        Public z4 As Double
    End Structure

    Public Structure DalbezoSectionCurveLengthForDisplay
        ''' <summary>
        ''' Inside a Structure, Dim declares a Public member, so these fields are as visible as the
        ''' Public ones elsewhere.
        ''' </summary>
        Dim CurveObj As NXObject
        Dim xPtValue As Double
        Dim yPtValue As Double
        Dim zPtValue As Double
        Dim Length As Double
        Dim DisplayMessage As String
    End Structure

    ''' <summary>
    ''' Applies IdFlag to every tag from index 0 through ObjIndex inclusive, so ObjIndex is the last
    ''' index, not a count. An array of three needs ObjIndex 2. A negative ObjIndex or a Nothing
    ''' array does nothing.
    ''' </summary>
    Public Sub HighLightObj(ByRef ObjThis() As Tag, ByVal ObjIndex As Integer, ByVal IdFlag As Integer)
        Dim TempNum As Integer
        If ObjIndex >= 0 Then
            If ObjThis Is Nothing = False Then
                Try
                    For TempNum = 0 To ObjIndex
                        ' Only objects reported alive get the display call, so deleted tags in the
                        ' list are passed over. Any exception, such as ObjIndex past the array
                        ' end, is swallowed by the empty Catch. That ends the loop with earlier
                        ' objects already changed.
                        If ufSess.Obj.AskStatus(ObjThis(TempNum)) = UFConstants.UF_OBJ_ALIVE Then ''Ask Status of an object, (3) means active
                            ufSess.Disp.SetHighlight(ObjThis(TempNum), IdFlag)
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Curve version: it reads each element's Tag. A Nothing element throws inside the Try, which
    ''' quietly stops the loop for the rest of the array.
    ''' </summary>
    Public Sub HighLightObj(ByRef ObjThis() As Curve, ByVal ObjIndex As Integer, ByVal IdFlag As Integer)
        Dim TempNum As Integer
        If ObjIndex >= 0 Then
            If ObjThis Is Nothing = False Then
                Try
                    For TempNum = 0 To ObjIndex
                        If ufSess.Obj.AskStatus(ObjThis(TempNum).Tag) = UFConstants.UF_OBJ_ALIVE Then ''Ask Status of an object, (3) means active
                            ufSess.Disp.SetHighlight(ObjThis(TempNum).Tag, IdFlag)
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Taking NXObject lets one array mix any object types. The index and error handling match the
    ''' other overloads.
    ''' </summary>
    Public Sub HighLightObj(ByRef ObjThis() As NXOpen.NXObject, ByVal ObjIndex As Integer, ByVal IdFlag As Integer)
        Dim TempNum As Integer
        If ObjIndex >= 0 Then
            If ObjThis Is Nothing = False Then
                Try
                    For TempNum = 0 To ObjIndex
                        If ufSess.Obj.AskStatus(ObjThis(TempNum).Tag) = UFConstants.UF_OBJ_ALIVE Then ''Ask Status of an object, (3) means active
                            ufSess.Disp.SetHighlight(ObjThis(TempNum).Tag, IdFlag)
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Face version, with the same inclusive index range, alive check and silent error handling as
    ''' the overloads above.
    ''' </summary>
    Public Sub HighLightObj(ByRef ObjThis() As Face, ByVal ObjIndex As Integer, ByVal IdFlag As Integer)

        Dim TempNum As Integer
        If ObjIndex >= 0 Then
            If ObjThis Is Nothing = False Then
                Try
                    For TempNum = 0 To ObjIndex
                        If ufSess.Obj.AskStatus(ObjThis(TempNum).Tag) = UFConstants.UF_OBJ_ALIVE Then ''Ask Status of an object, (3) means active
                            ufSess.Disp.SetHighlight(ObjThis(TempNum).Tag, IdFlag)
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Single-tag form. A tag equal to the default value is skipped. There is no alive check before
    ''' SetHighlight, so a failing call is only swallowed.
    ''' </summary>
    Public Sub HighLightObj(ByRef ObjTagThis As Tag, ByVal IdFlag As Integer)

        If ObjTagThis <> Nothing Then
            Try
                ufSess.Disp.SetHighlight(ObjTagThis, IdFlag)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds a program group named GroupName under ParentGroup. It uses the first CAM type the
    ''' session reports and the first program subtype of that type. Any exception returns Nothing,
    ''' for example when no types are loaded and GroupType(0) is out of range, so callers must check
    ''' the result.
    ''' </summary>
    Function CreateSubProgramGroup(ByRef workPart As Part, ByVal ParentGroup As NXOpen.CAM.NCGroup, ByVal GroupName As String) As NXOpen.CAM.NCGroup

        Dim GroupType, SpecificType As String()

        Try
            CreateSubProgramGroup = Nothing
            Dim NumTypes As Integer
            ' NumTypes is reused as the output count of the subtype query, so the type count it
            ' first receives is not kept.
            ufSess.Cam.OptAskTypes(NumTypes, GroupType)
            ufSess.Cam.OptAskSubtypes(GroupType(0), UFCam.OptStypeCls.OptStypeClsProgram, NumTypes, SpecificType)

            ' UseDefaultName.False makes the group take GroupName instead of a generated name.
            CreateSubProgramGroup = workPart.CAMSetup.CAMGroupCollection.CreateProgram(ParentGroup, GroupType(0), SpecificType(0), NCGroupCollection.UseDefaultName.False, GroupName)
        Catch ex As Exception
            CreateSubProgramGroup = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Each line starting with Tool5/ becomes a block in ToolParmFromLib.txt, and other lines are
    ''' ignored. For "Tool5/a, b, c, d, e, f, g" the block is Tool5/, then a to g trimmed one per
    ''' line, then 0 since no eighth field exists, then ToolOver. EndToolLib follows the last block,
    ''' and then the GRIP program runs.
    ''' </summary>
    Public Sub CreateToolFromToolLib(ByVal ThisToolLibFile As String)

        Dim ToolLibReader As StreamReader = Nothing
        Dim ToolParm_Write_Streamn As StreamWriter = Nothing
        Try
            ' Both files use the system default code page. The output file is overwritten rather
            ' than appended to.
            ToolLibReader = New StreamReader(ThisToolLibFile, Encoding.Default)
            ToolParm_Write_Streamn = New StreamWriter(TheVBtoGripPathName + "\ToolParmFromLib.txt", False, Encoding.Default)

            While ToolLibReader.EndOfStream = False
                Dim ToolLibLine As String = ToolLibReader.ReadLine
                If ToolLibLine.StartsWith("Tool5/") Then
                    ' Replace strips every occurrence of the prefix, not only the leading one.
                    ToolLibLine = ToolLibLine.Replace("Tool5/", "")
                    Dim ToolFields() As String = ToolLibLine.Split(","c)
                    ' A line with fewer than seven fields makes ToolFields(6) throw. The Catch
                    ' then shows the message and Finally closes the output file, which then lacks
                    ' EndToolLib, and the GRIP program is not run.
                    Dim LastFieldIndex As Integer = ToolFields.Length - 1
                    ToolParm_Write_Streamn.WriteLine("Tool5/")
                    Dim TempStr As String = ToolFields(0).Trim
                    ToolParm_Write_Streamn.WriteLine(TempStr)
                    TempStr = ToolFields(1).Trim
                    ToolParm_Write_Streamn.WriteLine(TempStr)
                    TempStr = ToolFields(2).Trim
                    ToolParm_Write_Streamn.WriteLine(TempStr)
                    TempStr = ToolFields(3).Trim
                    ToolParm_Write_Streamn.WriteLine(TempStr)
                    TempStr = ToolFields(4).Trim
                    ToolParm_Write_Streamn.WriteLine(TempStr)
                    TempStr = ToolFields(5).Trim
                    ToolParm_Write_Streamn.WriteLine(TempStr)
                    TempStr = ToolFields(6).Trim
                    ToolParm_Write_Streamn.WriteLine(TempStr)
                    ' LastFieldIndex is the last index, so this is true only when there are eight or
                    ' more fields. Fields after the eighth are dropped.
                    If LastFieldIndex >= 7 Then
                        TempStr = ToolFields(7).Trim
                        ToolParm_Write_Streamn.WriteLine(TempStr)
                    Else
                        ToolParm_Write_Streamn.WriteLine("0")
                    End If
                    ToolParm_Write_Streamn.WriteLine("ToolOver")
                End If
            End While
            ' Closing here and again in Finally does no harm, because Close on an already closed
            ' reader or writer does nothing.
            ToolLibReader.Close()
            ToolParm_Write_Streamn.WriteLine("EndToolLib")
            ToolParm_Write_Streamn.Close()
            ' The output file is closed before the GRIP program runs. A failure in the GRIP step
            ' is shown to the user, and the view is still switched and refreshed.
            Dim grFile As String = The_UGII_BASE_DIR_Path + "\GALROTEC_Soft\ArcText\Creat_Tool.grx"
            Dim GripArgs(0) As Object
            GripArgs(0) = "0"
            TheSess.ExecuteGrip(grFile, GripArgs)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        Finally
            ' The null checks cover a failure while opening either file, when one or both
            ' variables are still Nothing.
            If ToolLibReader IsNot Nothing Then ToolLibReader.Close()
            If ToolParm_Write_Streamn IsNot Nothing Then ToolParm_Write_Streamn.Close()
            ufSess.UiOnt.SwitchView(3)
            ufSess.UiOnt.Refresh()
        End Try
    End Sub

End Module
