' Creates NX CAM contour operations, either from a boundary template part or by copying a named
' template operation, and then writes depth and tool-axis user attributes onto the result.
' CreateCamOperation reads the shared NXCAMSetup state (operation type, drive type, sub-group
' options) to pick the template and parent group. Its result, even Nothing, is passed to
' SetFixed3_1ToolAxisParam before it is returned. Other routines attach a depth note to an
' operation and recolour the boundary curves held in module-level arrays.
Imports NXOpen
Imports NXOpen.CAM
Imports NXOpen.UF

Partial Module Module_NX_CAM
#Region "    根据NC文件重新生成操作的刀轨"
    ''' <summary>
    ''' ThisCreateType 0 builds from the template part. Any other value copies the operation named
    ''' by TemplateOperationName when its subtype matches the axis type, and falls back to the
    ''' template part otherwise. Any exception in the outer Try yields Nothing.
    ''' </summary>
    Public Function CreateCamOperation(ByVal ThisCreateType As Integer, ByVal ProgGroup As CAM.NCGroup, ByVal McsGroup As CAM.NCGroup, ByVal ToolGroup As CAM.NCGroup, ByVal MthGroup As CAM.NCGroup) As Operation
        Dim CreateCamOperationRem As Operation = Nothing
        Dim SetupView As CAM.CAMSetup.View
        Dim Drive_Orientn As String
        Dim BoundaryType As String = ""
        ' Template parts are looked up under the install directory given by the UGII_BASE_DIR
        ' environment variable, in the metric template folder.
        Dim TemplatePath As String = System.Environment.GetEnvironmentVariable("UGII_BASE_DIR") + "\" + "MACH" + "\" + "resource" + "\" + "template_part" + "\" + "metric"
        Try
            ' OperationType 0 selects the fixed-contour subtype name; every other value selects
            ' variable-contour.
            If NXCAMSetup.OperationType = 0 Then
                Drive_Orientn = "FIXED-CONTOUR"
            Else
                Drive_Orientn = "VARIABLE-CONTOUR"
            End If
            ' DriveTypeFlag 0 or 2 loads the open template and 1 loads the closed one. Any other
            ' value leaves BoundaryType empty and loads nothing. OptAddType errors are swallowed
            ' so creation still goes on.
            Select Case NXCAMSetup.DriveTypeFlag
                Case 0, 2
                    BoundaryType = "BoundaryOpen"
                    Try
                        NXOpen.UF.UFSession.GetUFSession.Cam.OptAddType(TemplatePath + "\" + BoundaryType + ".prt")
                    Catch ex As Exception
                    End Try
                Case 1
                    BoundaryType = "BoundaryClose"
                    Try
                        NXOpen.UF.UFSession.GetUFSession.Cam.OptAddType(TemplatePath + "\" + BoundaryType + ".prt")
                    Catch ex As Exception
                    End Try
            End Select
            ' The navigator's current view is mapped to the CAMSetup view used later by
            ' BufferObjects and CopyObjects. A view outside these four leaves SetupView at its
            ' default.
            NXOpen.UF.UFSession.GetUFSession.UiOnt.AskView(TheCurrentModeView)
            Select Case TheCurrentModeView
                Case UFUiOnt.TreeMode.OrderView
                    SetupView = CAM.CAMSetup.View.ProgramOrder
                Case UFUiOnt.TreeMode.MethodView
                    SetupView = CAM.CAMSetup.View.MachineMethod
                Case UFUiOnt.TreeMode.GeometryView
                    SetupView = CAM.CAMSetup.View.Geometry
                Case UFUiOnt.TreeMode.MachineView
                    SetupView = CAM.CAMSetup.View.MachineTool
            End Select
            '使用所有创建操作的当前刀具
            If ThisCreateType = 0 Then
                Dim FatherGroup As CAM.NCGroup = Nothing

                Try
                    If NXCAMSetup.CreateSubGroup Then
                        ' CreateSubGroup returns a tag, which is resolved to the parent group.
                        ' With OperGroupOneByOne the shared index is bumped after each call, so
                        ' successive operations go to groups 1, 2, 3 and so on. If this throws,
                        ' FatherGroup stays Nothing.
                        FatherGroup = NXOpen.Utilities.NXObjectManager.Get(CreateSubGroup(ProgGroup.Tag, NXCAMSetup.SubGroupName, NXCAMSetup.SubGroupIndex, NXCAMSetup.OperGroupOneByOne))
                        If NXCAMSetup.OperGroupOneByOne Then
                            NXCAMSetup.SubGroupIndex = NXCAMSetup.SubGroupIndex + 1
                        End If
                    Else
                        FatherGroup = ProgGroup
                    End If
                Catch ex As Exception
                End Try
                ' The template's BoundaryType is the type and Drive_Orientn the subtype. The
                ' default name is suppressed so that ProgramNameBase is used.
                CreateCamOperationRem = TheWorkPart.CAMSetup.CAMOperationCollection.Create(FatherGroup, MthGroup, ToolGroup, McsGroup, BoundaryType, Drive_Orientn, OperationCollection.UseDefaultName.False, NXCAMSetup.ProgramNameBase)
            Else
                '使用每个被继承刀路中所使用的刀具
                Dim TheOldOperations(0) As CAM.CAMObject
                ' If no operation has this name, the failure reaches the outer Catch and the
                ' function returns Nothing.
                Dim DoSameTypeNxCamObj As CAM.Operation = TheWorkPart.CAMSetup.CAMOperationCollection.FindObject(NXCAMSetup.TemplateOperationName)
                Dim TemplateType As Integer
                Dim TemplateSubtype As Integer
                NXOpen.UF.UFSession.GetUFSession.Obj.AskTypeAndSubtype(DoSameTypeNxCamObj.Tag, TemplateType, TemplateSubtype)
                ' A copy is allowed only when the template's subtype is 210 for OperationType 0,
                ' or 211 for any other OperationType.
                If (NXCAMSetup.OperationType = 0 And TemplateSubtype = 210) Or (NXCAMSetup.OperationType <> 0 And TemplateSubtype = 211) Then
                    TheOldOperations(0) = DoSameTypeNxCamObj
                    ' The template is buffered first; CopyObjects then pastes the copy right after
                    ' it in the same view, and the first returned object is the new operation.
                    TheWorkPart.CAMSetup.BufferObjects(SetupView, TheOldOperations)
                    Dim objects1(0) As CAM.CAMObject
                    objects1(0) = DoSameTypeNxCamObj
                    CreateCamOperationRem = TheWorkPart.CAMSetup.CopyObjects(SetupView, objects1, DoSameTypeNxCamObj, CAM.CAMSetup.Paste.After)(0)
                    ' The name is set through both NXOpen and the UF layer so that the copy
                    ' carries ProgramNameBase.
                    CreateCamOperationRem.SetName(NXCAMSetup.ProgramNameBase)
                    NXOpen.UF.UFSession.GetUFSession.Obj.SetName(CreateCamOperationRem.Tag, NXCAMSetup.ProgramNameBase)
                Else
                    ' On a mismatch the user is told, and the same sub-group and template-part
                    ' path as the ThisCreateType 0 branch is repeated.
                    MsgBox("被继承的样板操作" + NXCAMSetup.TemplateOperationName + "与即将创建的操作类型不同。一个是固定轴，一个是可变轴，无法继承，将使用模板文件创建！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, "提示")
                    Dim FatherGroup As CAM.NCGroup = Nothing
                    Try
                        If NXCAMSetup.CreateSubGroup Then
                            FatherGroup = NXOpen.Utilities.NXObjectManager.Get(CreateSubGroup(ProgGroup.Tag, NXCAMSetup.SubGroupName, NXCAMSetup.SubGroupIndex, NXCAMSetup.OperGroupOneByOne))
                            If NXCAMSetup.OperGroupOneByOne Then
                                NXCAMSetup.SubGroupIndex = NXCAMSetup.SubGroupIndex + 1
                            End If
                        Else
                            FatherGroup = ProgGroup
                        End If
                    Catch ex As Exception
                    End Try
                    CreateCamOperationRem = TheWorkPart.CAMSetup.CAMOperationCollection.Create(FatherGroup, MthGroup, ToolGroup, McsGroup, BoundaryType, Drive_Orientn, OperationCollection.UseDefaultName.False, NXCAMSetup.ProgramNameBase)
                End If
            End If
        Catch ex As Exception
            CreateCamOperationRem = Nothing
        End Try
        SetFixed3_1ToolAxisParam(CreateCamOperationRem)
        Return CreateCamOperationRem
    End Function
    ''' <summary>
    ''' The insert-angle attribute is reset to "NoneInsertToolAxis" first. It is replaced by
    ''' InsertToolAxisAngle only for VarTaxisType 6, DriveTypeFlag 2, OperationType 1 with
    ''' AddToolAxis off.
    ''' </summary>
    Private Sub SetFixed3_1ToolAxisParam(ByVal ThisCamObject As NXOpen.CAM.CAMObject)
        If ThisCamObject Is Nothing Then Exit Sub
        SetFormParamDataConfigToCamObject_Sub(ThisCamObject, "TelviZo1990_InsertToolAxisAngle", "NoneInsertToolAxis")
        If NXCAMSetup.VarTaxisType = 6 And NXCAMSetup.DriveTypeFlag = 2 And NXCAMSetup.OperationType = 1 Then
            If NXCAMSetup.AddToolAxis = False Then
                SetFormParamDataConfigToCamObject_Sub(ThisCamObject, "TelviZo1990_InsertToolAxisAngle", NXCAMSetup.InsertToolAxisAngle.ToString)
            End If
        End If
        If NXCAMSetup.AddNormalDepth Then
            SetFormParamDataConfigToCamObject_Sub(ThisCamObject, "TextBoxDepth", NXCAMSetup.TextDepth.ToString)
        Else
            SetFormParamDataConfigToCamObject_Sub(ThisCamObject, "TextBoxDepth", "0")
        End If
        ' A depth such as 0.0004 rounds to 0 here. This flag is written again further down, and
        ' that later write is the value left on the object.
        If Math.Round(NXCAMSetup.TextDepth, 3) = 0 Or NXCAMSetup.AddNormalDepth = False Then
            SetFormParamDataConfigToCamObject_Sub(ThisCamObject, "CheckBoxAddNormalDepth", "False")
        End If
        SetFormParamDataConfigToCamObject_Sub(ThisCamObject, "TextBoxLayerDepth", NXCAMSetup.TextLayerDepth.ToString)
        SetFormParamDataConfigToCamObject_Sub(ThisCamObject, "TextBoxOperationDepthOffset", NXCAMSetup.OperationDepthOffset.ToString)
        SetFormParamDataConfigToCamObject_Sub(ThisCamObject, "TextBoxDepthAlongToolOffset", NXCAMSetup.OperationDepthNormalOffset.ToString)
        ' Drive type 3 always stores False; every other drive type stores the AddNormalDepth
        ' setting.
        If NXCAMSetup.DriveTypeFlag = 3 Then
            SetFormParamDataConfigToCamObject_Sub(ThisCamObject, "CheckBoxAddNormalDepth", "False")
        Else
            SetFormParamDataConfigToCamObject_Sub(ThisCamObject, "CheckBoxAddNormalDepth", NXCAMSetup.AddNormalDepth.ToString)
        End If
    End Sub
    ''' <summary>
    ''' The shared TheAttribCamInfo structure is reused: only Title and StringValue are overwritten,
    ''' so its other fields carry over between calls. The update is deferred with
    ''' Update.Option.Later.
    ''' </summary>
    Public Sub SetFormParamDataConfigToCamObject_Sub(ByRef ThisCamObject As NXOpen.CAM.CAMObject, ByVal ThisTitle As String, ByVal ThisStrValue As String)
        TheAttribCamInfo.Title = ThisTitle
        TheAttribCamInfo.StringValue = ThisStrValue
        ThisCamObject.SetUserAttribute(TheAttribCamInfo, NXOpen.Update.Option.Later)
    End Sub
    ''' <summary>
    ''' Takes the variable tool-axis vector from the setup, then commits and destroys the builder,
    ''' so the caller must not use it afterwards.
    ''' </summary>
    Private Sub SetVarSurfaceOperationAxis(ByRef surfaceContourBuilderThis As CAM.SurfaceContourBuilder)
        '设置固定轴基本深度层等
        surfaceContourBuilderThis.ToolAxisVariable.Vector = NXCAMSetup.ToolAxisDirection
        surfaceContourBuilderThis.Commit()
        surfaceContourBuilderThis.Destroy()
    End Sub

    ''' <summary>
    ''' Replaces the operation's notes with a single line describing the depth settings.
    ''' </summary>
    Public Sub SetCamOperationLayerDepthRem(ByRef ThisOperation As NXOpen.CAM.Operation, ByVal ThisTextDepth As Double, ByVal ThisTextLayerDepth As Double, ByVal ThisOperationDepthOffset As Double)
        Dim CamObjectNoteRem As NXOpen.CAM.ObjectNotes = Nothing
        CamObjectNoteRem = TheWorkPart.CAMSetup.CreateObjectNotes(ThisOperation)
        Dim TheNoteString As String
        ' Depths rounding to 0 at three decimals clear the note. For example, 5, 1 and 0.2 give
        ' "总深：5 / 层深：1 / 偏置：0.2".
        If Math.Round(ThisTextDepth, 3) = 0 Then
            TheNoteString = ""
        Else
            TheNoteString = "总深：" + ThisTextDepth.ToString + " / 层深：" + ThisTextLayerDepth.ToString + " / 偏置：" + ThisOperationDepthOffset.ToString
        End If
        Dim note(0) As String
        note(0) = TheNoteString
        CamObjectNoteRem.Notes.SetText(note)
        CamObjectNoteRem.Commit()
        CamObjectNoteRem.Destroy()
    End Sub

#End Region
    ''' <summary>
    ''' Restores each open curve's saved display colour and then drops the array, so a second call
    ''' returns at once.
    ''' </summary>
    Public Sub UnHighLightOpenedBoundary()
        Try
            If TheSingleOpenCurve Is Nothing Then Exit Sub
            For I = 0 To TheSingleOpenCurve.Length - 1
                ufSess.Obj.SetColor(TheSingleOpenCurve(I).CurveTag, TheSingleOpenCurve(I).DisplayProps.color)
            Next
            TheSingleOpenCurve = Nothing
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Outer and inner drive curves get their selection colour in separate Try blocks, so a failure
    ''' on the outer set still lets the inner set be coloured.
    ''' </summary>
    Public Sub HighLightClosedBoundary()
        Try
            If OutDriveCurve Is Nothing = False Then
                For I = 0 To OutDriveCurve.Length - 1
                    ufSess.Obj.SetColor(OutDriveCurve(I).CurveTag, OutDriveCurve(I).SelectedColor)
                Next
            End If
        Catch ex As Exception
        End Try
        Try
            If InDriveCurve Is Nothing = False Then
                For I = 0 To InDriveCurve.Length - 1
                    ufSess.Obj.SetColor(InDriveCurve(I).CurveTag, InDriveCurve(I).SelectedColor)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Paints each open curve with its SelectedColor. UnHighLightOpenedBoundary later restores the
    ''' saved DisplayProps colour.
    ''' </summary>
    Public Sub HighLightOpenedBoundary()
        Try
            If TheSingleOpenCurve Is Nothing = False Then
                For I = 0 To TheSingleOpenCurve.Length - 1
                    ufSess.Obj.SetColor(TheSingleOpenCurve(I).CurveTag, TheSingleOpenCurve(I).SelectedColor)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

End Module
