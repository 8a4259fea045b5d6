Partial Class FormCharDistanceTable
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBoxComboChar_7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_22 As System.Windows.Forms.TextBox
    Friend WithEvents LabelShowCharPair As System.Windows.Forms.Label
    Friend WithEvents LabelShowCombSpacePair As System.Windows.Forms.Label
    Friend WithEvents TextBoxShowSpaceFlag1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxShowSpaceFlag2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelIn As System.Windows.Forms.Label
    Friend WithEvents LabelOut As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelClearCharPair As System.Windows.Forms.Label
    Friend WithEvents LabelClearSpacePair As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelInSpace As System.Windows.Forms.Label
    Friend WithEvents LabelOutSpace As System.Windows.Forms.Label
    Friend WithEvents RdbShowAll As System.Windows.Forms.RadioButton
    Friend WithEvents RdbShowLeft As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelWarning As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents BtnApply As System.Windows.Forms.Button
    Friend WithEvents CheckBoxUseFontScale As CheckBox
    Friend WithEvents TextBoxNormalFont As TextBox
    Friend WithEvents TextBoxBigFont As TextBox
    Friend WithEvents CheckBoxShowBigFont As CheckBox
    Friend WithEvents TextBox_24 As TextBox
    Friend WithEvents TextBox_25 As TextBox
    Friend WithEvents TextBox_26 As TextBox
    Friend WithEvents TextBox_27 As TextBox
End Class
