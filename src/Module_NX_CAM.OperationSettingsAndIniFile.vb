' Configures an existing NX CAM surface-contour operation from the shared NXCAMSetup settings, and
' writes a set of those settings to a text ini file. SetAllCamOperation may first move the
' operation within its program-order parent. It then opens one SurfaceContourBuilder, fills its
' path events, depth, stock, retract, projection, boundary and tool-axis fields, commits it and
' destroys it. After that it sets layer depths through SetCamOperationLayerDepthRem and, on
' request, replaces the part geometry of the nearest subtype-30 ancestor group. State is shared
' through module members such as NXCAMSetup, gate, TheAttribInfo and the one-shot message flag;
' FindCAMProgGroup and SaveCamIniFile stand alone.
Imports System
Imports System.IO
Imports System.Text
Imports System.DirectoryServices
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Drawings
Imports NXOpen.CAM
Partial Module Module_NX_CAM


    ''' <summary>
    ''' Most settings blocks sit in their own Try, so one block that throws still lets the later
    ''' blocks run. ReSetSibing only has an effect when the module flag TheOperationReLocatePosition
    ''' is also set.
    ''' </summary>
    Private Sub SetAllCamOperation(ByRef ThisOperation As NXOpen.CAM.Operation, ByVal ReSetSibing As Boolean)
        Dim TheDirection As NXOpen.Direction
        ' TheOrigin is shared by the projection, tool-axis and override blocks, and each of them
        ' overwrites all three entries before it uses them.
        Dim TheOrigin(0 To 2) As Double
        Dim TheXvector() As Double
        Dim TheYvector() As Double
        Dim TheRotateMatrix(0 To 2) As Double
        Dim TmpPointIn As NXOpen.Point3d
        Dim TmpVectorIn As NXOpen.Vector3d

        '设置操作类型，一个轮廓的操作
        '将操作放到当前选择移动的位置
        If (ReSetSibing) And (TheOperationReLocatePosition) Then
            Dim TheCurrentGroup As NXOpen.CAM.NCGroup
            ' The parent is taken from the program-order view, so the reinsertion reorders the
            ' operation among its program siblings and does not touch its geometry parent.
            TheCurrentGroup = ThisOperation.GetParent(NXOpen.CAM.CAMSetup.View.ProgramOrder)
            ' The sibling tag and position come from module fields set elsewhere, so they must
            ' already describe a member of this same group.
            gate.ufSess.Ncgroup.InsertMember(TheCurrentGroup.Tag, ThisOperation.Tag, TheNCGroupSiblingTag, TheNcGroupPosition)
        End If
        '===============================================================================
        '创建操作
        Dim SurfaceContourbuilder1 As NXOpen.CAM.SurfaceContourBuilder = Nothing
        Try
            ' The builder edits the existing operation. Nothing takes effect until the Commit near
            ' the end, and Destroy must follow it.
            SurfaceContourbuilder1 = gate.TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)
            SurfaceContourbuilder1.StartOfPath.PostEvent = NXCAMSetup.OpenToolPathStartEvent
            ' The start-of-path and end-of-path post events are copied straight from NXCAMSetup,
            ' with no check here.
            SurfaceContourbuilder1.EndOfPath.PostEvent = NXCAMSetup.OpenToolPathEndEvent
            '单个模式铣削时和多个边模铣削时，区域安排可以不同；
            SurfaceContourbuilder1.CutParameters.RegionSequencing = CutParametersRegionSequencingTypes.Standard
            ' Only drive flags 0 and 1 can switch to Optimize when ClosedShortPath is set; every
            ' other drive flag keeps the Standard sequencing assigned just above.
            If NXCAMSetup.DriveTypeFlag = 0 Or NXCAMSetup.DriveTypeFlag = 1 Then '单模铣削
                If NXCAMSetup.ClosedShortPath Then
                    ' 如果是闭合路径，一笔化无抬刀走完所有闭合轮廓，也最短路径，
                    SurfaceContourbuilder1.CutParameters.RegionSequencing = CutParametersRegionSequencingTypes.Optimize
                Else
                    '如果是一笔化无抬刀走完【每个】闭合轮廓，在加工内角和尖角时，会抖动特别中心，
                    SurfaceContourbuilder1.CutParameters.RegionSequencing = CutParametersRegionSequencingTypes.Standard
                End If
            End If
        Catch ex As System.Exception
            ' The exception is only shown, and the method carries on with whatever state the
            ' builder has.
            MsgBox(ex.ToString)
        End Try
        '===============================================================================
        '操作建立时，删除转换次序操作
        Try
            ' Errors from DeleteOperationTransForm are swallowed silently, so a failed delete does
            ' not stop the operation from being configured.
            Call DeleteOperationTransForm(ThisOperation)
        Catch ex As System.Exception

        End Try
        '===============================================================================
        '设置投影方向
        Dim TheProjBuilder As NXOpen.CAM.ProjVecCiBuilder
        ' This projection builder is filled in by the projection block, and tool-axis cases 4 and
        ' 5 later overwrite it again.
        TheProjBuilder = SurfaceContourbuilder1.ProjectionVector
        Try
            '是否加入Z向的步距
            If NXCAMSetup.AddNormalDepth Then
                ' The builder receives the absolute depth, while the attribute keeps the signed
                ' value in the current culture. For example, TextDepth -0.3 sets the builder to
                ' 0.3 and writes "-0.3" to TextBoxDepth.
                SurfaceContourbuilder1.CutParameters.TextDepth.Value = Abs(NXCAMSetup.TextDepth)  '步距深度
                TheAttribInfo.Title = "TextBoxDepth"
                TheAttribInfo.StringValue = NXCAMSetup.TextDepth.ToString
                ' TheAttribInfo is a shared module structure, so Title and StringValue are
                ' rewritten before each SetUserAttribute. The Later option defers the update.
                ThisOperation.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
            Else
                ' Without normal depth, the depth is zero and the attribute is reset to "0.0", so
                ' a value stored by an earlier run does not linger.
                SurfaceContourbuilder1.CutParameters.TextDepth.Value = 0
                TheAttribInfo.Title = "TextBoxDepth"
                TheAttribInfo.StringValue = "0.0"
                ThisOperation.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
            End If
            ' Part stock is copied as given; the range in the comment is the only bound mentioned.
            SurfaceContourbuilder1.CutParameters.PartStock.Value = NXCAMSetup.TextPartStock 'Range -999999..999999
            SurfaceContourbuilder1.DmCmBuilder.DmCmMultiplePassesBuilder.FloorStockOffsetBuilder.Value = 0
            SurfaceContourbuilder1.CutParameters.MultiDepthCut.Toggle = True
            ' Multiple depth passes are always switched on in increment mode. The floor stock
            ' offset is zeroed, and the floor increment on the next statement sets the size of
            ' each layer.
            SurfaceContourbuilder1.CutParameters.MultiDepthCut.StepMethod = NXOpen.CAM.MultiDepthCut.Types.Increment
            '设置层切量，即实际生成拉深刀路的层数单位量
            SurfaceContourbuilder1.DmCmBuilder.DmCmMultiplePassesBuilder.FloorIncrementBuilder.Value = NXCAMSetup.TextLayerDepth
        Catch ex As System.Exception

        End Try
        '===============================================================================
        '退刀类型：新的退刀类型
        '选择退刀类型，弧形退刀，或法向到文字轮廓退刀
        Try
            ' When the flag is true, a line retract is used, measured from the tool angle. Its
            ' length, swing, ramp and departure transfer are all set here.
            If NXCAMSetup.NormalHzkRetractArcID Then
                SurfaceContourbuilder1.NonCuttingBuilder.RetractOpenAreaBuilder.EngRetType = NXOpen.CAM.NcmScEngRetBuilder.EngRetTypes.Line
                SurfaceContourbuilder1.NonCuttingBuilder.RetractOpenAreaBuilder.MeasureFrom = NXOpen.CAM.NcmScEngRetBuilder.MeasureFromTypes.ToolAngle
                SurfaceContourbuilder1.NonCuttingBuilder.RetractOpenAreaBuilder.LengthBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
                ' Length = arc radius − half the tool diameter − boundary offset. For example,
                ' radius 3, diameter 2 and offset 0.1 give 3 − 1 − 0.1 = 1.9. The factor 1 leaves
                ' the value unchanged.
                SurfaceContourbuilder1.NonCuttingBuilder.RetractOpenAreaBuilder.LengthBuilder.Value = 1 * (NXCAMSetup.NormalHzkRetractArcRad - 0.5 * NXCAMSetup.ToolDiameter - NXCAMSetup.OffsetBoundary)
                SurfaceContourbuilder1.NonCuttingBuilder.RetractOpenAreaBuilder.SwingAngle = 90
                ' The ramp angle comes from the settings, while the swing is fixed at 90. The
                ' departure method, the departure height from DistFirstLastRapid and the traverse
                ' type follow.
                SurfaceContourbuilder1.NonCuttingBuilder.RetractOpenAreaBuilder.RampAngle = NXCAMSetup.NormalHzkRetractClampAngle
                '设置进退刀类型：
                SurfaceContourbuilder1.NonCuttingBuilder.TransferInitialFinalBuilder.DepartureMethod = NXOpen.CAM.NcmTransferBuilder.AppDepMethodTypes.LevelAbsoluteDepth
                '设置离开高度；
                SurfaceContourbuilder1.NonCuttingBuilder.TransferInitialFinalBuilder.DepartureHeightBuilder.Value = NXCAMSetup.DistFirstLastRapid
                '设置转移类型，只有第一时转移为空，其它都是按照Floor；
                SurfaceContourbuilder1.NonCuttingBuilder.TransferInitialFinalBuilder.TraverseType = NXOpen.CAM.NcmTransferBuilder.TraverseTypes.One
            Else
                ' Only the retract type changes in this branch; the departure and transfer
                ' settings stay as the operation already had them.
                SurfaceContourbuilder1.NonCuttingBuilder.RetractOpenAreaBuilder.EngRetType = NXOpen.CAM.NcmScEngRetBuilder.EngRetTypes.TangentThenNormal
            End If
        Catch ex As System.Exception

        End Try
        '===============================================================================
        '设置投影方向
        '1:指定矢量，2：轮廓面的法矢，3：指定一个投影点，用点到线的投影，4：指定一个点用点到面的投影5：指定一个点一个矢量
        '设置前置刀轴类型
        '前置刀轴
        '测试同时马达两个组的刀轴矢量方向不一致，故增加一个指定到操作的编程坐标系里，计算方法，
        Try
            ' Values 0 to 6 are handled. Any other ProjVectType leaves the projection as the
            ' operation already had it.
            Select Case NXCAMSetup.ProjVectType
                Case 0 '指定矢量投影方式
                    ' Case 0 builds the projection from the MCS of the operation's geometry
                    ' parent, not from user-entered numbers.
                    ReDim TheXvector(0 To 2)
                    ReDim TheYvector(0 To 2)
                    ' The orient-geometry builder is opened only to read the MCS origin and axes,
                    ' and it is destroyed right after they are read.
                    Dim TheMcsBuilder As NXOpen.CAM.MillOrientGeomBuilder = gate.TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillOrientGeomBuilder(ThisOperation.GetParent(NXOpen.CAM.CAMSetup.View.Geometry))
                    Dim TempX As Double
                    Dim TempY As Double
                    Dim TempZ As Double
                    '坐标原点
                    TempX = TheMcsBuilder.Mcs.Origin.X
                    TempY = TheMcsBuilder.Mcs.Origin.Y
                    TempZ = TheMcsBuilder.Mcs.Origin.Z
                    TheOrigin(0) = TempX
                    TheOrigin(1) = TempY
                    TheOrigin(2) = TempZ
                    '========================================
                    '坐标轴方向
                    Dim theXV As NXOpen.Vector3d
                    Dim TheYv As NXOpen.Vector3d
                    ' GetDirections returns the MCS X and Y axes, which are copied into the arrays
                    ' that Vect1XtoVect2 takes.
                    TheMcsBuilder.Mcs.GetDirections(theXV, TheYv)
                    TheMcsBuilder.Destroy()
                    TheXvector(0) = theXV.X
                    TheXvector(1) = theXV.Y
                    TheXvector(2) = theXV.Z
                    TheYvector(0) = TheYv.X
                    TheYvector(1) = TheYv.Y
                    TheYvector(2) = TheYv.Z
                    '矩阵1，Z=X，   R*Z2=Z1
                    ' 用刀轴方向作为投影矢量
                    Call Vect1XtoVect2(TheXvector, TheYvector, TheRotateMatrix)
                    TmpPointIn = New NXOpen.Point3d(TheOrigin(0), TheOrigin(1), TheOrigin(2))
                    ' The projection vector is the negation of the three values that Vect1XtoVect2
                    ' writes into TheRotateMatrix, anchored at the MCS origin.
                    TmpVectorIn = New NXOpen.Vector3d(-TheRotateMatrix(0), -TheRotateMatrix(1), -TheRotateMatrix(2))

                    '矢量1，负Z
                    TheDirection = gate.TheWorkPart.Directions.CreateDirection(TmpPointIn, TmpVectorIn, NXOpen.SmartObject.UpdateOption.AfterModeling)
                    ' The direction is stored in NXCAMSetup.ProjDirection as well as given to the
                    ' builder, so other code can read the last projection used.
                    NXCAMSetup.ProjDirection = TheDirection
                    TheProjBuilder.SetDpmProjType(CAM.ProjVecCiBuilder.DpmProjTypes.Vector) '用方向矢量类型
                    TheProjBuilder.Vector = NXCAMSetup.ProjDirection
                    '==========================================================================
                Case 1 '指定矢量投影方式
                    ' Case 1 uses the user point and vector exactly as entered. The later
                    ' relative-to-vector override negates this same vector.
                    TmpPointIn = New NXOpen.Point3d(NXCAMSetup.xProjPt, NXCAMSetup.yProjPt, NXCAMSetup.zProjPt)
                    TmpVectorIn = New NXOpen.Vector3d(NXCAMSetup.iProjVect, NXCAMSetup.jProjVect, NXCAMSetup.kProjVect)
                    '矢量1，负Z
                    TheDirection = gate.TheWorkPart.Directions.CreateDirection(TmpPointIn, TmpVectorIn, NXOpen.SmartObject.UpdateOption.AfterModeling)
                    NXCAMSetup.ProjDirection = TheDirection
                    TheProjBuilder.SetDpmProjType(CAM.ProjVecCiBuilder.DpmProjTypes.Vector) '用方向矢量类型
                    TheProjBuilder.Vector = NXCAMSetup.ProjDirection
                    '==========================================================================
                Case 2
                    ' Tool-axis projection needs no point or vector.
                    TheProjBuilder.SetDpmProjType(CAM.ProjVecCiBuilder.DpmProjTypes.ToolAxis)

                    '========================================== 
                Case 3 '指定第一点投影矢量
                    ' Cases 3 and 4 share the user projection point. Each call creates a new point
                    ' object in the work part.
                    TheProjBuilder.SetDpmProjType(CAM.ProjVecCiBuilder.DpmProjTypes.AwayFromPoint)
                    Dim TmpPoint As NXOpen.Point3d
                    TmpPoint = New NXOpen.Point3d()
                    TmpPoint.X = NXCAMSetup.xProjPt
                    TmpPoint.Y = NXCAMSetup.yProjPt
                    TmpPoint.Z = NXCAMSetup.zProjPt
                    TheProjBuilder.Point = gate.TheWorkPart.Points.CreatePoint(TmpPoint)
                    '==========================================

                Case 4 '指定第一点投影矢量
                    TheProjBuilder.SetDpmProjType(CAM.ProjVecCiBuilder.DpmProjTypes.TowardPoint)
                    Dim TmpPoint As NXOpen.Point3d
                    TmpPoint = New NXOpen.Point3d()
                    TmpPoint.X = NXCAMSetup.xProjPt
                    TmpPoint.Y = NXCAMSetup.yProjPt
                    TmpPoint.Z = NXCAMSetup.zProjPt
                    TheProjBuilder.Point = gate.TheWorkPart.Points.CreatePoint(TmpPoint)
                Case 5 '指定第一点一个矢量
                    ' Cases 5 and 6 define a line from the user point and vector, and create both
                    ' a point and a direction object in the part.
                    TheProjBuilder.SetDpmProjType(CAM.ProjVecCiBuilder.DpmProjTypes.AwayFromLine)
                    Dim TmpPoint As NXOpen.Point3d = New NXOpen.Point3d(NXCAMSetup.xProjPt, NXCAMSetup.yProjPt, NXCAMSetup.zProjPt)
                    Dim TmpVector As NXOpen.Vector3d = New NXOpen.Vector3d(NXCAMSetup.iProjVect, NXCAMSetup.jProjVect, NXCAMSetup.kProjVect)
                    TheProjBuilder.Point = gate.TheWorkPart.Points.CreatePoint(TmpPoint)
                    TheProjBuilder.Vector = gate.TheWorkPart.Directions.CreateDirection(TmpPoint, TmpVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
                Case 6 '指定第一点一个矢量
                    TheProjBuilder.SetDpmProjType(CAM.ProjVecCiBuilder.DpmProjTypes.TowardLine)
                    Dim TmpPoint As NXOpen.Point3d = New NXOpen.Point3d(NXCAMSetup.xProjPt, NXCAMSetup.yProjPt, NXCAMSetup.zProjPt)
                    Dim TmpVector As NXOpen.Vector3d = New NXOpen.Vector3d(NXCAMSetup.iProjVect, NXCAMSetup.jProjVect, NXCAMSetup.kProjVect)
                    TheProjBuilder.Point = gate.TheWorkPart.Points.CreatePoint(TmpPoint)
                    TheProjBuilder.Vector = gate.TheWorkPart.Directions.CreateDirection(TmpPoint, TmpVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
            End Select
            '##########################################################################


        Catch ex As System.Exception
            MsgBox(ex.ToString)
        End Try
        '==========================================================================
        '设置零件边界检查，使用零件面1：Part or Faces
        Try
            ' UsePartBoundary 0 uses the part only, 1 uses faces, and any other value, negative
            ' ones included, disables the part boundary.
            Select Case NXCAMSetup.UsePartBoundary
                Case 0
                    SurfaceContourbuilder1.DmboundaryBuilder.UsePart = NXOpen.CAM.DmBndBuilder.UsePartTypes.PartOnly
                Case 1
                    SurfaceContourbuilder1.DmboundaryBuilder.UsePart = NXOpen.CAM.DmBndBuilder.UsePartTypes.Faces
                Case Else
                    SurfaceContourbuilder1.DmboundaryBuilder.UsePart = NXOpen.CAM.DmBndBuilder.UsePartTypes.UseNone
            End Select
        Catch ex As System.Exception
        End Try

        Try
            '设置刀轴方向
            If NXCAMSetup.AddToolAxis Then
                ' The user tool-axis branch has priority. When AddToolAxis is set, the
                ' variable-axis point setup below is skipped.
                Dim TheUserToolDirection(0 To 2) As Double
                Dim TheToolDirection As NXOpen.Direction
                ' TheOrigin is overwritten here; the case-0 projection has already been turned
                ' into a Direction, so its values are no longer needed.
                TheOrigin(0) = NXCAMSetup.xToolAxisPt  '指定投影矢量;
                TheOrigin(1) = NXCAMSetup.yToolAxisPt
                TheOrigin(2) = NXCAMSetup.zToolAxisPt
                TheUserToolDirection(0) = NXCAMSetup.xToolAxis
                TheUserToolDirection(1) = NXCAMSetup.yToolAxis
                TheUserToolDirection(2) = NXCAMSetup.zToolAxis
                TmpPointIn = New NXOpen.Point3d(TheOrigin(0), TheOrigin(1), TheOrigin(2))
                TmpVectorIn = New NXOpen.Vector3d(TheUserToolDirection(0), TheUserToolDirection(1), TheUserToolDirection(2))
                '矢量1，负Z
                TheToolDirection = gate.TheWorkPart.Directions.CreateDirection(TmpPointIn, TmpVectorIn, NXOpen.SmartObject.UpdateOption.AfterModeling)

                ' The Direction is stored in NXCAMSetup.ToolAxisDirection, which the fixed-axis
                ' and variable-axis assignments below read.
                NXCAMSetup.ToolAxisDirection = TheToolDirection
            ElseIf NXCAMSetup.OperationType = 1 Then    '可变的刀轴
                Dim TempPoint(0 To 2) As Double
                ' Only VarTaxisType 2 and 3 need points. They are rewritten in place by
                ' MapWCS_to_ACS and saved in NXCAMSetup for the toward-point and away-from-point
                ' cases below.
                Select Case NXCAMSetup.VarTaxisType
                    Case 2  '2:Point
                        TempPoint(0) = NXCAMSetup.xToolAxisToPoint
                        TempPoint(1) = NXCAMSetup.yToolAxisToPoint
                        TempPoint(2) = NXCAMSetup.zToolAxisToPoint
                        Call MapWCS_to_ACS(TempPoint)
                        NXCAMSetup.ToolToPoint3D = New NXOpen.Point3d(TempPoint(0), TempPoint(1), TempPoint(2))
                    Case 3  '3:From Point
                        TempPoint(0) = NXCAMSetup.xToolAxisFromPoint
                        TempPoint(1) = NXCAMSetup.yToolAxisFromPoint
                        TempPoint(2) = NXCAMSetup.zToolAxisFromPoint
                        Call MapWCS_to_ACS(TempPoint)
                        NXCAMSetup.ToolFromPoint3D = New NXOpen.Point3d(TempPoint(0), TempPoint(1), TempPoint(2))
                End Select
            End If
            '===============================================================================
            If NXCAMSetup.AddToolAxis Then
                If NXCAMSetup.OperationType = 0 Then
                    ' The axis type is assigned three times; the last one, Dynamic, is the value
                    ' in effect when the vector is set.
                    SurfaceContourbuilder1.ToolAxisFixed.ToolAxisType = NXOpen.CAM.ToolAxisFixed.Types.Vector
                    With SurfaceContourbuilder1.ToolAxisFixed
                        '指定矢量轴
                        .ToolAxisType = CAM.ToolAxisFixed.Types.Vector
                        .ToolAxisType = CAM.ToolAxisFixed.Types.Dynamic
                        .Vector = NXCAMSetup.ToolAxisDirection  '对于键槽Z向固定不变
                    End With
                End If
                If NXCAMSetup.OperationType = 1 Then  '可变轴刀轴；
                    With SurfaceContourbuilder1.ToolAxisVariable
                        .ToolAxisType = CAM.ToolAxisVariable.Types.RelativeToVector
                        ' The tilt is set to 1e-8 rather than 0. The later relative-to-vector
                        ' override uses exactly 0.
                        .TiltAngle = 0.00000001
                        .LeadAngle = 0
                        .Vector = NXCAMSetup.ToolAxisDirection  '对于键槽Z向固定不变
                    End With

                End If
            Else
                '不加刀轴方向；
                If NXCAMSetup.OperationType = 0 Then  '固定矢量刀轴；
                    ' With a fixed axis and no user axis, the operation uses only the axis already
                    ' specified by its geometry.
                    SurfaceContourbuilder1.ToolAxisFixed.ToolAxisType = NXOpen.CAM.ToolAxisFixed.Types.SpecifiedAxisOnly
                End If
                If NXCAMSetup.OperationType = 1 Then  '可变轴刀轴；
                    Dim IsLeadAxes As Boolean
                    Dim IsTiltAxec As Boolean
                    Dim IsRestrictAxes As Boolean
                    Dim IsGeomAxes As Boolean
                    Dim IsConstAxes As Boolean
                    With SurfaceContourbuilder1.ToolAxisVariable
                        ' VarTaxisType 1, and values outside 0 and 2 to 6, leave the builder's
                        ' current axis type unchanged.
                        Select Case NXCAMSetup.VarTaxisType
                            Case 0
                                .ToolAxisType = CAM.ToolAxisVariable.Types.NormalToPart
                            Case 2
                                .ToolAxisType = CAM.ToolAxisVariable.Types.TowardPoint
                                ' ToolToPoint3D, and ToolFromPoint3D in case 3, were filled by the
                                ' earlier point block under the same conditions: no user axis,
                                ' OperationType 1 and the same VarTaxisType.
                                .Point = gate.TheWorkPart.Points.CreatePoint(NXCAMSetup.ToolToPoint3D)
                            Case 3
                                .ToolAxisType = CAM.ToolAxisVariable.Types.AwayFromPoint
                                .Point = gate.TheWorkPart.Points.CreatePoint(NXCAMSetup.ToolFromPoint3D)
                            Case 4
                                .ToolAxisType = CAM.ToolAxisVariable.Types.TowardLine
                                ' Cases 4 and 5 use a fixed line through (0,0,0) along +Z. They
                                ' also overwrite the projection set earlier, with AwayFromLine in
                                ' case 4 and TowardLine in case 5.
                                Dim TheLinePoint As NXOpen.Point3d = New NXOpen.Point3d(0, 0, 0)
                                Dim TheLineVector As NXOpen.Vector3d = New NXOpen.Vector3d(0, 0, 1)
                                .Vector = gate.TheWorkPart.Directions.CreateDirection(TheLinePoint, TheLineVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
                                .Point = gate.TheWorkPart.Points.CreatePoint(TheLinePoint)
                                TheProjBuilder.SetDpmProjType(CAM.ProjVecCiBuilder.DpmProjTypes.AwayFromLine)
                                TheProjBuilder.Point = gate.TheWorkPart.Points.CreatePoint(TheLinePoint)
                                TheProjBuilder.Vector = gate.TheWorkPart.Directions.CreateDirection(TheLinePoint, TheLineVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
                            Case 5
                                .ToolAxisType = CAM.ToolAxisVariable.Types.AwayFromLine
                                Dim TheLinePoint As NXOpen.Point3d = New NXOpen.Point3d(0, 0, 0)
                                Dim TheLineVector As NXOpen.Vector3d = New NXOpen.Vector3d(0, 0, 1)
                                .Vector = gate.TheWorkPart.Directions.CreateDirection(TheLinePoint, TheLineVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
                                .Point = gate.TheWorkPart.Points.CreatePoint(TheLinePoint)
                                ' Two projection types are set in a row; TowardLine, the second,
                                ' is the one that remains.
                                TheProjBuilder.SetDpmProjType(CAM.ProjVecCiBuilder.DpmProjTypes.ToolAxis)
                                TheProjBuilder.SetDpmProjType(CAM.ProjVecCiBuilder.DpmProjTypes.TowardLine)
                                TheProjBuilder.Point = gate.TheWorkPart.Points.CreatePoint(TheLinePoint)
                                TheProjBuilder.Vector = gate.TheWorkPart.Directions.CreateDirection(TheLinePoint, TheLineVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
                            Case 6
                                ' Drive flag 2 always interpolates. Other drive flags use
                                ' InsertToolAxisMethod: 0 interpolates, 1 is normal to part, and
                                ' any other value leaves the type unchanged.
                                If NXCAMSetup.DriveTypeFlag = 2 Then
                                    .ToolAxisType = CAM.ToolAxisVariable.Types.InterpolateVector
                                Else
                                    Select Case NXCAMSetup.InsertToolAxisMethod
                                        Case 0
                                            .ToolAxisType = CAM.ToolAxisVariable.Types.InterpolateVector
                                        Case 1
                                            .ToolAxisType = CAM.ToolAxisVariable.Types.NormalToPart
                                    End Select
                                End If
                        End Select

                        '对于有加工几何限制的操作（动态，侧刃，前倾投影，等等）必须指定加工几何，否则会弹出一个错误对话转，
                        '由于是批量生成多次只提示生成一次
                        '并且加工几何体直接点击“ThisOperation.GetParent(NXOpen.CAM.CAMSetup.View.Geometry)”，通过向上搜索时间
                        '而上面我没有设置（用加工几何体的约束，只设置了相关操作的NCG，于是不能找到加工几何体，操作的坐标将为基本坐标系的；
                        IsLeadAxes = (.ToolAxisType = NXOpen.CAM.ToolAxisVariable.Types.DualFourAxisOnPart)
                        ' The check reads the axis type now on the builder, so a type that was
                        ' already there before this method also triggers it.
                        IsTiltAxec = (.ToolAxisType = NXOpen.CAM.ToolAxisVariable.Types.FourAxisNormalToPart)
                        IsRestrictAxes = (.ToolAxisType = NXOpen.CAM.ToolAxisVariable.Types.InterpolateAngleToPart)
                        IsGeomAxes = (.ToolAxisType = NXOpen.CAM.ToolAxisVariable.Types.NormalToPart)
                        IsConstAxes = (.ToolAxisType = NXOpen.CAM.ToolAxisVariable.Types.RelativeToPart)
                        If IsLeadAxes = True Or IsTiltAxec = True Or IsRestrictAxes = True Or IsGeomAxes = True Or IsConstAxes = True Then
                            Dim TheType1 As Integer
                            Dim ThisSubType1 As Integer
                            ' The subtype is asked of the operation's direct geometry parent, not
                            ' of any group further up.
                            gate.ufSess.Obj.AskTypeAndSubtype(ThisOperation.GetParent(NXOpen.CAM.CAMSetup.View.Geometry).Tag, TheType1, ThisSubType1)
                            If ThisSubType1 = 30 Then  '没有指定加工几何体；
                                If TheMessageOfShowSpecifyToolAxis_ID = True Then
                                    gate.TheNXOpen_UI.NXMessageBox.Show("必须指定加工几何体", NXMessageBox.DialogType.Information, "没有指定加工几何体！" & vbCrLf & vbCrLf & vbCrLf &
                                    "还没有指定加工几何体，当前刀轴必需指定加工几何体！" & vbCrLf & vbCrLf &
                                    "请确认接下来的刀路是否正确。")
                                    ' Clearing the flag means the message appears once in a batch,
                                    ' until other code sets the flag again.
                                    TheMessageOfShowSpecifyToolAxis_ID = False
                                End If

                            End If
                        End If
                    End With   ', ToolAxisVariableBuilder1
                End If
            End If
        Catch ex As System.Exception
            MsgBox(ex.ToString)
        End Try
        '==========================================================================
        '如果是前置刀轴，则区域驱动时，使用轮廓面法平面作为投影矢量；
        Try
            ' This block overrides the interpolate-vector axis chosen above with a
            ' relative-to-vector axis. It applies only for drive flags 0 or 1, VarTaxisType 6,
            ' InsertToolAxisMethod 0 and no user axis, whatever OperationType is.
            If (NXCAMSetup.DriveTypeFlag = 0 Or NXCAMSetup.DriveTypeFlag = 1) And
                (NXCAMSetup.VarTaxisType = 6) And (NXCAMSetup.InsertToolAxisMethod = 0) And (NXCAMSetup.AddToolAxis = False) Then
                Dim TheToolDirection As NXOpen.Direction
                If NXCAMSetup.ProjVectType = 1 Then
                    TmpPointIn = New NXOpen.Point3d(NXCAMSetup.xProjPt, NXCAMSetup.yProjPt, NXCAMSetup.zProjPt)
                    ' The tool vector is the negated user projection vector. For example, a
                    ' projection of (0,0,-1) gives a tool axis of (0,0,1).
                    TmpVectorIn = New NXOpen.Vector3d(-NXCAMSetup.iProjVect, -NXCAMSetup.jProjVect, -NXCAMSetup.kProjVect)
                    '矢量1，负Z
                    TheToolDirection = gate.TheWorkPart.Directions.CreateDirection(TmpPointIn, TmpVectorIn, NXOpen.SmartObject.UpdateOption.AfterModeling)
                Else
                    '使用操作坐标系的+Z轴
                    TheOrigin(0) = 0
                    TheOrigin(1) = 0
                    TheOrigin(2) = 0
                    ' Otherwise the WCS origin and +Z are rewritten in place by MapWCS_to_ACS and
                    ' MapVectWCS_to_ACS before the Direction is built.
                    Call MapWCS_to_ACS(TheOrigin)
                    Dim TheZvector2(0 To 2) As Double
                    TheZvector2(0) = 0
                    TheZvector2(1) = 0
                    TheZvector2(2) = 1
                    Call MapVectWCS_to_ACS(TheZvector2)
                    TmpPointIn = New NXOpen.Point3d(TheOrigin(0), TheOrigin(1), TheOrigin(2))
                    TmpVectorIn = New NXOpen.Vector3d(TheZvector2(0), TheZvector2(1), TheZvector2(2))
                    '矢量1，负Z
                    TheToolDirection = gate.TheWorkPart.Directions.CreateDirection(TmpPointIn, TmpVectorIn, NXOpen.SmartObject.UpdateOption.AfterModeling)
                End If
                With SurfaceContourbuilder1.ToolAxisVariable
                    '设置刀轴类型；
                    .ToolAxisType = CAM.ToolAxisVariable.Types.RelativeToVector
                    .TiltAngle = 0
                    .LeadAngle = 0
                    ' Tilt and lead are exactly zero, so the tool follows the vector with no
                    ' offset angle.
                    .Vector = TheToolDirection  '对于键槽Z向固定不变
                End With   ', ToolAxisVariableBuilder1
            End If   '#######################################################################

        Catch ex As System.Exception

        End Try
        '==========================================================================
        '默认设置为，如:轮廓面
        If NXCAMSetup.DriveTypeFlag = 0 Or NXCAMSetup.DriveTypeFlag = 1 Then
            ' The boundary stock is the same OffsetBoundary that is subtracted in the line-retract
            ' length.
            SurfaceContourbuilder1.DmboundaryBuilder.DmBndStock = NXCAMSetup.OffsetBoundary
            If NXCAMSetup.VarTaxisType = 6 Then   '如果是刀轴顺着前进方向，默认3轴线性；
                ' With VarTaxisType 6 on these drive flags, the motion output is forced to linear
                ' moves only.
                SurfaceContourbuilder1.MotionOutput.OutputType = NXOpen.CAM.ArcOutputTypeCiBuilder.OutputTypes.LinearOnly
            End If
        End If
        '==========================================================================
        SurfaceContourbuilder1.Commit()
        ' After Destroy, the builder must not be used; the remaining steps work on the committed
        ' operation.
        SurfaceContourbuilder1.Destroy()
        '===========================================================================
        If NXCAMSetup.AddNormalDepth Then
            ' SetCamOperationLayerDepthRem runs after the commit, so it sees the committed
            ' settings. Without normal depth it is given depth 0, layer 1 and offset 0.
            Call SetCamOperationLayerDepthRem(ThisOperation, NXCAMSetup.TextDepth, NXCAMSetup.TextLayerDepth, NXCAMSetup.OperationDepthOffset)
        Else
            Call SetCamOperationLayerDepthRem(ThisOperation, 0, 1, 0)
        End If
        '========================================================================
        '改变操作的零件图纸
        Dim TheType As Integer
        Dim ThisSubType As Integer
        If NXCAMSetup.ChangeOperationGemID Then
            ' The replacement geometry tag must still be alive in the session; otherwise nothing
            ' is changed.
            If gate.ufSess.Obj.AskStatus(NXCAMSetup.ChangeOperationGemTag) = UFConstants.UF_OBJ_ALIVE Then
                Dim TheRootCAMGroup As NXOpen.CAM.NCGroup '该操作的父节点，从下往上找到父亲节点的坐标；
                Dim TheMillOrientGeomBuilder As NXOpen.CAM.NCGroup '该操作的父节点，从下往上找到父亲节点的坐标；
                TheRootCAMGroup = gate.TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.Geometry)
                TheMillOrientGeomBuilder = ThisOperation.GetParent(NXOpen.CAM.CAMSetup.View.Geometry)
                ' An operation whose geometry parent is the root is left alone. Otherwise the loop
                ' climbs parents until it reaches subtype 30 or the root.
                If TheMillOrientGeomBuilder IsNot TheRootCAMGroup Then
                    gate.ufSess.Obj.AskTypeAndSubtype(TheMillOrientGeomBuilder.Tag, TheType, ThisSubType)
                    While ((ThisSubType <> 30))
                        TheMillOrientGeomBuilder = TheMillOrientGeomBuilder.GetParent
                        If TheMillOrientGeomBuilder Is TheRootCAMGroup Then
                            '不是
                            Exit While
                        Else
                            gate.ufSess.Obj.AskTypeAndSubtype(TheMillOrientGeomBuilder.Tag, TheType, ThisSubType)
                            If (ThisSubType) = 30 Then  '是几何体组
                                Exit While
                            End If
                        End If
                    End While
                    ' The subtype is asked again because the loop can stop at the root. Only a
                    ' subtype-30 group is modified.
                    gate.ufSess.Obj.AskTypeAndSubtype(TheMillOrientGeomBuilder.Tag, TheType, ThisSubType)
                    If (ThisSubType) = 30 Then   '是几何体组
                        Dim ThisGemGroup As NXOpen.CAM.OrientGeometry = Nothing
                        ThisGemGroup = TheMillOrientGeomBuilder
                        '是平面或者体，进行修改几何体
                        If NXCAMSetup.ChangeOprtationType = 1 Then  '平面，对平面的修改
                            Try
                                Dim TheWindowsPlane As NXOpen.Plane
                                ' The tag is fetched as a Plane and evaluated before being passed
                                ' on. Any error is shown and not rethrown.
                                TheWindowsPlane = NXOpen.Utilities.NXObjectManager.Get(NXCAMSetup.ChangeOperationGemTag)
                                TheWindowsPlane.Evaluate()
                                Call ChangeOperationPartGeomPlan(ThisOperation, ThisGemGroup, TheWindowsPlane)
                            Catch ex As System.Exception
                                MsgBox(ex.ToString)
                            End Try
                        End If
                        If NXCAMSetup.ChangeOprtationType = 2 Then  '体的修改
                            Dim TheWindowsBody As NXOpen.Body
                            ' Only the first face of the body is used. This branch has no Try, so
                            ' an error here, including a body with no faces, reaches the caller.
                            TheWindowsBody = NXOpen.Utilities.NXObjectManager.Get(NXCAMSetup.ChangeOperationGemTag)
                            Dim TheFace() As NXOpen.Face = Nothing  '体的面 ，曲面组，体上的单个面；
                            TheFace = TheWindowsBody.GetFaces
                            Call ChangeOperationPartGeomFace(ThisOperation, ThisGemGroup, TheFace(0))
                        End If
                    End If
                End If
            End If

        End If

        '========================================================================
    End Sub

    ''' <summary>
    ''' Returns True only when FindObject returns an object. A Nothing result and any exception both
    ''' give False.
    ''' </summary>
    Private Function FindCAMProgGroup(ByVal ThisGroupName As String) As Boolean
        FindCAMProgGroup = False
        '查找程序组
        Try
            If gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(ThisGroupName) Is Nothing Then
                FindCAMProgGroup = False
            Else
                FindCAMProgGroup = True
            End If
        Catch ex As System.Exception
            FindCAMProgGroup = False
        End Try
    End Function

    ''' <summary>
    ''' Overwrites LastCam.ini in the inifile folder under IniFilePath, using the system default
    ''' code page. Each line holds one "Key/Value" pair, in a fixed order.
    ''' </summary>
    Public Sub SaveCamIniFile()
        Dim CoordinateFile As System.IO.StreamWriter
        ' Append is False, so each save replaces the whole file. The constructor throws if the
        ' folder is missing, and there is no Try here.
        CoordinateFile = New System.IO.StreamWriter(IniFilePath & "\inifile\LastCam.ini", False, System.Text.Encoding.Default)
        ' Numbers written with a plain ToString use the current culture.
        CoordinateFile.WriteLine("Circle_CW/" & NXCAMSetup.Circle_CW.ToString)    '顺逆铣，主上，副下——0；副上，主下——1
        CoordinateFile.WriteLine("UpToLow/" & NXCAMSetup.UpToLow.ToString)        '分层方式
        CoordinateFile.WriteLine("Manu_Reserve/" & NXCAMSetup.Manu_Reserve.ToString) '修铣余量
        CoordinateFile.WriteLine("ClosedShortPath/" & NXCAMSetup.ClosedShortPath.ToString)  '闭合短路径加工 1
        CoordinateFile.WriteLine("ReadCutterLibFileID/" & NXCAMSetup.ReadCutterLibFileID.ToString)  '选择的刀具ID名称，用于向导载入刀具参数

        CoordinateFile.WriteLine("WholeCurveFirst/" & NXCAMSetup.WholeCurveFirst.ToString)
        ' The key is WholeCurveTolearnce, but the value stored under it is
        ' WholeCurveSegmentMinLen; anything reading the file must look for this key.
        CoordinateFile.WriteLine("WholeCurveTolearnce/" & NXCAMSetup.WholeCurveSegmentMinLen.ToString)
        CoordinateFile.WriteLine("RightTopStart/" & NXCAMSetup.RightTopStart.ToString)
        ' Each RGB component is written as its own indexed key.
        CoordinateFile.WriteLine("TextOutSideColorRgb_0/" & Comput.TextOutSideColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        CoordinateFile.WriteLine("TextOutSideColorRgb_1/" & Comput.TextOutSideColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        CoordinateFile.WriteLine("TextOutSideColorRgb_2/" & Comput.TextOutSideColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))
        CoordinateFile.WriteLine("TextInsideColorRgb_0/" & Comput.TextInsideColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        CoordinateFile.WriteLine("TextInsideColorRgb_1/" & Comput.TextInsideColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        CoordinateFile.WriteLine("TextInsideColorRgb_2/" & Comput.TextInsideColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))
        CoordinateFile.WriteLine("TextOpenColorRgb_0/" & Comput.TextOpenColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        CoordinateFile.WriteLine("TextOpenColorRgb_1/" & Comput.TextOpenColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        CoordinateFile.WriteLine("TextOpenColorRgb_2/" & Comput.TextOpenColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))

        ' The three colour labels are written in the current culture.
        CoordinateFile.WriteLine("OutSideColorLabel/" & Comput.OutSideColorLabel.ToString)
        CoordinateFile.WriteLine("InsideColorLabel/" & Comput.InsideColorLabel.ToString)
        CoordinateFile.WriteLine("OpenColorLabel/" & Comput.OpenColorLabel.ToString)
        ' Booleans are written as "True" or "False". The colours and the delay are written with
        ' the invariant culture, as Val reads them back with a dot.
        CoordinateFile.WriteLine("OneCharOneOperation/" & OneCharOneOperation.ToString)
        CoordinateFile.WriteLine("OneCharOneOperDelay/" & OneCharOneOperDelay.ToString(System.Globalization.CultureInfo.InvariantCulture))
        ' Paths and extensions are written as they are, with no quoting, so the value is
        ' everything after the first slash.
        CoordinateFile.WriteLine("TheReadCutterLibXlsFile/" & TheReadCutterLibXlsFile)
        CoordinateFile.WriteLine("TheReadCutterLibXlsExt/" & TheReadCutterLibXlsExt)
        ' A dashed line ends the key list.
        CoordinateFile.WriteLine("--------------------------------")
        ' Close flushes the buffered lines. If an exception is thrown earlier in this method,
        ' Close is never reached.
        CoordinateFile.Close()    '关闭文件
    End Sub

End Module
