Imports System.Reflection
Imports NXOpen
Imports NXOpen.UF

' The engraving-operation dialog and the precision and colour dialog, through their own procedures.
Public Class CamDialogTests

    Private Shared Function NewWorkPart() As Part
        gate.TheSess = Session.GetSession()
        gate.ufSess = UFSession.GetUFSession()
        gate.TheWorkPart = gate.TheSess.Parts.NewPart(Path.Combine(Path.GetTempPath(), "cam_dialog_test.prt"))
        Return gate.TheWorkPart
    End Function

    Private Shared Sub Invoke(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Sub

    Private Shared Sub SetOperationValues(ByVal f As FormAddNXOper)
        f.TextBox_Oper.Text = "T01"
        f.RdbClose.Checked = True
        f.ChkBoundaryOn.Checked = True
        f.TextBox_Offset.Text = "0.15"
        f.TextBoxDepth.Text = "0.8"
        f.TextBoxLayerDepth.Text = "0.2"
        f.RdbRadFirst.Checked = True
        f.Chk_CW.Checked = False
        f.TextBox_X.Text = "10.5"
        f.CheckBoxUseReferenceTool.Checked = True
        f.TextBoxReferenceTool.Text = "EM3"
        f.TextBoxOverlapDist.Text = "0.6"
        f.RdbOperType1.Checked = True
        f.Rdb_ToPoint.Checked = True
        Module_NX_CAM.NXCAMSetup.FedratCut = 1234
        Module_NX_CAM.NXCAMSetup.BoundaryCutMode = 3
    End Sub

    Private Shared Sub ClearOperationValues(ByVal f As FormAddNXOper)
        f.TextBox_Oper.Text = "X"
        f.RdbOpen.Checked = True
        f.ChkBoundaryOn.Checked = False
        f.TextBox_Offset.Text = "0"
        f.TextBoxDepth.Text = "0"
        f.TextBoxLayerDepth.Text = "0"
        f.RdbCircleFirst.Checked = True
        f.Chk_CW.Checked = True
        f.TextBox_X.Text = "0"
        f.CheckBoxUseReferenceTool.Checked = False
        f.TextBoxReferenceTool.Text = ""
        f.TextBoxOverlapDist.Text = "0"
        f.RdbOperType0.Checked = True
        f.Rdb_NormalFace.Checked = True
        Module_NX_CAM.NXCAMSetup.FedratCut = 0
        Module_NX_CAM.NXCAMSetup.BoundaryCutMode = 0
    End Sub

    Private Shared Sub AssertOperationValues(ByVal f As FormAddNXOper)
        Assert.Equal("0.15", f.TextBox_Offset.Text)
        Assert.True(f.RdbClose.Checked, "f.RdbClose.Checked")
        Assert.True(f.ChkBoundaryOn.Checked, "f.ChkBoundaryOn.Checked")
        Assert.Equal("0.8", f.TextBoxDepth.Text)
        Assert.Equal("0.2", f.TextBoxLayerDepth.Text)
        Assert.True(f.RdbRadFirst.Checked, "f.RdbRadFirst.Checked")
        Assert.False(f.Chk_CW.Checked, "f.Chk_CW.Checked")
        Assert.Equal("10.5", f.TextBox_X.Text)
        Assert.True(f.CheckBoxUseReferenceTool.Checked, "f.CheckBoxUseReferenceTool.Checked")
        Assert.Equal("EM3", f.TextBoxReferenceTool.Text)
        Assert.Equal("0.6", f.TextBoxOverlapDist.Text)
        Assert.True(f.RdbOperType1.Checked, "f.RdbOperType1.Checked")
        Assert.True(f.Rdb_ToPoint.Checked, "f.Rdb_ToPoint.Checked")
        Assert.Equal(1234.0, Module_NX_CAM.NXCAMSetup.FedratCut)
        Assert.Equal(3, Module_NX_CAM.NXCAMSetup.BoundaryCutMode)
    End Sub

    <Fact>
    Public Sub OperationSettingsSavedAndOpenedAgainGiveTheSameValues()
        NewWorkPart()
        Dim SettingsFile As String = Path.Combine(Path.GetTempPath(), "cam_dialog_settings.ncs")
        Using f As New FormAddNXOper
            SetOperationValues(f)
            Invoke(f, "SaveInterfaceData", SettingsFile)
            ClearOperationValues(f)
            Invoke(f, "ReadInterfaceData", SettingsFile)
            Assert.Equal("T01", f.TextBox_Oper.Text)
            AssertOperationValues(f)
        End Using
    End Sub

    <Fact>
    Public Sub ParametersStoredOnACreatedGroupComeBackWhenItIsImported()
        Dim ThePart As Part = NewWorkPart()
        Dim TheGroup As New CAM.NCGroup
        ThePart.AddObject(TheGroup)
        Using f As New FormAddNXOper
            SetOperationValues(f)
            Invoke(f, "SetFormParamDataConfigToCamObject", TheGroup)
            ClearOperationValues(f)
            Invoke(f, "GetAttribParamFromCamObject", TheGroup)
            ' The reader stops at the first attribute it misses, and the overlap distance is one of
            ' the last it reads.
            AssertOperationValues(f)
        End Using
    End Sub

    <Fact>
    Public Sub AppliedColoursAndTolerancesReachTheDrawAndTheColourFileGivesThemBack()
        NewWorkPart()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "cam_dialog_setup")
        Directory.CreateDirectory(Path.Combine(Folder, "iniFile"))
        Module_NX_CAM.IniFilePath = Folder
        Comput.TheColorFilePath = Path.Combine(Folder, "iniFile")
        Comput.TheColorFileName = "myColor.color"
        Dim ColourFile As String = Path.Combine(Folder, "iniFile", "myColor.color")
        If File.Exists(ColourFile) Then File.Delete(ColourFile)
        Try
            Using f As New FormSetUp
                Invoke(f, "FormSetUp_Load", Nothing, EventArgs.Empty)
                f.TextBoxColor_R.Text = "10"
                f.TextBoxColor_G.Text = "20"
                f.TextBoxColor_B.Text = "30"
                f.TextBoxVentLineColor_G.Text = "255"
                f.RdbUseCustomTol.Checked = True
                f.TextBoxLineTol.Text = "0.01"
                f.TextBox_TanAngle.Text = "170"
                Invoke(f, "BtnOk_Click", Nothing, EventArgs.Empty)
            End Using
            Assert.Equal(10 / 255, Comput.TextColorRgb(0), 6)
            Assert.Equal(30 / 255, Comput.TextColorRgb(2), 6)
            Assert.Equal(1.0, Comput.VentLineColorRgb(1), 6)
            Assert.True(Comput.UseCustomTolearnce)
            Assert.Equal(0.01, Comput.TheLineTolearnce)
            Assert.Equal(170.0, Comput.CurveThinkToTanAngle)

            Comput.TextColorRgb(0) = 0
            Comput.TextColorRgb(2) = 0
            Comput.VentLineColorRgb(1) = 0
            gate.ReadCostomColorFile(ColourFile)
            Assert.Equal(10 / 255, Comput.TextColorRgb(0), 6)
            Assert.Equal(30 / 255, Comput.TextColorRgb(2), 6)
            Assert.Equal(1.0, Comput.VentLineColorRgb(1), 6)
            Assert.True(File.Exists(Path.Combine(Folder, "iniFile", "lastColorSet.ini")))
        Finally
            Comput.UseCustomTolearnce = False
            Comput.TheLineTolearnce = 0.0254
        End Try
    End Sub
    <Fact>
    Public Sub OpenBoundaryCurvesTakeTheBoundaryColourAndGetTheirOwnBackWhenCleared()
        NewWorkPart()
        Dim Lines(2) As Tag
        For i As Integer = 0 To 2
            Dim ThisLine As New UFCurve.Line With {.start_point = New Double() {i, 0, 0}, .end_point = New Double() {i, 5, 0}}
            gate.ufSess.Curve.CreateLine(ThisLine, Lines(i))
            gate.ufSess.Obj.SetColor(Lines(i), 7)
        Next
        Comput.TheOpenColor = 6
        Dim Props As UFObj.DispProps = Nothing
        Using f As New FormAddNXOper
            f.RdbOpen.Checked = True
            Invoke(f, "Set_Close_Opened_BoundaryByGivenCurveTag", Lines, 2, False)
            Assert.Equal(3, Module_NX_CAM.TheSingleOpenCurve.Length)
            Assert.Equal(3, Module_NX_CAM.OpenDriveCurve.Length)
            For Each ThisTag As Tag In Lines
                gate.ufSess.Obj.AskDisplayProperties(ThisTag, Props)
                Assert.Equal(6, Props.color)
            Next
            Invoke(f, "ClearLastSelectDriveCurve")
            For Each ThisTag As Tag In Lines
                gate.ufSess.Obj.AskDisplayProperties(ThisTag, Props)
                Assert.Equal(7, Props.color)
            Next
        End Using
    End Sub
End Class
