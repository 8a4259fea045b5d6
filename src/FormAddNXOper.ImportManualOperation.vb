' Reloads a saved CAM operation or group into the form so the user can edit it again. It checks
' the object, reads its stored attributes, then fetches boundary curves by attribute name and
' recolours them in NX. For some subtypes it also copies cutting, stepover, feed and spindle
' settings from a temporary SurfaceContourBuilder into the NXCAMSetup fields and the text boxes.
' The result lives in shared form fields: TheSingleOpenCurve, OutDriveCurve, InDriveCurve and
' TheMixedBoundaryClosedAndOpenedCurveTag. The builder is destroyed in a Finally block once every
' read is done, and the extra cut form is refreshed after that.
Imports NXOpen
Imports NXOpen.CAM

Partial Public Class FormAddNXOper
    Inherits Form

    ''' <summary>
    ''' ThisReturnContinue starts True and is set False on an early exit, when open or drill
    ''' geometry is missing, when the outer closed boundary is missing, or when an exception reaches
    ''' the outer Catch. AutoImportID decides how errors are reported: a message box for a manual
    ''' import, a counter for an automatic one.
    ''' </summary>
    Private Sub ImportCAMParamToMainFormUsedByManu(ByVal AutoImportID As Boolean, ByVal ThisCamObjectTag As Tag, ByRef ThisReturnContinue As Boolean)
        Dim ThisOpenBoundaryCurveNum, ThisInDriveCurveNum, DrillArcDriveNum As Integer
        ThisReturnContinue = True
        ' A status of 0 exits at once with ThisReturnContinue False, before any highlight, builder
        ' or form state is touched.
        If ufSess.Obj.AskStatus(ThisCamObjectTag) = 0 Then
            ThisReturnContinue = False
            Exit Sub
        End If
        ' Highlights left by an earlier import are cleared before new curves are coloured, so two
        ' imports never overlap on screen.
        UnHighLightLastCurve()
        UnHighLightClosedBoundary()
        UnHighLightOpenedBoundary()
        ugCurveNum = -1
        ' CurveNC_manu stays False unless one of the boundary branches below runs.
        NXCAMSetup.CurveNC_manu = False
        Dim ThisObjectType, ThisObjectSubtype As Integer
        ' The type and subtype read here choose the path through the rest of the method: whether a
        ' builder is created, which settings are read, and how the parent names are found.
        ufSess.Obj.AskTypeAndSubtype(ThisCamObjectTag, ThisObjectType, ThisObjectSubtype)
        Dim TheCAMObject As CAM.CAMObject
        TheCAMObject = Utilities.NXObjectManager.Get(ThisCamObjectTag)
        Dim ThisOperation As Operation = Nothing
        ' Objects of type 100 must have subtype 210, 211 or 450, or the method exits. Objects of
        ' any other type go on and are treated as an NCGroup further down.
        If ThisObjectType = 100 Then
            ThisOperation = Utilities.NXObjectManager.Get(ThisCamObjectTag)
            If ThisObjectSubtype <> 210 _
                And ThisObjectSubtype <> 211 _
                And ThisObjectSubtype <> 450 Then
                ThisReturnContinue = False
                Exit Sub
            End If
        End If
        ' The merged tag index starts at -1 so the closed-boundary code can append after it even
        ' when the outer boundary adds nothing.
        TheMixedBoundaryClosedAndOpenedCurveIndex = -1
        Dim TheBuilder As CAM.SurfaceContourBuilder = Nothing
        ' A builder is made only for subtypes 210 and 211. For subtype 450 and for groups
        ' TheBuilder stays Nothing, so later reads from it throw and their empty Catch blocks skip
        ' them.
        If ThisObjectType = 100 And (ThisObjectSubtype = 210 Or _
                                     ThisObjectSubtype = 211) Then
            TheBuilder = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)
            NXCAMSetup.SpindleSpeed = TheBuilder.FeedsBuilder.SpindleRpmBuilder.Value
        End If
        Try
            ' Errors while reading the stored attributes are ignored so the boundary import below
            ' still runs.
            GetAttribParamFromCamObject(TheCAMObject)
        Catch ex As Exception
        End Try
        Try
            ' Open-curve and plain-curve modes both load tags from the "OpenBoundary" attribute
            ' into the single-open-curve list.
            If RdbOpen.Checked = True Or RdbCurve.Checked = True Then
                TheCurrentSelectedBoundaryOpenState = True
                Dim ThisNXOpenPlanarCurves() As Tag = Nothing
                ThisOpenBoundaryCurveNum = -1
                ' ThisOpenBoundaryCurveNum comes back as the highest usable index, or stays -1
                ' when nothing is found. ThisInDriveCurveNum is the count it is compared with
                ' below.
                GetBoundaryTagByHandleAttrib(TheCAMObject, "OpenBoundary", ThisNXOpenPlanarCurves, _
                                             ThisInDriveCurveNum, ThisOpenBoundaryCurveNum)
                If ThisOpenBoundaryCurveNum >= 0 Then
                    ' ReDim takes an upper bound, so an index of 2 gives three slots, 0 to 2.
                    ReDim TheSingleOpenCurve(ThisOpenBoundaryCurveNum)
                    TheSingleOpenCurveIndex = ThisOpenBoundaryCurveNum
                    TheMixedBoundaryClosedAndOpenedCurveIndex = ThisOpenBoundaryCurveNum
                    ReDim TheMixedBoundaryClosedAndOpenedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex)
                    For mi = 0 To ThisOpenBoundaryCurveNum
                        TheSingleOpenCurve(mi).CurveTag = ThisNXOpenPlanarCurves(mi)
                        TheMixedBoundaryClosedAndOpenedCurveTag(mi) = ThisNXOpenPlanarCurves(mi)
                        TheSingleOpenCurve(mi).Name = Utilities.NXObjectManager.Get(ThisNXOpenPlanarCurves(mi)).Name
                        ' The curve's display properties are captured before SetColor overwrites
                        ' its colour.
                        ufSess.Obj.AskDisplayProperties(TheSingleOpenCurve(mi).CurveTag, TheSingleOpenCurve(mi).DisplayProps)
                        TheSingleOpenCurve(mi).SelectedColor = TheOpenColor
                        ufSess.Obj.SetColor(TheSingleOpenCurve(mi).CurveTag, TheOpenColor)
                    Next
                    ' The difference between the two counts is reported as the number of curves
                    ' not imported. For example, 5 and 3 give a warning that 2 are missing.
                    If ThisOpenBoundaryCurveNum <> ThisInDriveCurveNum Then
                        If GiveTheReCreateOperWarning = True Then
                            Call ShowSingleWarningNXMessage("提示", "非参数开放曲线没有完全导入！没有导入的曲线数量： " _
                                                            & (ThisInDriveCurveNum - ThisOpenBoundaryCurveNum).ToString)
                        End If
                    End If
                Else
                    UnHighLightOpenedBoundary()
                    If GiveTheReCreateOperWarning = True Then
                        Call ShowSingleWarningNXMessage("错误提示", "非参数开放曲线导入失败！曲线可能已经不存在。下面将继续导入其他参数。 ")
                    End If
                    ' Missing open geometry stops the caller from continuing, but the rest of this
                    ' method still runs.
                    ThisReturnContinue = False
                End If
                NXCAMSetup.CurveNC_manu = True
            End If
            ' The drill branch repeats the open-curve logic with the "DrillArcDrive" attribute and
            ' its own count, DrillArcDriveNum. It fills the same arrays and uses the same colour.
            If RdbDrillOper.Checked = True Then
                TheCurrentSelectedBoundaryOpenState = True
                Dim ThisNXOpenPlanarCurves() As Tag = Nothing
                ThisOpenBoundaryCurveNum = -1
                GetBoundaryTagByHandleAttrib(TheCAMObject, "DrillArcDrive", ThisNXOpenPlanarCurves, _
                                             DrillArcDriveNum, ThisOpenBoundaryCurveNum)
                If ThisOpenBoundaryCurveNum >= 0 Then
                    ReDim TheSingleOpenCurve(ThisOpenBoundaryCurveNum)
                    TheSingleOpenCurveIndex = ThisOpenBoundaryCurveNum
                    TheMixedBoundaryClosedAndOpenedCurveIndex = ThisOpenBoundaryCurveNum
                    ReDim TheMixedBoundaryClosedAndOpenedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex)
                    For mi = 0 To ThisOpenBoundaryCurveNum
                        TheSingleOpenCurve(mi).CurveTag = ThisNXOpenPlanarCurves(mi)
                        TheMixedBoundaryClosedAndOpenedCurveTag(mi) = ThisNXOpenPlanarCurves(mi)
                        TheSingleOpenCurve(mi).Name = Utilities.NXObjectManager.Get(ThisNXOpenPlanarCurves(mi)).Name
                        ufSess.Obj.AskDisplayProperties(TheSingleOpenCurve(mi).CurveTag, TheSingleOpenCurve(mi).DisplayProps)
                        TheSingleOpenCurve(mi).SelectedColor = TheOpenColor
                        ufSess.Obj.SetColor(TheSingleOpenCurve(mi).CurveTag, TheOpenColor)
                    Next
                    ' As above, a gap between the stored count and the highest index found is
                    ' reported as geometry not imported.
                    If ThisOpenBoundaryCurveNum <> DrillArcDriveNum Then
                        If GiveTheReCreateOperWarning = True Then
                            Call ShowSingleWarningNXMessage("提示", "点驱动几何体没有完全导入！没有导入的几何体数量： " _
                                                            & (DrillArcDriveNum - ThisOpenBoundaryCurveNum).ToString)
                        End If
                    End If
                Else
                    UnHighLightOpenedBoundary()
                    If GiveTheReCreateOperWarning = True Then
                        Call ShowSingleWarningNXMessage("提示", "点驱动几何体导入失败！几何体可能已经不存在。下面将继续导入其他参数。")
                    End If
                    ThisReturnContinue = False
                End If
                NXCAMSetup.CurveNC_manu = True
            End If
            If RdbClose.Checked = True Then
                ' Both closed arrays are cleared first, so a missing attribute leaves them empty
                ' rather than holding curves from an earlier import.
                OutDriveCurve = Nothing
                InDriveCurve = Nothing
                Dim ThisNxCurve As Curve = Nothing
                Dim ThisNXClosedPlanarCurves() As Tag = Nothing
                Dim BoundaryCurveCurrentNum As Integer = -1
                Dim BoundaryCurveNum As Integer = -1
                TheCurrentSelectedBoundaryOpenState = False
                Try
                    BoundaryCurveCurrentNum = -1
                    BoundaryCurveNum = -1
                    ' The outer boundary is read from "CloseOutBoundary". It sits in its own Try,
                    ' so an error here does not stop the inner boundary from loading.
                    Call GetBoundaryTagByHandleAttrib(TheCAMObject, "CloseOutBoundary", _
                                                 ThisNXClosedPlanarCurves, _
                                                 BoundaryCurveCurrentNum, BoundaryCurveNum)
                    If BoundaryCurveNum >= 0 Then
                        ReDim OutDriveCurve(BoundaryCurveNum)
                        ' Outer curves fill the merged tag array from index 0. The inner curves
                        ' are appended after them.
                        TheMixedBoundaryClosedAndOpenedCurveIndex = BoundaryCurveNum
                        ReDim TheMixedBoundaryClosedAndOpenedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex)
                        For om = 0 To BoundaryCurveNum
                            OutDriveCurve(om).CurveTag = ThisNXClosedPlanarCurves(om)
                            TheMixedBoundaryClosedAndOpenedCurveTag(om) = ThisNXClosedPlanarCurves(om)
                            ufSess.Obj.AskDisplayProperties(OutDriveCurve(om).CurveTag, OutDriveCurve(om).DisplayProps)
                            OutDriveCurve(om).SelectedColor = TheOutSideColor
                            ufSess.Obj.SetColor(OutDriveCurve(om).CurveTag, TheOutSideColor)
                            ' Each outer curve gets the outer name and a default ProjPtNum of 1. A
                            ' "TheNSideSurfaceProjPtNum" string attribute on the curve replaces
                            ' that default.
                            OutDriveCurve(om).Name = TheNameOutString
                            OutDriveCurve(om).ProjPtNum = 1
                            ThisNxCurve = Utilities.NXObjectManager.Get(ThisNXClosedPlanarCurves(om))
                            If ThisNxCurve.HasUserAttribute("TheNSideSurfaceProjPtNum", NXObject.AttributeType.String, -1) = True Then
                                ' CInt throws on text that is not a number. The Catch below then
                                ' resets ugCurveNum and leaves the rest of the outer loop undone.
                                OutDriveCurve(om).ProjPtNum = CInt(ThisNxCurve.GetUserAttribute("TheNSideSurfaceProjPtNum", _
                                                                                    NXOpen.NXObject.AttributeType.String, -1).StringValue)
                            End If
                        Next
                        If BoundaryCurveNum <> BoundaryCurveCurrentNum Then
                            If GiveTheReCreateOperWarning = True Then
                                MsgBox("外边界没有完全导入！没有导入的外边界曲线数量： " _
                                       & (BoundaryCurveCurrentNum - BoundaryCurveNum).ToString, _
                                       vbMsgBoxSetForeground + vbCritical, "提示")
                            End If
                        End If
                    Else
                        ' Only a missing outer boundary sets ThisReturnContinue False. A missing
                        ' inner boundary has no Else branch and is accepted without a message.
                        UnHighLightClosedBoundary()
                        If GiveTheReCreateOperWarning = True Then
                            MsgBox("外边界导入失败！曲线可能已经更改。下面将继续导入其他参数。 ", vbMsgBoxSetForeground + vbCritical, "错误提示")
                        End If
                        ThisReturnContinue = False
                    End If
                    NXCAMSetup.CurveNC_manu = True
                Catch ex As Exception
                    ugCurveNum = -1
                End Try
                ' The tag array is cleared before it is reused for the inner boundary lookup.
                ThisNXClosedPlanarCurves = Nothing
                Try
                    BoundaryCurveCurrentNum = -1
                    BoundaryCurveNum = -1
                    Call GetBoundaryTagByHandleAttrib(TheCAMObject, "CloseInsideBoundary", _
                                                 ThisNXClosedPlanarCurves, _
                                                 BoundaryCurveCurrentNum, BoundaryCurveNum)
                    If BoundaryCurveNum >= 0 Then
                        ReDim InDriveCurve(BoundaryCurveNum)
                        ' The merged array grows while keeping the outer entries. With the outer
                        ' index at 3 and BoundaryCurveNum at 1, the new upper bound is 5, and the
                        ' loop writes slots 4 and 5.
                        ReDim Preserve TheMixedBoundaryClosedAndOpenedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex + BoundaryCurveNum + 1)
                        For im = 0 To BoundaryCurveNum
                            InDriveCurve(im).CurveTag = ThisNXClosedPlanarCurves(im)
                            ' The index is moved forward before each write, so inner tags go
                            ' straight after the last outer tag.
                            TheMixedBoundaryClosedAndOpenedCurveIndex = TheMixedBoundaryClosedAndOpenedCurveIndex + 1
                            TheMixedBoundaryClosedAndOpenedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex) = ThisNXClosedPlanarCurves(im)
                            ufSess.Obj.AskDisplayProperties(InDriveCurve(im).CurveTag, InDriveCurve(im).DisplayProps)
                            InDriveCurve(im).SelectedColor = TheInSideColor
                            ufSess.Obj.SetColor(InDriveCurve(im).CurveTag, TheInSideColor)
                            InDriveCurve(im).Name = TheNameInsideString
                            ' Inner curves default to ProjPtNum 2. The same curve attribute can
                            ' replace this.
                            InDriveCurve(im).ProjPtNum = 2
                            ThisNxCurve = Utilities.NXObjectManager.Get(ThisNXClosedPlanarCurves(im))
                            If ThisNxCurve.HasUserAttribute("TheNSideSurfaceProjPtNum", NXObject.AttributeType.String, -1) = True Then
                                InDriveCurve(im).ProjPtNum = CInt(ThisNxCurve.GetUserAttribute("TheNSideSurfaceProjPtNum", _
                                                                      NXObject.AttributeType.String, -1).StringValue)
                            End If
                        Next
                        If BoundaryCurveNum <> BoundaryCurveCurrentNum Then
                            If GiveTheReCreateOperWarning = True Then
                                MsgBox("内边界没有完全导入！没有导入的内边界曲线数量： " _
                                       & (BoundaryCurveCurrentNum - BoundaryCurveNum).ToString, _
                                       vbMsgBoxSetForeground + vbCritical, "提示")
                            End If
                        End If
                    End If
                    NXCAMSetup.CurveNC_manu = True
                Catch ex As Exception
                    ugCurveNum = -1
                End Try
                ' CurveNC_manu is set again here because both Try blocks above can skip their own
                ' assignment when they throw.
                NXCAMSetup.CurveNC_manu = True
                ' Cut-pattern settings are read back only for the builder subtypes, only when
                ' DriveTypeFlag is neither 0 nor 1, and only when VarTaxisType is not 6.
                If ThisObjectType = 100 And (ThisObjectSubtype = 210 Or _
                                             ThisObjectSubtype = 211) Then
                    If NXCAMSetup.DriveTypeFlag <> 0 And NXCAMSetup.DriveTypeFlag <> 1 Then
                        If NXCAMSetup.VarTaxisType <> 6 Then
                            ' Builder cut-pattern values are mapped to the form's consecutive mode
                            ' numbers 0 to 14. For example, pattern 10 gives mode 3. A pattern not
                            ' listed leaves BoundaryCutMode unchanged.
                            Select Case TheBuilder.DmboundaryBuilder.CutPatternBuilder.CutPattern
                                Case CType(2, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 0
                                Case CType(7, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 1
                                Case CType(8, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 2
                                Case CType(10, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 3
                                Case CType(11, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 4
                                Case CType(15, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 5
                                Case CType(16, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 6
                                Case CType(17, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 7
                                Case CType(18, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 8
                                Case CType(19, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 9
                                Case CType(20, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 10
                                Case CType(21, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 11
                                Case CType(22, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 12
                                Case CType(24, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 13
                                Case CType(25, CAM.CutPatternBuilder.Types)
                                    NXCAMSetup.BoundaryCutMode = 14
                            End Select
                            Select Case TheBuilder.DmboundaryBuilder.CutPatternCenter
                                Case CType(0, CAM.DmBndBuilder.BndPatternCenterTypes)
                                    NXCAMSetup.ToolPathCenType = 0
                                Case CType(1, CAM.DmBndBuilder.BndPatternCenterTypes)
                                    NXCAMSetup.ToolPathCenType = 1
                            End Select
                            ' The direction is inverted: pocket direction 1 gives 0, and any other
                            ' value gives 1.
                            If TheBuilder.DmboundaryBuilder.BndPocketDir = CType(1, CAM.DmBndBuilder.BndPocketDirTypes) Then
                                NXCAMSetup.ToolPathCutDirection = 0
                            Else
                                NXCAMSetup.ToolPathCutDirection = 1
                            End If
                            ' Each group of reads has its own Try, so a property that throws skips
                            ' only that group and the later groups still load.
                            Try
                                ' The added-pass count goes to CutOutStepNum only when mode is 1,
                                ' ClearProfile_OppSide is True and ClearProfile_Opp2Side is False.
                                ' In every other case it goes to CutStepNum.
                                If NXCAMSetup.BoundaryCutMode = 1 And _
                                    NXCAMSetup.ClearProfile_OppSide = True And _
                                    NXCAMSetup.ClearProfile_Opp2Side = False Then
                                    NXCAMSetup.CutOutStepNum = TheBuilder.DmboundaryBuilder.BndAddPasses
                                Else
                                    NXCAMSetup.CutStepNum = TheBuilder.DmboundaryBuilder.BndAddPasses
                                End If
                                NXCAMSetup.ToolPathCenPtX = TheBuilder.DmboundaryBuilder.PatternCenterPoint.Coordinates.X
                                NXCAMSetup.ToolPathCenPtY = TheBuilder.DmboundaryBuilder.PatternCenterPoint.Coordinates.Y
                                NXCAMSetup.ToolPathCenPtZ = TheBuilder.DmboundaryBuilder.PatternCenterPoint.Coordinates.Z
                            Catch ex As Exception
                            End Try
                            Try
                                If TheBuilder.CutParameters.RegionSequencing = CType(1, CAM.CutParametersRegionSequencingTypes) Then
                                    NXCAMSetup.ClosedShortPath = True
                                Else
                                    NXCAMSetup.ClosedShortPath = False
                                End If
                                Me.CheckBox_ShortPath.Checked = NXCAMSetup.ClosedShortPath
                            Catch ex As Exception
                            End Try
                            Try
                                ' The cut-angle vector is copied as an origin point and a
                                ' direction, one axis at a time.
                                NXCAMSetup.ToolPathVectPtX = TheBuilder.DmboundaryBuilder.CutAngle.Vector.Origin.X
                                NXCAMSetup.ToolPathVectPtY = TheBuilder.DmboundaryBuilder.CutAngle.Vector.Origin.Y
                                NXCAMSetup.ToolPathVectPtZ = TheBuilder.DmboundaryBuilder.CutAngle.Vector.Origin.Z
                                NXCAMSetup.ToolPathVectX = TheBuilder.DmboundaryBuilder.CutAngle.Vector.Vector.X
                                NXCAMSetup.ToolPathVectY = TheBuilder.DmboundaryBuilder.CutAngle.Vector.Vector.Y
                                NXCAMSetup.ToolPathVectZ = TheBuilder.DmboundaryBuilder.CutAngle.Vector.Vector.Z
                            Catch ex As Exception
                            End Try
                            Try
                                NXCAMSetup.CutAngleToXC = TheBuilder.DmboundaryBuilder.CutAngle.Value
                                ' The stepover distance goes to the mm field when its intent is
                                ' part units, and to the percent field when it is tool dependent.
                                ' Any other intent leaves both the type and the value unchanged.
                                If TheBuilder.DmboundaryBuilder.StepoverBuilder.DistanceBuilder.Intent = CAM.ParamValueIntent.PartUnits Then
                                    NXCAMSetup.CutStepValue_Const_Type = 0
                                    NXCAMSetup.CutStepValue_mm_Const = _
                                        TheBuilder.DmboundaryBuilder.StepoverBuilder.DistanceBuilder.Value
                                End If
                                If TheBuilder.DmboundaryBuilder.StepoverBuilder.DistanceBuilder.Intent = CAM.ParamValueIntent.ToolDep Then
                                    NXCAMSetup.CutStepValue_Const_Type = 1
                                    NXCAMSetup.CutStepValue_Percen_Const = _
                                        TheBuilder.DmboundaryBuilder.StepoverBuilder.DistanceBuilder.Value
                                End If
                                ' The scallop and flat-diameter percent values are read no matter
                                ' which stepover intent is set.
                                NXCAMSetup.CutStepValue_Scallop = TheBuilder.DmboundaryBuilder.StepoverBuilder.ScallopBuilder.Value
                                NXCAMSetup.CutStepValue_DiaPercent = TheBuilder.DmboundaryBuilder.StepoverBuilder.PercentToolFlatBuilder.Value
                            Catch ex As Exception
                            End Try
                            Try
                                NXCAMSetup.RegionConnectionID = TheBuilder.DmboundaryBuilder.RegionConnection
                            Catch ex As Exception
                            End Try
                            Try
                                NXCAMSetup.EndLastProfileID = TheBuilder.DmboundaryBuilder.BndProfilePass
                            Catch ex As Exception
                            End Try
                            Try
                                NXCAMSetup.EndLastProfileStock = TheBuilder.DmboundaryBuilder.BndProfilePassStock
                            Catch ex As Exception
                            End Try
                            Try
                                ' The builder's depth, stock and floor increment fill the text
                                ' boxes first. Text attributes stored on the operation then
                                ' replace them where present.
                                Me.TextBoxDepth.Text = TheBuilder.CutParameters.TextDepth.Value.ToString
                                Me.TextBoxPartStock.Text = TheBuilder.CutParameters.PartStock.Value.ToString
                                Me.TextBoxLayerDepth.Text = TheBuilder.DmCmBuilder.DmCmMultiplePassesBuilder.FloorIncrementBuilder.Value.ToString


                                If ThisOperation.HasUserAttribute("TextBoxDepth", NXObject.AttributeType.String, -1) = True Then
                                    Me.TextBoxDepth.Text = ThisOperation.GetUserAttribute("TextBoxDepth", _
                                                                                NXOpen.NXObject.AttributeType.String, -1).StringValue
                                End If
                                ' TextBoxDepthAlongToolOffset is filled only from the operation
                                ' attribute and has no builder value.
                                If ThisOperation.HasUserAttribute("TextBoxDepthAlongToolOffset", NXObject.AttributeType.String, -1) = True Then
                                    Me.TextBoxDepthAlongToolOffset.Text = ThisOperation.GetUserAttribute("TextBoxDepthAlongToolOffset", _
                                                                                                         NXOpen.NXObject.AttributeType.String, -1).StringValue
                                End If
                                If ThisOperation.HasUserAttribute("TextBoxLayerDepth", NXObject.AttributeType.String, -1) = True Then
                                    Me.TextBoxLayerDepth.Text = ThisOperation.GetUserAttribute("TextBoxLayerDepth", _
                                                                                               NXOpen.NXObject.AttributeType.String, -1).StringValue
                                End If
                            Catch ex As Exception
                            End Try
                            Try
                                ' Stepover type 1 maps to 0, type 2 maps to 1, and every other
                                ' type maps to 2.
                                Select Case TheBuilder.DmboundaryBuilder.StepoverBuilder.StepoverType
                                    Case CType(1, CAM.StepoverBuilder.StepoverTypes)
                                        NXCAMSetup.ToolPathStepType = 0
                                    Case CType(2, CAM.StepoverBuilder.StepoverTypes)
                                        NXCAMSetup.ToolPathStepType = 1
                                    Case Else
                                        NXCAMSetup.ToolPathStepType = 2
                                End Select
                            Catch ex As Exception
                            End Try
                            Try
                                ' Wall cleanup types 0 to 2 map to the same numbers. Any other
                                ' value leaves SideClearType unchanged.
                                Select Case TheBuilder.WallCleanupType
                                    Case CType(0, CAM.MillOperationBuilder.WallCleanupTypes)
                                        NXCAMSetup.SideClearType = 0
                                    Case CType(1, CAM.MillOperationBuilder.WallCleanupTypes)
                                        NXCAMSetup.SideClearType = 1
                                    Case CType(2, CAM.MillOperationBuilder.WallCleanupTypes)
                                        NXCAMSetup.SideClearType = 2
                                End Select
                            Catch ex As Exception
                            End Try
                            Try
                                ' Cut angle types 0 and 1 keep their numbers, and every other type
                                ' becomes 2.
                                Select Case TheBuilder.DmboundaryBuilder.CutAngle.Type
                                    Case CType(0, CAM.CutAngle.Types)
                                        NXCAMSetup.CutAngleType = 0
                                    Case CType(1, CAM.CutAngle.Types)
                                        NXCAMSetup.CutAngleType = 1
                                    Case Else
                                        NXCAMSetup.CutAngleType = 2
                                End Select
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If
            End If
            ' The close radio button's change handler is called with no sender or event args, so
            ' the form reflects the state just loaded.
            RdbClose_CheckedChanged(Nothing, Nothing)
            Try
                ' When TheBuilder is Nothing, the first read throws and all five feed values keep
                ' what they held before.
                NXCAMSetup.FedratCut = TheBuilder.FeedsBuilder.FeedCutBuilder.Value
                NXCAMSetup.FedratFirstCut = TheBuilder.FeedsBuilder.FeedFirstCutBuilder.Value
                NXCAMSetup.FedratStepCut = TheBuilder.FeedsBuilder.FeedStepoverBuilder.Value
                NXCAMSetup.FedratEnage = TheBuilder.FeedsBuilder.FeedEngageBuilder.Value
                NXCAMSetup.FedratRetract = TheBuilder.FeedsBuilder.FeedRetractBuilder.Value
            Catch ex As Exception
            End Try
            Try
                If ThisObjectType = 100 Then
                    ' For operations, the program, geometry, tool and method parent names are read
                    ' from the four CAM views.
                    Me.TextBoxProg.Text = ThisOperation.GetParent(NXOpen.CAM.CAMSetup.View.ProgramOrder).Name
                    Me.TextBoxMcs.Text = ThisOperation.GetParent(NXOpen.CAM.CAMSetup.View.Geometry).Name
                    Me.TextBoxTool.Text = ThisOperation.GetParent(NXOpen.CAM.CAMSetup.View.MachineTool).Name
                    Me.TextBoxMth.Text = ThisOperation.GetParent(NXOpen.CAM.CAMSetup.View.MachineMethod).Name
                    If ThisObjectType = 100 And (ThisObjectSubtype = 210 Or _
                                                 ThisObjectSubtype = 211) Then
                        ' Val reads the leading number from the stock text, so text that is not a
                        ' number gives 0.
                        NXCAMSetup.OffsetBoundary = Val(TheBuilder.DmboundaryBuilder.DmBndStock.ToString)
                    End If
                Else
                    ' Objects that are not operations are used as an NCGroup, and only the program
                    ' name is filled. If that cast fails, the empty Catch skips it.
                    Dim TheCAMObjectNCGroup As NCGroup = Utilities.NXObjectManager.Get(ThisCamObjectTag)
                    Me.TextBoxProg.Text = TheCAMObjectNCGroup.GetParent.Name
                End If
            Catch ex As Exception
            End Try
            CloseShowMessageDialog = False
            ' The temporary success message appears only for a manual import, with warnings and
            ' temp messages enabled and no message thread already started.
            If ShowTempMessageBoolean = True And ThreadShowHasBeenStartID = False And GiveTheReCreateOperWarning = True And AutoImportID = False Then
                ShowTempMessage(Me.TextBox_Oper.Text & "的上次设置已成功调入！")
                Me.Focus()
            End If
        Catch ex As Exception
            ' A manual import shows the full exception text. An automatic import only adds to
            ' LocalAutoUpdateErrorIndex, so a batch keeps running.
            If AutoImportID = False Then
                MsgBox("出现错误：NX中的文字已经更新！" & vbCrLf & ex.ToString)
            Else
                LocalAutoUpdateErrorIndex += 1
            End If
            ThisReturnContinue = False
        Finally
            ' The builder is destroyed under the same type and subtype check that created it, so
            ' Destroy is never called on Nothing, even when the body throws.
            If ThisObjectType = 100 Then
                If ThisObjectSubtype = 210 Or _
                   ThisObjectSubtype = 211 Then
                    TheBuilder.Destroy()
                End If
            End If
        End Try
        ' The extra cut form is reloaded only after every NXCAMSetup value above has been written.
        If MoreCutParamFormShowID = 1 Then
            Call ThisMoreCutForm.LoadParam()
        End If
    End Sub

End Class
