Imports Microsoft.VisualBasic.CompilerServices

<DesignerGenerated()> _
Partial Class FormSetup_Public
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    '注意: 以下为 Windows 窗体设计器所必需
    Friend WithEvents BtnOk As Button
    Friend WithEvents BtnCancel As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents CheckBoxShowMsgBox As CheckBox
    Friend WithEvents ChkAutoSaveSourcefile As CheckBox
    Friend WithEvents CheckBoxCreateToolAxis As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents TextBoxArrowAngle As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents LabelArrowSize As Label
    Friend WithEvents TextBoxLabelCharHeight As TextBox
    Friend WithEvents TextBoxArrowSize As TextBox
    Friend WithEvents TextBoxLabelCharWidthScale As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBoxDraftOffset As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Rdb_RotText As RadioButton
    Friend WithEvents Rdb_HorText As RadioButton
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents Label16 As Label
    Friend WithEvents Rdb_1 As RadioButton
    Friend WithEvents Rdb_2 As RadioButton
    Friend WithEvents Rdb_0 As RadioButton
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents TextBoxLdistScale As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBoxDistScale As TextBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents BtnUpdateLayoutHole As Button
    Friend WithEvents TextBoxHoleDia As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents TextBoxHoleNum As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TextBoxLayoutD2 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents TextBoxLayoutD1 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TextBoxLayoutD0 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
    Friend WithEvents Label17 As Label
    Friend WithEvents RdbLayout0 As RadioButton
    Friend WithEvents RdbLayout1 As RadioButton
    Friend WithEvents RdbLayout2 As RadioButton
    Friend WithEvents FlowLayoutPanel4 As FlowLayoutPanel
    Friend WithEvents Label25 As Label
    Friend WithEvents RdbZeroSameAsLetter As RadioButton
    Friend WithEvents RdbZeroDefine As RadioButton
    Friend WithEvents TextBoxZeroAngleDefine As TextBox
    Friend WithEvents BtnDelete As Button
    Friend WithEvents LabelSave As Label
    Friend WithEvents LabelOpen As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents FlowLayoutPanel5 As FlowLayoutPanel
    Friend WithEvents Label18 As Label
    Friend WithEvents RdbAngleAlign0 As RadioButton
    Friend WithEvents RdbAngleAlign1 As RadioButton
    Friend WithEvents LabelZeroView As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents CheckBox_ShowTextCenTrack As CheckBox
    Friend WithEvents ChKAddRemStr As CheckBox
    Friend WithEvents FlowLayoutPanel6 As FlowLayoutPanel
    Friend WithEvents Label26 As Label
    Friend WithEvents RdbArrowOnLeft As RadioButton
    Friend WithEvents RdbArrowOnMid As RadioButton
    Friend WithEvents RdbArrowOnRight As RadioButton
    Friend WithEvents Label27 As Label
    Friend WithEvents TextBoxArrowOffset As TextBox
    Friend WithEvents ComboBox_SplitterWidth As ComboBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents CheckBoxReplaceFirst As CheckBox
    Friend WithEvents Label30 As Label
    Friend WithEvents CheckBoxRotateView As CheckBox
    Friend WithEvents CheckBoxAutoFitHilightObj As CheckBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents CheckBoxGroupOutToAcad As CheckBox
    Friend WithEvents TextBox_Acad_LineScale As TextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents CheckBoxBreakSplineForAcad As CheckBox
    Friend WithEvents CheckBoxCurveToAcadXYPlain As CheckBox
    Friend WithEvents TextBoxShowTime As TextBox
    Friend WithEvents CheckBoxShowTempMessage As CheckBox
    Friend WithEvents TextBoxOverlapNum As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents CheckBox_RoughOffset As CheckBox
    Friend WithEvents RadioButton_RectEnd As RadioButton
    Friend WithEvents RadioButton_CircleEnd As RadioButton
    Friend WithEvents TextBox_OffsetExtValue As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents CheckBox_DeleteInputCurve As CheckBox
    Friend WithEvents TextBox_OffsetValue As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents Label35 As Label
    Friend WithEvents TextBoxPattern As TextBox
    Friend WithEvents ChkDelete As CheckBox
    Friend WithEvents ComboxSplineType As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxScreenSize As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBoxCAM_Setup As GroupBox
    Friend WithEvents TextBoxRotAngleDecimalNum As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBoxTotalAngleDecimalNum As TextBox
    Friend WithEvents TextBoxVectComputLegnth As TextBox
    Friend WithEvents LabelVectComputRem As Label
    Friend WithEvents TextBoxStringCurveRad As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBoxPointDriveNum As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label_NX12_CDF As Label
    Friend WithEvents Label_UG18_CDF As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Rdb_Acad As RadioButton
    Friend WithEvents Rdb_ZWCad As RadioButton
    Friend WithEvents TextBoxSolidBooleanStock As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents CheckBoxSinkTextBooleanAtOnce As CheckBox
End Class
