Partial Class FormSetup_Public
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSetup_Public))
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CheckBoxShowMsgBox = New System.Windows.Forms.CheckBox()
        Me.ChkAutoSaveSourcefile = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCreateToolAxis = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.RdbArrowOnLeft = New System.Windows.Forms.RadioButton()
        Me.RdbArrowOnMid = New System.Windows.Forms.RadioButton()
        Me.RdbArrowOnRight = New System.Windows.Forms.RadioButton()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBoxArrowOffset = New System.Windows.Forms.TextBox()
        Me.ChKAddRemStr = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Rdb_1 = New System.Windows.Forms.RadioButton()
        Me.Rdb_2 = New System.Windows.Forms.RadioButton()
        Me.Rdb_0 = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Rdb_HorText = New System.Windows.Forms.RadioButton()
        Me.Rdb_RotText = New System.Windows.Forms.RadioButton()
        Me.TextBoxLdistScale = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBoxDistScale = New System.Windows.Forms.TextBox()
        Me.TextBoxDraftOffset = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxArrowAngle = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelArrowSize = New System.Windows.Forms.Label()
        Me.TextBoxLabelCharHeight = New System.Windows.Forms.TextBox()
        Me.TextBoxArrowSize = New System.Windows.Forms.TextBox()
        Me.TextBoxLabelCharWidthScale = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LabelZeroView = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.RdbAngleAlign0 = New System.Windows.Forms.RadioButton()
        Me.RdbAngleAlign1 = New System.Windows.Forms.RadioButton()
        Me.LabelSave = New System.Windows.Forms.Label()
        Me.LabelOpen = New System.Windows.Forms.Label()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.RdbZeroSameAsLetter = New System.Windows.Forms.RadioButton()
        Me.RdbZeroDefine = New System.Windows.Forms.RadioButton()
        Me.TextBoxZeroAngleDefine = New System.Windows.Forms.TextBox()
        Me.BtnUpdateLayoutHole = New System.Windows.Forms.Button()
        Me.TextBoxHoleDia = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBoxHoleNum = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBoxLayoutD2 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBoxLayoutD1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBoxLayoutD0 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.RdbLayout0 = New System.Windows.Forms.RadioButton()
        Me.RdbLayout1 = New System.Windows.Forms.RadioButton()
        Me.RdbLayout2 = New System.Windows.Forms.RadioButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBoxVectComputLegnth = New System.Windows.Forms.TextBox()
        Me.TextBoxStringCurveRad = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxPointDriveNum = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CheckBox_ShowTextCenTrack = New System.Windows.Forms.CheckBox()
        Me.ComboBox_SplitterWidth = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.CheckBoxReplaceFirst = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRotateView = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAutoFitHilightObj = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Rdb_Acad = New System.Windows.Forms.RadioButton()
        Me.Rdb_ZWCad = New System.Windows.Forms.RadioButton()
        Me.CheckBoxGroupOutToAcad = New System.Windows.Forms.CheckBox()
        Me.TextBox_Acad_LineScale = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.CheckBoxBreakSplineForAcad = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCurveToAcadXYPlain = New System.Windows.Forms.CheckBox()
        Me.TextBoxShowTime = New System.Windows.Forms.TextBox()
        Me.CheckBoxShowTempMessage = New System.Windows.Forms.CheckBox()
        Me.TextBoxOverlapNum = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_RoughOffset = New System.Windows.Forms.CheckBox()
        Me.RadioButton_RectEnd = New System.Windows.Forms.RadioButton()
        Me.RadioButton_CircleEnd = New System.Windows.Forms.RadioButton()
        Me.TextBox_OffsetExtValue = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.CheckBox_DeleteInputCurve = New System.Windows.Forms.CheckBox()
        Me.TextBox_OffsetValue = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBoxPattern = New System.Windows.Forms.TextBox()
        Me.ChkDelete = New System.Windows.Forms.CheckBox()
        Me.ComboxSplineType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxScreenSize = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBoxCAM_Setup = New System.Windows.Forms.GroupBox()
        Me.TextBoxRotAngleDecimalNum = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxTotalAngleDecimalNum = New System.Windows.Forms.TextBox()
        Me.LabelVectComputRem = New System.Windows.Forms.Label()
        Me.Label_NX12_CDF = New System.Windows.Forms.Label()
        Me.Label_UG18_CDF = New System.Windows.Forms.Label()
        Me.TextBoxSolidBooleanStock = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.CheckBoxSinkTextBooleanAtOnce = New System.Windows.Forms.CheckBox()
        Me.GroupBox3.SuspendLayout()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBoxCAM_Setup.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(558, 540)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(42, 24)
        Me.BtnOk.TabIndex = 92
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(516, 540)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(42, 24)
        Me.BtnCancel.TabIndex = 93
        Me.BtnCancel.Text = "返回"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(112, 6)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 94
        Me.Label13.Text = "设置"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxShowMsgBox
        '
        Me.CheckBoxShowMsgBox.AutoSize = True
        Me.CheckBoxShowMsgBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowMsgBox.Location = New System.Drawing.Point(4, 4)
        Me.CheckBoxShowMsgBox.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxShowMsgBox.Name = "CheckBoxShowMsgBox"
        Me.CheckBoxShowMsgBox.Size = New System.Drawing.Size(105, 16)
        Me.CheckBoxShowMsgBox.TabIndex = 95
        Me.CheckBoxShowMsgBox.Text = "显示信息提示框"
        Me.CheckBoxShowMsgBox.UseVisualStyleBackColor = True
        '
        'ChkAutoSaveSourcefile
        '
        Me.ChkAutoSaveSourcefile.AutoSize = True
        Me.ChkAutoSaveSourcefile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkAutoSaveSourcefile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ChkAutoSaveSourcefile.Location = New System.Drawing.Point(4, 26)
        Me.ChkAutoSaveSourcefile.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkAutoSaveSourcefile.Name = "ChkAutoSaveSourcefile"
        Me.ChkAutoSaveSourcefile.Size = New System.Drawing.Size(105, 16)
        Me.ChkAutoSaveSourcefile.TabIndex = 97
        Me.ChkAutoSaveSourcefile.Text = "同步保存源文件"
        Me.ChkAutoSaveSourcefile.UseVisualStyleBackColor = True
        '
        'CheckBoxCreateToolAxis
        '
        Me.CheckBoxCreateToolAxis.AutoSize = True
        Me.CheckBoxCreateToolAxis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxCreateToolAxis.Location = New System.Drawing.Point(4, 48)
        Me.CheckBoxCreateToolAxis.Name = "CheckBoxCreateToolAxis"
        Me.CheckBoxCreateToolAxis.Size = New System.Drawing.Size(237, 16)
        Me.CheckBoxCreateToolAxis.TabIndex = 98
        Me.CheckBoxCreateToolAxis.Text = "投影、重定位、贴合产生的文字附带刀轴"
        Me.CheckBoxCreateToolAxis.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel6)
        Me.GroupBox3.Controls.Add(Me.ChKAddRemStr)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel2)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox3.Controls.Add(Me.TextBoxLdistScale)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.TextBoxDistScale)
        Me.GroupBox3.Controls.Add(Me.TextBoxDraftOffset)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.TextBoxArrowAngle)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.LabelArrowSize)
        Me.GroupBox3.Controls.Add(Me.TextBoxLabelCharHeight)
        Me.GroupBox3.Controls.Add(Me.TextBoxArrowSize)
        Me.GroupBox3.Controls.Add(Me.TextBoxLabelCharWidthScale)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Location = New System.Drawing.Point(304, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(296, 190)
        Me.GroupBox3.TabIndex = 109
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "设置注释"
        '
        'FlowLayoutPanel6
        '
        Me.FlowLayoutPanel6.AutoSize = True
        Me.FlowLayoutPanel6.Controls.Add(Me.Label26)
        Me.FlowLayoutPanel6.Controls.Add(Me.RdbArrowOnLeft)
        Me.FlowLayoutPanel6.Controls.Add(Me.RdbArrowOnMid)
        Me.FlowLayoutPanel6.Controls.Add(Me.RdbArrowOnRight)
        Me.FlowLayoutPanel6.Controls.Add(Me.Label27)
        Me.FlowLayoutPanel6.Controls.Add(Me.TextBoxArrowOffset)
        Me.FlowLayoutPanel6.Location = New System.Drawing.Point(2, 160)
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel6.Size = New System.Drawing.Size(288, 25)
        Me.FlowLayoutPanel6.TabIndex = 125
        '
        'Label26
        '
        Me.Label26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(2, 2)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 21)
        Me.Label26.TabIndex = 117
        Me.Label26.Text = "标注位置"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbArrowOnLeft
        '
        Me.RdbArrowOnLeft.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RdbArrowOnLeft.AutoSize = True
        Me.RdbArrowOnLeft.Checked = True
        Me.RdbArrowOnLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbArrowOnLeft.Location = New System.Drawing.Point(59, 4)
        Me.RdbArrowOnLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbArrowOnLeft.Name = "RdbArrowOnLeft"
        Me.RdbArrowOnLeft.Size = New System.Drawing.Size(46, 16)
        Me.RdbArrowOnLeft.TabIndex = 115
        Me.RdbArrowOnLeft.TabStop = True
        Me.RdbArrowOnLeft.Text = "左侧"
        Me.RdbArrowOnLeft.UseVisualStyleBackColor = True
        '
        'RdbArrowOnMid
        '
        Me.RdbArrowOnMid.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RdbArrowOnMid.AutoSize = True
        Me.RdbArrowOnMid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbArrowOnMid.Location = New System.Drawing.Point(109, 4)
        Me.RdbArrowOnMid.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbArrowOnMid.Name = "RdbArrowOnMid"
        Me.RdbArrowOnMid.Size = New System.Drawing.Size(46, 16)
        Me.RdbArrowOnMid.TabIndex = 116
        Me.RdbArrowOnMid.Text = "中部"
        Me.RdbArrowOnMid.UseVisualStyleBackColor = True
        '
        'RdbArrowOnRight
        '
        Me.RdbArrowOnRight.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RdbArrowOnRight.AutoSize = True
        Me.RdbArrowOnRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbArrowOnRight.Location = New System.Drawing.Point(159, 4)
        Me.RdbArrowOnRight.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbArrowOnRight.Name = "RdbArrowOnRight"
        Me.RdbArrowOnRight.Size = New System.Drawing.Size(46, 16)
        Me.RdbArrowOnRight.TabIndex = 118
        Me.RdbArrowOnRight.Text = "右侧"
        Me.RdbArrowOnRight.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(217, 2)
        Me.Label27.Margin = New System.Windows.Forms.Padding(10, 2, 2, 2)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 21)
        Me.Label27.TabIndex = 133
        Me.Label27.Text = "偏移"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxArrowOffset
        '
        Me.TextBoxArrowOffset.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxArrowOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxArrowOffset.Location = New System.Drawing.Point(250, 2)
        Me.TextBoxArrowOffset.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxArrowOffset.Name = "TextBoxArrowOffset"
        Me.TextBoxArrowOffset.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxArrowOffset.TabIndex = 132
        Me.TextBoxArrowOffset.Text = "0.0"
        '
        'ChKAddRemStr
        '
        Me.ChKAddRemStr.AutoSize = True
        Me.ChKAddRemStr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChKAddRemStr.Location = New System.Drawing.Point(4, 18)
        Me.ChKAddRemStr.Margin = New System.Windows.Forms.Padding(2)
        Me.ChKAddRemStr.Name = "ChKAddRemStr"
        Me.ChKAddRemStr.Size = New System.Drawing.Size(69, 16)
        Me.ChKAddRemStr.TabIndex = 124
        Me.ChKAddRemStr.Text = "创建注释"
        Me.ChKAddRemStr.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.Label16)
        Me.FlowLayoutPanel2.Controls.Add(Me.Rdb_1)
        Me.FlowLayoutPanel2.Controls.Add(Me.Rdb_2)
        Me.FlowLayoutPanel2.Controls.Add(Me.Rdb_0)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(2, 112)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(287, 20)
        Me.FlowLayoutPanel2.TabIndex = 123
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(2, 2)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 2, 4, 2)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 16)
        Me.Label16.TabIndex = 117
        Me.Label16.Text = "文字块内容"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Rdb_1
        '
        Me.Rdb_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Rdb_1.AutoSize = True
        Me.Rdb_1.Checked = True
        Me.Rdb_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_1.Location = New System.Drawing.Point(75, 2)
        Me.Rdb_1.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.Rdb_1.Name = "Rdb_1"
        Me.Rdb_1.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_1.TabIndex = 115
        Me.Rdb_1.TabStop = True
        Me.Rdb_1.Text = "简洁"
        Me.Rdb_1.UseVisualStyleBackColor = True
        '
        'Rdb_2
        '
        Me.Rdb_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Rdb_2.AutoSize = True
        Me.Rdb_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_2.Location = New System.Drawing.Point(127, 2)
        Me.Rdb_2.Margin = New System.Windows.Forms.Padding(2, 2, 4, 2)
        Me.Rdb_2.Name = "Rdb_2"
        Me.Rdb_2.Size = New System.Drawing.Size(70, 16)
        Me.Rdb_2.TabIndex = 116
        Me.Rdb_2.Text = "完整标注"
        Me.Rdb_2.UseVisualStyleBackColor = True
        '
        'Rdb_0
        '
        Me.Rdb_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Rdb_0.AutoSize = True
        Me.Rdb_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_0.Location = New System.Drawing.Point(203, 2)
        Me.Rdb_0.Margin = New System.Windows.Forms.Padding(2)
        Me.Rdb_0.Name = "Rdb_0"
        Me.Rdb_0.Size = New System.Drawing.Size(82, 16)
        Me.Rdb_0.TabIndex = 118
        Me.Rdb_0.Text = "不标注尺寸"
        Me.Rdb_0.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.Label12)
        Me.FlowLayoutPanel1.Controls.Add(Me.Rdb_HorText)
        Me.FlowLayoutPanel1.Controls.Add(Me.Rdb_RotText)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 136)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(249, 20)
        Me.FlowLayoutPanel1.TabIndex = 122
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(2, 2)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 2, 4, 2)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 16)
        Me.Label12.TabIndex = 117
        Me.Label12.Text = "注释文字方位"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Rdb_HorText
        '
        Me.Rdb_HorText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Rdb_HorText.AutoSize = True
        Me.Rdb_HorText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_HorText.Location = New System.Drawing.Point(87, 2)
        Me.Rdb_HorText.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.Rdb_HorText.Name = "Rdb_HorText"
        Me.Rdb_HorText.Size = New System.Drawing.Size(70, 16)
        Me.Rdb_HorText.TabIndex = 115
        Me.Rdb_HorText.Text = "始终水平"
        Me.Rdb_HorText.UseVisualStyleBackColor = True
        '
        'Rdb_RotText
        '
        Me.Rdb_RotText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Rdb_RotText.AutoSize = True
        Me.Rdb_RotText.Checked = True
        Me.Rdb_RotText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_RotText.Location = New System.Drawing.Point(163, 2)
        Me.Rdb_RotText.Margin = New System.Windows.Forms.Padding(2)
        Me.Rdb_RotText.Name = "Rdb_RotText"
        Me.Rdb_RotText.Size = New System.Drawing.Size(82, 16)
        Me.Rdb_RotText.TabIndex = 116
        Me.Rdb_RotText.TabStop = True
        Me.Rdb_RotText.Text = "跟随文字块"
        Me.Rdb_RotText.UseVisualStyleBackColor = True
        '
        'TextBoxLdistScale
        '
        Me.TextBoxLdistScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLdistScale.Location = New System.Drawing.Point(226, 64)
        Me.TextBoxLdistScale.Name = "TextBoxLdistScale"
        Me.TextBoxLdistScale.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxLdistScale.TabIndex = 121
        Me.TextBoxLdistScale.Text = "0.5"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(154, 66)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 12)
        Me.Label14.TabIndex = 120
        Me.Label14.Text = "行间距系数"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(4, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 12)
        Me.Label15.TabIndex = 118
        Me.Label15.Text = "字间距系数"
        '
        'TextBoxDistScale
        '
        Me.TextBoxDistScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDistScale.Location = New System.Drawing.Point(74, 86)
        Me.TextBoxDistScale.Name = "TextBoxDistScale"
        Me.TextBoxDistScale.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxDistScale.TabIndex = 119
        Me.TextBoxDistScale.Text = "0.1"
        '
        'TextBoxDraftOffset
        '
        Me.TextBoxDraftOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDraftOffset.Location = New System.Drawing.Point(226, 86)
        Me.TextBoxDraftOffset.Name = "TextBoxDraftOffset"
        Me.TextBoxDraftOffset.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxDraftOffset.TabIndex = 108
        Me.TextBoxDraftOffset.Text = "3.6"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(156, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 107
        Me.Label10.Text = "偏移距离"
        '
        'TextBoxArrowAngle
        '
        Me.TextBoxArrowAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxArrowAngle.Location = New System.Drawing.Point(226, 42)
        Me.TextBoxArrowAngle.Name = "TextBoxArrowAngle"
        Me.TextBoxArrowAngle.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxArrowAngle.TabIndex = 106
        Me.TextBoxArrowAngle.Text = "20"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(154, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 105
        Me.Label5.Text = "箭头角度"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 99
        Me.Label9.Text = "字高"
        '
        'LabelArrowSize
        '
        Me.LabelArrowSize.AutoSize = True
        Me.LabelArrowSize.Location = New System.Drawing.Point(4, 66)
        Me.LabelArrowSize.Name = "LabelArrowSize"
        Me.LabelArrowSize.Size = New System.Drawing.Size(53, 12)
        Me.LabelArrowSize.TabIndex = 103
        Me.LabelArrowSize.Text = "箭头大小"
        '
        'TextBoxLabelCharHeight
        '
        Me.TextBoxLabelCharHeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLabelCharHeight.Location = New System.Drawing.Point(74, 42)
        Me.TextBoxLabelCharHeight.Name = "TextBoxLabelCharHeight"
        Me.TextBoxLabelCharHeight.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxLabelCharHeight.TabIndex = 100
        Me.TextBoxLabelCharHeight.Text = "3"
        '
        'TextBoxArrowSize
        '
        Me.TextBoxArrowSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxArrowSize.Location = New System.Drawing.Point(74, 64)
        Me.TextBoxArrowSize.Name = "TextBoxArrowSize"
        Me.TextBoxArrowSize.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxArrowSize.TabIndex = 104
        Me.TextBoxArrowSize.Text = "3.6"
        '
        'TextBoxLabelCharWidthScale
        '
        Me.TextBoxLabelCharWidthScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLabelCharWidthScale.Location = New System.Drawing.Point(226, 20)
        Me.TextBoxLabelCharWidthScale.Name = "TextBoxLabelCharWidthScale"
        Me.TextBoxLabelCharWidthScale.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxLabelCharWidthScale.TabIndex = 102
        Me.TextBoxLabelCharWidthScale.Text = "0.65"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(154, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 101
        Me.Label11.Text = "字符宽高比"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabelZeroView)
        Me.GroupBox4.Controls.Add(Me.FlowLayoutPanel5)
        Me.GroupBox4.Controls.Add(Me.LabelSave)
        Me.GroupBox4.Controls.Add(Me.LabelOpen)
        Me.GroupBox4.Controls.Add(Me.BtnDelete)
        Me.GroupBox4.Controls.Add(Me.FlowLayoutPanel4)
        Me.GroupBox4.Controls.Add(Me.BtnUpdateLayoutHole)
        Me.GroupBox4.Controls.Add(Me.TextBoxHoleDia)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.TextBoxHoleNum)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.TextBoxLayoutD2)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.TextBoxLayoutD1)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.TextBoxLayoutD0)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.FlowLayoutPanel3)
        Me.GroupBox4.Location = New System.Drawing.Point(2, 330)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(296, 178)
        Me.GroupBox4.TabIndex = 110
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "侧模后背安装孔设置"
        '
        'LabelZeroView
        '
        Me.LabelZeroView.BackColor = System.Drawing.Color.Transparent
        Me.LabelZeroView.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelZeroView.ImageIndex = 0
        Me.LabelZeroView.ImageList = Me.ImageList1
        Me.LabelZeroView.Location = New System.Drawing.Point(120, 152)
        Me.LabelZeroView.Name = "LabelZeroView"
        Me.LabelZeroView.Size = New System.Drawing.Size(20, 20)
        Me.LabelZeroView.TabIndex = 144
        Me.ToolTip1.SetToolTip(Me.LabelZeroView, "排字零点位置视图")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "零点视图.png")
        Me.ImageList1.Images.SetKeyName(1, "CAM关联_1.png")
        Me.ImageList1.Images.SetKeyName(2, "CAM关联_2.png")
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.AutoSize = True
        Me.FlowLayoutPanel5.Controls.Add(Me.Label18)
        Me.FlowLayoutPanel5.Controls.Add(Me.RdbAngleAlign0)
        Me.FlowLayoutPanel5.Controls.Add(Me.RdbAngleAlign1)
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(4, 96)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(287, 20)
        Me.FlowLayoutPanel5.TabIndex = 143
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(2, 2)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 2, 4, 2)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(101, 16)
        Me.Label18.TabIndex = 117
        Me.Label18.Text = "安装孔相对于零点"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbAngleAlign0
        '
        Me.RdbAngleAlign0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbAngleAlign0.AutoSize = True
        Me.RdbAngleAlign0.Checked = True
        Me.RdbAngleAlign0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbAngleAlign0.Location = New System.Drawing.Point(111, 2)
        Me.RdbAngleAlign0.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.RdbAngleAlign0.Name = "RdbAngleAlign0"
        Me.RdbAngleAlign0.Size = New System.Drawing.Size(70, 16)
        Me.RdbAngleAlign0.TabIndex = 115
        Me.RdbAngleAlign0.TabStop = True
        Me.RdbAngleAlign0.Text = "直接对齐"
        Me.RdbAngleAlign0.UseVisualStyleBackColor = True
        '
        'RdbAngleAlign1
        '
        Me.RdbAngleAlign1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbAngleAlign1.AutoSize = True
        Me.RdbAngleAlign1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbAngleAlign1.Location = New System.Drawing.Point(189, 2)
        Me.RdbAngleAlign1.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.RdbAngleAlign1.Name = "RdbAngleAlign1"
        Me.RdbAngleAlign1.Size = New System.Drawing.Size(94, 16)
        Me.RdbAngleAlign1.TabIndex = 116
        Me.RdbAngleAlign1.Text = "角度平分对齐"
        Me.RdbAngleAlign1.UseVisualStyleBackColor = True
        '
        'LabelSave
        '
        Me.LabelSave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSave.Image = My.Resources.Resources.saveHS
        Me.LabelSave.Location = New System.Drawing.Point(36, 152)
        Me.LabelSave.Name = "LabelSave"
        Me.LabelSave.Size = New System.Drawing.Size(20, 20)
        Me.LabelSave.TabIndex = 142
        Me.ToolTip1.SetToolTip(Me.LabelSave, "保存侧模安装孔文件")
        '
        'LabelOpen
        '
        Me.LabelOpen.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelOpen.Image = My.Resources.Resources.openfolderHS
        Me.LabelOpen.Location = New System.Drawing.Point(8, 152)
        Me.LabelOpen.Name = "LabelOpen"
        Me.LabelOpen.Size = New System.Drawing.Size(20, 20)
        Me.LabelOpen.TabIndex = 141
        Me.ToolTip1.SetToolTip(Me.LabelOpen, "打开侧模安装孔文件")
        '
        'BtnDelete
        '
        Me.BtnDelete.Location = New System.Drawing.Point(172, 150)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(78, 24)
        Me.BtnDelete.TabIndex = 140
        Me.BtnDelete.Text = "删除安装孔"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.AutoSize = True
        Me.FlowLayoutPanel4.Controls.Add(Me.Label25)
        Me.FlowLayoutPanel4.Controls.Add(Me.RdbZeroSameAsLetter)
        Me.FlowLayoutPanel4.Controls.Add(Me.RdbZeroDefine)
        Me.FlowLayoutPanel4.Controls.Add(Me.TextBoxZeroAngleDefine)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(4, 120)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(261, 21)
        Me.FlowLayoutPanel4.TabIndex = 139
        '
        'Label25
        '
        Me.Label25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(2, 2)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 17)
        Me.Label25.TabIndex = 117
        Me.Label25.Text = "零点角度"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbZeroSameAsLetter
        '
        Me.RdbZeroSameAsLetter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbZeroSameAsLetter.AutoSize = True
        Me.RdbZeroSameAsLetter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbZeroSameAsLetter.Location = New System.Drawing.Point(61, 2)
        Me.RdbZeroSameAsLetter.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.RdbZeroSameAsLetter.Name = "RdbZeroSameAsLetter"
        Me.RdbZeroSameAsLetter.Size = New System.Drawing.Size(82, 17)
        Me.RdbZeroSameAsLetter.TabIndex = 115
        Me.RdbZeroSameAsLetter.Text = "与文字相同"
        Me.RdbZeroSameAsLetter.UseVisualStyleBackColor = True
        '
        'RdbZeroDefine
        '
        Me.RdbZeroDefine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbZeroDefine.AutoSize = True
        Me.RdbZeroDefine.Checked = True
        Me.RdbZeroDefine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbZeroDefine.Location = New System.Drawing.Point(151, 2)
        Me.RdbZeroDefine.Margin = New System.Windows.Forms.Padding(4, 2, 2, 2)
        Me.RdbZeroDefine.Name = "RdbZeroDefine"
        Me.RdbZeroDefine.Size = New System.Drawing.Size(58, 17)
        Me.RdbZeroDefine.TabIndex = 116
        Me.RdbZeroDefine.TabStop = True
        Me.RdbZeroDefine.Text = "自定义"
        Me.RdbZeroDefine.UseVisualStyleBackColor = True
        '
        'TextBoxZeroAngleDefine
        '
        Me.TextBoxZeroAngleDefine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxZeroAngleDefine.Location = New System.Drawing.Point(213, 0)
        Me.TextBoxZeroAngleDefine.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxZeroAngleDefine.Name = "TextBoxZeroAngleDefine"
        Me.TextBoxZeroAngleDefine.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxZeroAngleDefine.TabIndex = 138
        Me.TextBoxZeroAngleDefine.Text = "-90"
        '
        'BtnUpdateLayoutHole
        '
        Me.BtnUpdateLayoutHole.Location = New System.Drawing.Point(252, 150)
        Me.BtnUpdateLayoutHole.Name = "BtnUpdateLayoutHole"
        Me.BtnUpdateLayoutHole.Size = New System.Drawing.Size(42, 24)
        Me.BtnUpdateLayoutHole.TabIndex = 138
        Me.BtnUpdateLayoutHole.Text = "更新"
        Me.BtnUpdateLayoutHole.UseVisualStyleBackColor = True
        '
        'TextBoxHoleDia
        '
        Me.TextBoxHoleDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHoleDia.Location = New System.Drawing.Point(232, 70)
        Me.TextBoxHoleDia.Name = "TextBoxHoleDia"
        Me.TextBoxHoleDia.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxHoleDia.TabIndex = 137
        Me.TextBoxHoleDia.Text = "12"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(160, 72)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 12)
        Me.Label24.TabIndex = 136
        Me.Label24.Text = "安装孔直径"
        '
        'TextBoxHoleNum
        '
        Me.TextBoxHoleNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHoleNum.Location = New System.Drawing.Point(76, 70)
        Me.TextBoxHoleNum.Name = "TextBoxHoleNum"
        Me.TextBoxHoleNum.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxHoleNum.TabIndex = 135
        Me.TextBoxHoleNum.Text = "2"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(4, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 12)
        Me.Label23.TabIndex = 134
        Me.Label23.Text = "圆周等分数"
        '
        'TextBoxLayoutD2
        '
        Me.TextBoxLayoutD2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLayoutD2.Location = New System.Drawing.Point(250, 44)
        Me.TextBoxLayoutD2.Name = "TextBoxLayoutD2"
        Me.TextBoxLayoutD2.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxLayoutD2.TabIndex = 133
        Me.TextBoxLayoutD2.Text = "500"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(228, 46)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 12)
        Me.Label22.TabIndex = 132
        Me.Label22.Text = "R3"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(74, 46)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 12)
        Me.Label21.TabIndex = 131
        Me.Label21.Text = "R1"
        '
        'TextBoxLayoutD1
        '
        Me.TextBoxLayoutD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLayoutD1.Location = New System.Drawing.Point(174, 44)
        Me.TextBoxLayoutD1.Name = "TextBoxLayoutD1"
        Me.TextBoxLayoutD1.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxLayoutD1.TabIndex = 130
        Me.TextBoxLayoutD1.Text = "450"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(152, 46)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 12)
        Me.Label20.TabIndex = 129
        Me.Label20.Text = "R2"
        '
        'TextBoxLayoutD0
        '
        Me.TextBoxLayoutD0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLayoutD0.Location = New System.Drawing.Point(96, 44)
        Me.TextBoxLayoutD0.Name = "TextBoxLayoutD0"
        Me.TextBoxLayoutD0.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxLayoutD0.TabIndex = 128
        Me.TextBoxLayoutD0.Text = "400"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(4, 46)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 12)
        Me.Label19.TabIndex = 127
        Me.Label19.Text = "排布半径；"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.AutoSize = True
        Me.FlowLayoutPanel3.Controls.Add(Me.Label17)
        Me.FlowLayoutPanel3.Controls.Add(Me.RdbLayout0)
        Me.FlowLayoutPanel3.Controls.Add(Me.RdbLayout1)
        Me.FlowLayoutPanel3.Controls.Add(Me.RdbLayout2)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(4, 18)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(269, 20)
        Me.FlowLayoutPanel3.TabIndex = 124
        '
        'Label17
        '
        Me.Label17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(2, 2)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 2, 6, 2)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(89, 16)
        Me.Label17.TabIndex = 117
        Me.Label17.Text = "安装孔排布圈数"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbLayout0
        '
        Me.RdbLayout0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbLayout0.AutoSize = True
        Me.RdbLayout0.Checked = True
        Me.RdbLayout0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbLayout0.Location = New System.Drawing.Point(105, 2)
        Me.RdbLayout0.Margin = New System.Windows.Forms.Padding(8, 2, 4, 2)
        Me.RdbLayout0.Name = "RdbLayout0"
        Me.RdbLayout0.Size = New System.Drawing.Size(46, 16)
        Me.RdbLayout0.TabIndex = 115
        Me.RdbLayout0.TabStop = True
        Me.RdbLayout0.Text = "一圈"
        Me.RdbLayout0.UseVisualStyleBackColor = True
        '
        'RdbLayout1
        '
        Me.RdbLayout1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbLayout1.AutoSize = True
        Me.RdbLayout1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbLayout1.Location = New System.Drawing.Point(163, 2)
        Me.RdbLayout1.Margin = New System.Windows.Forms.Padding(8, 2, 4, 2)
        Me.RdbLayout1.Name = "RdbLayout1"
        Me.RdbLayout1.Size = New System.Drawing.Size(46, 16)
        Me.RdbLayout1.TabIndex = 116
        Me.RdbLayout1.Text = "两圈"
        Me.RdbLayout1.UseVisualStyleBackColor = True
        '
        'RdbLayout2
        '
        Me.RdbLayout2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbLayout2.AutoSize = True
        Me.RdbLayout2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbLayout2.Location = New System.Drawing.Point(221, 2)
        Me.RdbLayout2.Margin = New System.Windows.Forms.Padding(8, 2, 2, 2)
        Me.RdbLayout2.Name = "RdbLayout2"
        Me.RdbLayout2.Size = New System.Drawing.Size(46, 16)
        Me.RdbLayout2.TabIndex = 118
        Me.RdbLayout2.Text = "三圈"
        Me.RdbLayout2.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.ImageIndex = 1
        Me.Label30.ImageList = Me.ImageList1
        Me.Label30.Location = New System.Drawing.Point(116, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(20, 20)
        Me.Label30.TabIndex = 125
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label30, "创建CAM关联信息标识。主界面菜单条上也有此标识")
        '
        'TextBoxVectComputLegnth
        '
        Me.TextBoxVectComputLegnth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxVectComputLegnth.Location = New System.Drawing.Point(110, 206)
        Me.TextBoxVectComputLegnth.Name = "TextBoxVectComputLegnth"
        Me.TextBoxVectComputLegnth.Size = New System.Drawing.Size(50, 21)
        Me.TextBoxVectComputLegnth.TabIndex = 151
        Me.TextBoxVectComputLegnth.Text = "0.5"
        Me.ToolTip1.SetToolTip(Me.TextBoxVectComputLegnth, "这个数据不宜太大，推荐取0.5。")
        '
        'TextBoxStringCurveRad
        '
        Me.TextBoxStringCurveRad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStringCurveRad.Location = New System.Drawing.Point(136, 230)
        Me.TextBoxStringCurveRad.Name = "TextBoxStringCurveRad"
        Me.TextBoxStringCurveRad.Size = New System.Drawing.Size(78, 21)
        Me.TextBoxStringCurveRad.TabIndex = 153
        Me.TextBoxStringCurveRad.Text = "150"
        Me.ToolTip1.SetToolTip(Me.TextBoxStringCurveRad, "以指定曲线中点为球心，以这个数据为半径做球面。其他曲线，只有其中点位于这个球面内部，才参与串" &
        "选。推荐值200")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 232)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 12)
        Me.Label6.TabIndex = 152
        Me.Label6.Text = "串选曲线有效空间半径"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label6, "以指定曲线中点为球心，以这个数据为半径做球面。其他曲线，只有其中点位于这个球面内部，才参与串" &
        "选")
        '
        'TextBoxPointDriveNum
        '
        Me.TextBoxPointDriveNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxPointDriveNum.Location = New System.Drawing.Point(146, 254)
        Me.TextBoxPointDriveNum.Name = "TextBoxPointDriveNum"
        Me.TextBoxPointDriveNum.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxPointDriveNum.TabIndex = 155
        Me.TextBoxPointDriveNum.Text = "200"
        Me.ToolTip1.SetToolTip(Me.TextBoxPointDriveNum, "这个变量用于加快点驱动的设置速度，取值范围50-5000，推荐100")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 256)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(137, 12)
        Me.Label7.TabIndex = 154
        Me.Label7.Text = "单个点驱动路径最大点数"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label7, "这个变量用于加快点驱动的设置速度，取值范围50-5000，推荐100")
        '
        'CheckBox_ShowTextCenTrack
        '
        Me.CheckBox_ShowTextCenTrack.AutoSize = True
        Me.CheckBox_ShowTextCenTrack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_ShowTextCenTrack.Location = New System.Drawing.Point(4, 70)
        Me.CheckBox_ShowTextCenTrack.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_ShowTextCenTrack.Name = "CheckBox_ShowTextCenTrack"
        Me.CheckBox_ShowTextCenTrack.Size = New System.Drawing.Size(165, 16)
        Me.CheckBox_ShowTextCenTrack.TabIndex = 111
        Me.CheckBox_ShowTextCenTrack.Text = "显示文字块中心点移动轨迹"
        Me.CheckBox_ShowTextCenTrack.UseVisualStyleBackColor = True
        '
        'ComboBox_SplitterWidth
        '
        Me.ComboBox_SplitterWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SplitterWidth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_SplitterWidth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_SplitterWidth.FormattingEnabled = True
        Me.ComboBox_SplitterWidth.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.ComboBox_SplitterWidth.Location = New System.Drawing.Point(124, 544)
        Me.ComboBox_SplitterWidth.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox_SplitterWidth.MaxDropDownItems = 50
        Me.ComboBox_SplitterWidth.Name = "ComboBox_SplitterWidth"
        Me.ComboBox_SplitterWidth.Size = New System.Drawing.Size(58, 20)
        Me.ComboBox_SplitterWidth.TabIndex = 120
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(4, 546)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(113, 12)
        Me.Label28.TabIndex = 121
        Me.Label28.Text = "输入区的分隔条宽度"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label29.Location = New System.Drawing.Point(192, 546)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(29, 12)
        Me.Label29.TabIndex = 122
        Me.Label29.Text = "默认"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(140, 19)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 12)
        Me.Label38.TabIndex = 124
        Me.Label38.Text = "说明"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxReplaceFirst
        '
        Me.CheckBoxReplaceFirst.AutoSize = True
        Me.CheckBoxReplaceFirst.Checked = True
        Me.CheckBoxReplaceFirst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxReplaceFirst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxReplaceFirst.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxReplaceFirst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxReplaceFirst.Location = New System.Drawing.Point(2, 18)
        Me.CheckBoxReplaceFirst.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxReplaceFirst.Name = "CheckBoxReplaceFirst"
        Me.CheckBoxReplaceFirst.Size = New System.Drawing.Size(111, 16)
        Me.CheckBoxReplaceFirst.TabIndex = 123
        Me.CheckBoxReplaceFirst.Text = "创建CAM关联信息"
        Me.CheckBoxReplaceFirst.UseVisualStyleBackColor = True
        '
        'CheckBoxRotateView
        '
        Me.CheckBoxRotateView.AutoSize = True
        Me.CheckBoxRotateView.Checked = True
        Me.CheckBoxRotateView.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxRotateView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxRotateView.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxRotateView.Location = New System.Drawing.Point(4, 92)
        Me.CheckBoxRotateView.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxRotateView.Name = "CheckBoxRotateView"
        Me.CheckBoxRotateView.Size = New System.Drawing.Size(165, 16)
        Me.CheckBoxRotateView.TabIndex = 126
        Me.CheckBoxRotateView.Text = "视图自动转换到当前文字块"
        Me.CheckBoxRotateView.UseVisualStyleBackColor = True
        '
        'CheckBoxAutoFitHilightObj
        '
        Me.CheckBoxAutoFitHilightObj.AutoSize = True
        Me.CheckBoxAutoFitHilightObj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAutoFitHilightObj.Location = New System.Drawing.Point(4, 114)
        Me.CheckBoxAutoFitHilightObj.Name = "CheckBoxAutoFitHilightObj"
        Me.CheckBoxAutoFitHilightObj.Size = New System.Drawing.Size(153, 16)
        Me.CheckBoxAutoFitHilightObj.TabIndex = 131
        Me.CheckBoxAutoFitHilightObj.Text = "当前文字块自动充满视图"
        Me.CheckBoxAutoFitHilightObj.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Rdb_Acad)
        Me.GroupBox5.Controls.Add(Me.Rdb_ZWCad)
        Me.GroupBox5.Controls.Add(Me.CheckBoxGroupOutToAcad)
        Me.GroupBox5.Controls.Add(Me.TextBox_Acad_LineScale)
        Me.GroupBox5.Controls.Add(Me.Label41)
        Me.GroupBox5.Controls.Add(Me.CheckBoxBreakSplineForAcad)
        Me.GroupBox5.Controls.Add(Me.CheckBoxCurveToAcadXYPlain)
        Me.GroupBox5.Location = New System.Drawing.Point(304, 394)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(296, 111)
        Me.GroupBox5.TabIndex = 133
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "中望CAD/AutoCAD输出设置"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 116
        Me.Label8.Text = "输出目标"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Rdb_Acad
        '
        Me.Rdb_Acad.AutoSize = True
        Me.Rdb_Acad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_Acad.Location = New System.Drawing.Point(162, 18)
        Me.Rdb_Acad.Name = "Rdb_Acad"
        Me.Rdb_Acad.Size = New System.Drawing.Size(94, 16)
        Me.Rdb_Acad.TabIndex = 115
        Me.Rdb_Acad.Text = "AutoCAD 2018"
        Me.Rdb_Acad.UseVisualStyleBackColor = True
        '
        'Rdb_ZWCad
        '
        Me.Rdb_ZWCad.AutoSize = True
        Me.Rdb_ZWCad.Checked = True
        Me.Rdb_ZWCad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_ZWCad.Location = New System.Drawing.Point(62, 18)
        Me.Rdb_ZWCad.Name = "Rdb_ZWCad"
        Me.Rdb_ZWCad.Size = New System.Drawing.Size(94, 16)
        Me.Rdb_ZWCad.TabIndex = 114
        Me.Rdb_ZWCad.TabStop = True
        Me.Rdb_ZWCad.Text = "中望CAD 2020"
        Me.Rdb_ZWCad.UseVisualStyleBackColor = True
        '
        'CheckBoxGroupOutToAcad
        '
        Me.CheckBoxGroupOutToAcad.AutoSize = True
        Me.CheckBoxGroupOutToAcad.Checked = True
        Me.CheckBoxGroupOutToAcad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxGroupOutToAcad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxGroupOutToAcad.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxGroupOutToAcad.Location = New System.Drawing.Point(4, 86)
        Me.CheckBoxGroupOutToAcad.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxGroupOutToAcad.Name = "CheckBoxGroupOutToAcad"
        Me.CheckBoxGroupOutToAcad.Size = New System.Drawing.Size(201, 16)
        Me.CheckBoxGroupOutToAcad.TabIndex = 94
        Me.CheckBoxGroupOutToAcad.Text = "NX中成组的曲线，输出后仍然成组"
        Me.CheckBoxGroupOutToAcad.UseVisualStyleBackColor = True
        '
        'TextBox_Acad_LineScale
        '
        Me.TextBox_Acad_LineScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Acad_LineScale.Location = New System.Drawing.Point(232, 64)
        Me.TextBox_Acad_LineScale.Name = "TextBox_Acad_LineScale"
        Me.TextBox_Acad_LineScale.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_Acad_LineScale.TabIndex = 93
        Me.TextBox_Acad_LineScale.Text = "0.125"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label41.Location = New System.Drawing.Point(234, 44)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 12)
        Me.Label41.TabIndex = 92
        Me.Label41.Text = "线型系数"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxBreakSplineForAcad
        '
        Me.CheckBoxBreakSplineForAcad.AutoSize = True
        Me.CheckBoxBreakSplineForAcad.Checked = True
        Me.CheckBoxBreakSplineForAcad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxBreakSplineForAcad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxBreakSplineForAcad.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxBreakSplineForAcad.Location = New System.Drawing.Point(4, 64)
        Me.CheckBoxBreakSplineForAcad.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxBreakSplineForAcad.Name = "CheckBoxBreakSplineForAcad"
        Me.CheckBoxBreakSplineForAcad.Size = New System.Drawing.Size(165, 16)
        Me.CheckBoxBreakSplineForAcad.TabIndex = 91
        Me.CheckBoxBreakSplineForAcad.Text = "打断一阶不连续的样条曲线"
        Me.CheckBoxBreakSplineForAcad.UseVisualStyleBackColor = True
        '
        'CheckBoxCurveToAcadXYPlain
        '
        Me.CheckBoxCurveToAcadXYPlain.AutoSize = True
        Me.CheckBoxCurveToAcadXYPlain.Checked = True
        Me.CheckBoxCurveToAcadXYPlain.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCurveToAcadXYPlain.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxCurveToAcadXYPlain.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxCurveToAcadXYPlain.Location = New System.Drawing.Point(4, 42)
        Me.CheckBoxCurveToAcadXYPlain.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxCurveToAcadXYPlain.Name = "CheckBoxCurveToAcadXYPlain"
        Me.CheckBoxCurveToAcadXYPlain.Size = New System.Drawing.Size(93, 16)
        Me.CheckBoxCurveToAcadXYPlain.TabIndex = 90
        Me.CheckBoxCurveToAcadXYPlain.Text = "输出到XY平面"
        Me.CheckBoxCurveToAcadXYPlain.UseVisualStyleBackColor = True
        '
        'TextBoxShowTime
        '
        Me.TextBoxShowTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowTime.Location = New System.Drawing.Point(156, 134)
        Me.TextBoxShowTime.Name = "TextBoxShowTime"
        Me.TextBoxShowTime.Size = New System.Drawing.Size(50, 21)
        Me.TextBoxShowTime.TabIndex = 137
        Me.TextBoxShowTime.Text = "5"
        Me.ToolTip1.SetToolTip(Me.TextBoxShowTime, "推荐值 1")
        Me.TextBoxShowTime.WordWrap = False
        '
        'CheckBoxShowTempMessage
        '
        Me.CheckBoxShowTempMessage.AutoSize = True
        Me.CheckBoxShowTempMessage.Checked = True
        Me.CheckBoxShowTempMessage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxShowTempMessage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowTempMessage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxShowTempMessage.Location = New System.Drawing.Point(4, 136)
        Me.CheckBoxShowTempMessage.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxShowTempMessage.Name = "CheckBoxShowTempMessage"
        Me.CheckBoxShowTempMessage.Size = New System.Drawing.Size(147, 16)
        Me.CheckBoxShowTempMessage.TabIndex = 136
        Me.CheckBoxShowTempMessage.Text = "打开信息提示 时间(秒)"
        Me.CheckBoxShowTempMessage.UseVisualStyleBackColor = True
        '
        'TextBoxOverlapNum
        '
        Me.TextBoxOverlapNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxOverlapNum.Location = New System.Drawing.Point(242, 158)
        Me.TextBoxOverlapNum.MaxLength = 0
        Me.TextBoxOverlapNum.Name = "TextBoxOverlapNum"
        Me.TextBoxOverlapNum.Size = New System.Drawing.Size(50, 21)
        Me.TextBoxOverlapNum.TabIndex = 135
        Me.TextBoxOverlapNum.Text = "1"
        Me.ToolTip1.SetToolTip(Me.TextBoxOverlapNum, "推荐值 1000")
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(4, 160)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(233, 12)
        Me.Label32.TabIndex = 134
        Me.Label32.Text = "重合曲线判断，每次框选的曲线的最大数量"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CheckBox_RoughOffset)
        Me.GroupBox6.Controls.Add(Me.RadioButton_RectEnd)
        Me.GroupBox6.Controls.Add(Me.RadioButton_CircleEnd)
        Me.GroupBox6.Controls.Add(Me.TextBox_OffsetExtValue)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.CheckBox_DeleteInputCurve)
        Me.GroupBox6.Controls.Add(Me.TextBox_OffsetValue)
        Me.GroupBox6.Controls.Add(Me.Label34)
        Me.GroupBox6.Location = New System.Drawing.Point(478, 202)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox6.Size = New System.Drawing.Size(122, 156)
        Me.GroupBox6.TabIndex = 138
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "手动轮廓偏置"
        '
        'CheckBox_RoughOffset
        '
        Me.CheckBox_RoughOffset.AutoSize = True
        Me.CheckBox_RoughOffset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_RoughOffset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBox_RoughOffset.Location = New System.Drawing.Point(4, 88)
        Me.CheckBox_RoughOffset.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_RoughOffset.Name = "CheckBox_RoughOffset"
        Me.CheckBox_RoughOffset.Size = New System.Drawing.Size(69, 16)
        Me.CheckBox_RoughOffset.TabIndex = 116
        Me.CheckBox_RoughOffset.Text = "粗略偏置"
        Me.CheckBox_RoughOffset.UseVisualStyleBackColor = True
        '
        'RadioButton_RectEnd
        '
        Me.RadioButton_RectEnd.AutoSize = True
        Me.RadioButton_RectEnd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_RectEnd.Location = New System.Drawing.Point(4, 132)
        Me.RadioButton_RectEnd.Name = "RadioButton_RectEnd"
        Me.RadioButton_RectEnd.Size = New System.Drawing.Size(82, 16)
        Me.RadioButton_RectEnd.TabIndex = 114
        Me.RadioButton_RectEnd.Text = "端点方封头"
        Me.RadioButton_RectEnd.UseVisualStyleBackColor = True
        '
        'RadioButton_CircleEnd
        '
        Me.RadioButton_CircleEnd.AutoSize = True
        Me.RadioButton_CircleEnd.Checked = True
        Me.RadioButton_CircleEnd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_CircleEnd.Location = New System.Drawing.Point(4, 110)
        Me.RadioButton_CircleEnd.Name = "RadioButton_CircleEnd"
        Me.RadioButton_CircleEnd.Size = New System.Drawing.Size(82, 16)
        Me.RadioButton_CircleEnd.TabIndex = 113
        Me.RadioButton_CircleEnd.TabStop = True
        Me.RadioButton_CircleEnd.Text = "端点圆封头"
        Me.RadioButton_CircleEnd.UseVisualStyleBackColor = True
        '
        'TextBox_OffsetExtValue
        '
        Me.TextBox_OffsetExtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_OffsetExtValue.Location = New System.Drawing.Point(62, 38)
        Me.TextBox_OffsetExtValue.Name = "TextBox_OffsetExtValue"
        Me.TextBox_OffsetExtValue.Size = New System.Drawing.Size(56, 21)
        Me.TextBox_OffsetExtValue.TabIndex = 99
        Me.TextBox_OffsetExtValue.Text = "10"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(4, 40)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 12)
        Me.Label33.TabIndex = 98
        Me.Label33.Text = "延伸系数"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox_DeleteInputCurve
        '
        Me.CheckBox_DeleteInputCurve.AutoSize = True
        Me.CheckBox_DeleteInputCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_DeleteInputCurve.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBox_DeleteInputCurve.Location = New System.Drawing.Point(4, 66)
        Me.CheckBox_DeleteInputCurve.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_DeleteInputCurve.Name = "CheckBox_DeleteInputCurve"
        Me.CheckBox_DeleteInputCurve.Size = New System.Drawing.Size(93, 16)
        Me.CheckBox_DeleteInputCurve.TabIndex = 97
        Me.CheckBox_DeleteInputCurve.Text = "删除原始轮廓"
        Me.CheckBox_DeleteInputCurve.UseVisualStyleBackColor = True
        '
        'TextBox_OffsetValue
        '
        Me.TextBox_OffsetValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_OffsetValue.Location = New System.Drawing.Point(62, 16)
        Me.TextBox_OffsetValue.Name = "TextBox_OffsetValue"
        Me.TextBox_OffsetValue.Size = New System.Drawing.Size(56, 21)
        Me.TextBox_OffsetValue.TabIndex = 95
        Me.TextBox_OffsetValue.Text = "1"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(4, 18)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 12)
        Me.Label34.TabIndex = 94
        Me.Label34.Text = "偏置宽度"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.TextBoxPattern)
        Me.GroupBox8.Controls.Add(Me.ChkDelete)
        Me.GroupBox8.Location = New System.Drawing.Point(304, 202)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox8.Size = New System.Drawing.Size(168, 156)
        Me.GroupBox8.TabIndex = 140
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "退出前清理的临时文件"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(1, 37)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(137, 12)
        Me.Label35.TabIndex = 65
        Me.Label35.Text = "(每行只能输入一种类型)"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBoxPattern
        '
        Me.TextBoxPattern.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxPattern.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxPattern.Location = New System.Drawing.Point(2, 58)
        Me.TextBoxPattern.Multiline = True
        Me.TextBoxPattern.Name = "TextBoxPattern"
        Me.TextBoxPattern.Size = New System.Drawing.Size(164, 94)
        Me.TextBoxPattern.TabIndex = 64
        Me.TextBoxPattern.Text = "*.tmp" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "*.syslog"
        Me.TextBoxPattern.WordWrap = False
        '
        'ChkDelete
        '
        Me.ChkDelete.AutoSize = True
        Me.ChkDelete.Checked = True
        Me.ChkDelete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkDelete.Location = New System.Drawing.Point(5, 15)
        Me.ChkDelete.Name = "ChkDelete"
        Me.ChkDelete.Size = New System.Drawing.Size(117, 16)
        Me.ChkDelete.TabIndex = 7
        Me.ChkDelete.Text = "清理以下类型文件"
        Me.ChkDelete.UseVisualStyleBackColor = True
        '
        'ComboxSplineType
        '
        Me.ComboxSplineType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboxSplineType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboxSplineType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComboxSplineType.FormattingEnabled = True
        Me.ComboxSplineType.Items.AddRange(New Object() {"多项式样条曲线", "一般样条曲线(推荐)"})
        Me.ComboxSplineType.Location = New System.Drawing.Point(378, 364)
        Me.ComboxSplineType.Name = "ComboxSplineType"
        Me.ComboxSplineType.Size = New System.Drawing.Size(219, 20)
        Me.ComboxSplineType.TabIndex = 141
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(306, 366)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = "NX样条类型"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxScreenSize
        '
        Me.TextBoxScreenSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxScreenSize.Location = New System.Drawing.Point(238, 4)
        Me.TextBoxScreenSize.Name = "TextBoxScreenSize"
        Me.TextBoxScreenSize.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxScreenSize.TabIndex = 144
        Me.TextBoxScreenSize.Text = "2.6"
        Me.TextBoxScreenSize.WordWrap = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 143
        Me.Label2.Text = "屏幕字高"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxCAM_Setup
        '
        Me.GroupBoxCAM_Setup.Controls.Add(Me.CheckBoxReplaceFirst)
        Me.GroupBoxCAM_Setup.Controls.Add(Me.Label38)
        Me.GroupBoxCAM_Setup.Controls.Add(Me.Label30)
        Me.GroupBoxCAM_Setup.Location = New System.Drawing.Point(304, 522)
        Me.GroupBoxCAM_Setup.Name = "GroupBoxCAM_Setup"
        Me.GroupBoxCAM_Setup.Size = New System.Drawing.Size(176, 42)
        Me.GroupBoxCAM_Setup.TabIndex = 145
        Me.GroupBoxCAM_Setup.TabStop = False
        Me.GroupBoxCAM_Setup.Text = "CAM设置"
        '
        'TextBoxRotAngleDecimalNum
        '
        Me.TextBoxRotAngleDecimalNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRotAngleDecimalNum.Location = New System.Drawing.Point(110, 182)
        Me.TextBoxRotAngleDecimalNum.Name = "TextBoxRotAngleDecimalNum"
        Me.TextBoxRotAngleDecimalNum.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxRotAngleDecimalNum.TabIndex = 147
        Me.TextBoxRotAngleDecimalNum.Text = "14"
        Me.ToolTip1.SetToolTip(Me.TextBoxRotAngleDecimalNum, "推荐值 14")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 12)
        Me.Label3.TabIndex = 146
        Me.Label3.Text = "排布角度小数位数"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(154, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 12)
        Me.Label4.TabIndex = 148
        Me.Label4.Text = "整体角度小数位数"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTotalAngleDecimalNum
        '
        Me.TextBoxTotalAngleDecimalNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTotalAngleDecimalNum.Location = New System.Drawing.Point(260, 182)
        Me.TextBoxTotalAngleDecimalNum.Name = "TextBoxTotalAngleDecimalNum"
        Me.TextBoxTotalAngleDecimalNum.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxTotalAngleDecimalNum.TabIndex = 149
        Me.TextBoxTotalAngleDecimalNum.Text = "12"
        Me.ToolTip1.SetToolTip(Me.TextBoxTotalAngleDecimalNum, "推荐值 12")
        '
        'LabelVectComputRem
        '
        Me.LabelVectComputRem.AutoSize = True
        Me.LabelVectComputRem.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelVectComputRem.Location = New System.Drawing.Point(4, 208)
        Me.LabelVectComputRem.Name = "LabelVectComputRem"
        Me.LabelVectComputRem.Size = New System.Drawing.Size(101, 12)
        Me.LabelVectComputRem.TabIndex = 150
        Me.LabelVectComputRem.Text = "矢量变换参考长度"
        Me.LabelVectComputRem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_NX12_CDF
        '
        Me.Label_NX12_CDF.AutoSize = True
        Me.Label_NX12_CDF.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_NX12_CDF.Location = New System.Drawing.Point(4, 520)
        Me.Label_NX12_CDF.Name = "Label_NX12_CDF"
        Me.Label_NX12_CDF.Size = New System.Drawing.Size(113, 12)
        Me.Label_NX12_CDF.TabIndex = 156
        Me.Label_NX12_CDF.Text = "使用NX12格式调色板"
        '
        'Label_UG18_CDF
        '
        Me.Label_UG18_CDF.AutoSize = True
        Me.Label_UG18_CDF.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_UG18_CDF.Location = New System.Drawing.Point(130, 520)
        Me.Label_UG18_CDF.Name = "Label_UG18_CDF"
        Me.Label_UG18_CDF.Size = New System.Drawing.Size(113, 12)
        Me.Label_UG18_CDF.TabIndex = 157
        Me.Label_UG18_CDF.Text = "使用UG18格式调色板"
        '
        'TextBoxSolidBooleanStock
        '
        Me.TextBoxSolidBooleanStock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSolidBooleanStock.Location = New System.Drawing.Point(172, 278)
        Me.TextBoxSolidBooleanStock.Name = "TextBoxSolidBooleanStock"
        Me.TextBoxSolidBooleanStock.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxSolidBooleanStock.TabIndex = 159
        Me.TextBoxSolidBooleanStock.Text = "0.5"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label31.Location = New System.Drawing.Point(4, 280)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(161, 12)
        Me.Label31.TabIndex = 158
        Me.Label31.Text = "实体布尔运算预留的重叠余量"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxSinkTextBooleanAtOnce
        '
        Me.CheckBoxSinkTextBooleanAtOnce.AutoSize = True
        Me.CheckBoxSinkTextBooleanAtOnce.Checked = True
        Me.CheckBoxSinkTextBooleanAtOnce.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSinkTextBooleanAtOnce.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSinkTextBooleanAtOnce.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxSinkTextBooleanAtOnce.Location = New System.Drawing.Point(4, 304)
        Me.CheckBoxSinkTextBooleanAtOnce.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxSinkTextBooleanAtOnce.Name = "CheckBoxSinkTextBooleanAtOnce"
        Me.CheckBoxSinkTextBooleanAtOnce.Size = New System.Drawing.Size(189, 16)
        Me.CheckBoxSinkTextBooleanAtOnce.TabIndex = 160
        Me.CheckBoxSinkTextBooleanAtOnce.Text = "创建凹字实体时立即进行布尔减"
        Me.CheckBoxSinkTextBooleanAtOnce.UseVisualStyleBackColor = True
        '
        'FormSetup_Public
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(602, 567)
        Me.Controls.Add(Me.CheckBoxSinkTextBooleanAtOnce)
        Me.Controls.Add(Me.TextBoxSolidBooleanStock)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label_UG18_CDF)
        Me.Controls.Add(Me.Label_NX12_CDF)
        Me.Controls.Add(Me.TextBoxPointDriveNum)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBoxStringCurveRad)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBoxVectComputLegnth)
        Me.Controls.Add(Me.LabelVectComputRem)
        Me.Controls.Add(Me.TextBoxTotalAngleDecimalNum)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxRotAngleDecimalNum)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBoxCAM_Setup)
        Me.Controls.Add(Me.TextBoxScreenSize)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboxSplineType)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.TextBoxShowTime)
        Me.Controls.Add(Me.CheckBoxShowTempMessage)
        Me.Controls.Add(Me.TextBoxOverlapNum)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.CheckBoxAutoFitHilightObj)
        Me.Controls.Add(Me.CheckBoxRotateView)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.ComboBox_SplitterWidth)
        Me.Controls.Add(Me.CheckBox_ShowTextCenTrack)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.CheckBoxCreateToolAxis)
        Me.Controls.Add(Me.ChkAutoSaveSourcefile)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.CheckBoxShowMsgBox)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSetup_Public"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "全局设置 - 不随模板文件保存"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.FlowLayoutPanel6.ResumeLayout(False)
        Me.FlowLayoutPanel6.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.FlowLayoutPanel5.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBoxCAM_Setup.ResumeLayout(False)
        Me.GroupBoxCAM_Setup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
