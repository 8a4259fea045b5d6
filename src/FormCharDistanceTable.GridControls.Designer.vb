Partial Class FormCharDistanceTable
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox_1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_0 As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TextBox_2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_23 As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents TextBoxLeft As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxRight As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCharPair As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBoxForDist As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBoxSpaceCharCombo As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxUseVarSpaceChar As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxComboChar_0 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComboChar_6 As System.Windows.Forms.TextBox
End Class
