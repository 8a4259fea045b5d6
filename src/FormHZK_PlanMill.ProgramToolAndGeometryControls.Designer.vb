Partial Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Friend WithEvents LabelMth As System.Windows.Forms.Label
    Friend WithEvents LabelTool_R As System.Windows.Forms.Label
    Friend WithEvents LabelMcs As System.Windows.Forms.Label
    Friend WithEvents TextBoxMth As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTool_R As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMcs As System.Windows.Forms.TextBox
    Friend WithEvents LabelProg As System.Windows.Forms.Label
    Friend WithEvents TextBoxProg As System.Windows.Forms.TextBox
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents BtnSelectCurveOutside As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnGreateOper As System.Windows.Forms.Button
    Friend WithEvents LabelOperName As System.Windows.Forms.Label
    Friend WithEvents TextBoxOperName As System.Windows.Forms.TextBox
    Friend WithEvents LabelSide As System.Windows.Forms.Label
    Friend WithEvents LabelSide2 As System.Windows.Forms.Label
    Friend WithEvents LabelMcs2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMcs2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_R As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelTool_Hole As System.Windows.Forms.Label
    Friend WithEvents TextBoxTool_Hole As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelTool_F As System.Windows.Forms.Label
    Friend WithEvents TextBoxTool_F As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelTool_C As System.Windows.Forms.Label
    Friend WithEvents TextBoxTool_Clear As System.Windows.Forms.TextBox
    Friend WithEvents LabelCreateToolFromLib As System.Windows.Forms.Label
    Friend WithEvents LabelTool_BackSink As System.Windows.Forms.Label
    Friend WithEvents TextBoxTool_Chf As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabelTool_BackDill As System.Windows.Forms.Label
    Friend WithEvents TextBoxTool_BackDrill As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDepth As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label_K As System.Windows.Forms.Label
    Friend WithEvents GroupBoxBoundary As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSelectBotFace As System.Windows.Forms.Button
    Friend WithEvents BtnSelectTopFace As System.Windows.Forms.Button
    Friend WithEvents BtnSelectHole As System.Windows.Forms.Button
    Friend WithEvents BtnSelectCurveInside As System.Windows.Forms.Button
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBoxOperSet As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_BackChf As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Back As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Hole As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_F As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Clear As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_R As System.Windows.Forms.CheckBox
    Friend WithEvents PanelGroupSetup As System.Windows.Forms.Panel
    Friend WithEvents TabControlGroupSetup As System.Windows.Forms.TabControl
    Friend WithEvents TabPageProg As System.Windows.Forms.TabPage
    Friend WithEvents TabPageGeom As System.Windows.Forms.TabPage
#End Region

End Class
