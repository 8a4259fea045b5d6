<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMoreCutParm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBoxCutMove As GroupBox
    Friend WithEvents GroupBoxFedrat As GroupBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TextBoxRegionDist As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxEnageRetract As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxRapid As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxFirstLastRapid As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBoxRetractFedrat As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBoxCutFedrat As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBoxEnageFedrat As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBoxApproachRapidFedrat As TextBox
    Friend WithEvents GroupBox_Drive As GroupBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TextBoxBoundarytol As TextBox
    Friend WithEvents LabelAddCutPassNum As Label
    Friend WithEvents TextBoxInSideAddCutPassNum As TextBox
    Friend WithEvents LabelFixedStep As Label
    Friend WithEvents TextBoxCutStepDia As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TextBoxCurveDrivetol As TextBox
    Friend WithEvents LabelCutDirection As Label
    Friend WithEvents ComboBoxCutDirection As ComboBox
    Friend WithEvents TextBoxTraversalRapidFedrat As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents TextBoxDepartureRapidFedrat As TextBox
    Friend WithEvents GroupBoxCutLength As GroupBox
    Friend WithEvents Label16 As Label
    Friend WithEvents ComboBoxCutStepLengthType As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBoxCutStepPercentDiaValue As TextBox
    Friend WithEvents GroupBoxTolearnce As GroupBox
    Friend WithEvents LabelCutStepType As Label
    Friend WithEvents ComboBoxCutStepType As ComboBox
    Friend WithEvents LabelPathCenter As Label
    Friend WithEvents ComboBoxPathCenter As ComboBox
    Friend WithEvents BtnPoint As Button
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents LabelCutMode As Label
    Friend WithEvents DriveTypeContextMenuStrip As ContextMenuStrip
    Friend WithEvents ImageList2 As ImageList
    Friend WithEvents FollowPeripheryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProfileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StandardDriveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ZigToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ZigZagToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ZigWithContourToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ZigWithStepoverToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConcentricZigToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConcentricZigZagToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConcentricZigWithContourToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConcentricZigWithStepoverToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RadialZigToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RadialZigZagToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RadialZigWithContourToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RadialZigWithStepoverToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TextBoxCutStepFixed_mm As TextBox
    Friend WithEvents TextBoxCutStepScallop As TextBox
    Friend WithEvents LabelScallop As Label
    Friend WithEvents LabelCutDia As Label
    Friend WithEvents LabelCutAngle As Label
    Friend WithEvents ComboBoxCutAngle As ComboBox
    Friend WithEvents TextBoxAngleToXC As TextBox
    Friend WithEvents LabelAngleToXC As Label
    Friend WithEvents BtnAngleVect As Button
    Friend WithEvents CheckBox_RegionConnect As CheckBox
    Friend WithEvents CheckBox_ClearConer As CheckBox
    Friend WithEvents LabelEndLastProfileStock As Label
    Friend WithEvents TextBoxEndLastProfile As TextBox
    Friend WithEvents CheckBoxEndLastProfile As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ImageList3 As ImageList
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBoxBetweenRapid As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TextBoxSpindleSpeed As TextBox
    Friend WithEvents TextBoxMinPathStepLen As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents TextBox_Offset As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents ComboBoxSideClean As ComboBox
    Friend WithEvents CheckBoxClearProfile_Opp As CheckBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents TextBoxOutSideAddCutPassNum As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents TextBoxFirstCutFedrat As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TextBoxStepCutFedrat As TextBox
    Friend WithEvents CheckBoxOnlyOneSpeed As CheckBox
    Friend WithEvents TextBoxCutStepLengthValue As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents TextBoxFaceTolearnce As TextBox
    Friend WithEvents TextBoxCurveDriveSegNum As TextBox
    Friend WithEvents LabelTolearnceType As Label
    Friend WithEvents CurveDriveTolearnceContextMenuStrip As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Tolearnce As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_SegNum As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents DefaultToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LabelFixedDistType As Label
    Friend WithEvents FixedDistTypeContextMenuStrip As ContextMenuStrip
    Friend WithEvents mmTypeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PercentTypeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TextBoxCutStepFixed_percen As TextBox
    Friend WithEvents LabelCutRefernceToolMode As Label
    Friend WithEvents DriveQGTypeContextMenuStrip As ContextMenuStrip
    Friend WithEvents FollowPartToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FollowPeriphery2ToolStripMenuItem As ToolStripMenuItem
End Class
