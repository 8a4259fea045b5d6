Partial Class FormSetUp
    Inherits System.Windows.Forms.Form

    Friend WithEvents BtnCancel As Button
    Friend WithEvents BtnOk As Button

    Friend WithEvents GroupBoxTextColor As GroupBox
    Friend WithEvents RdbUseFontLibColor As RadioButton
    Friend WithEvents RdbUseNXDefaultColor As RadioButton
    Friend WithEvents TextBoxAngleTol As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxLineTol As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RdbUseCustomTol As RadioButton
    Friend WithEvents RdbUseSystemTol As RadioButton
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBoxColor_R As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBoxCenterlineColor_R As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents LabelCenterColor As Label
    Friend WithEvents LabelTextColor As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents BlueToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GreenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CyanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MagentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents YellowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WhiteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OliveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PinkToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BrownToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OrangeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PurpleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DarkredToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AquamrToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GrayToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TextBoxMinLenInFontLib As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents TextBoxOffsetTolScale As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents BtnApply As Button
    Friend WithEvents CheckBoxCustomColor As CheckBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TextBoxColor_B As TextBox
    Friend WithEvents TextBoxColor_G As TextBox
    Friend WithEvents Label17 As Label
End Class
