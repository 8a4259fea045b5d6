Partial Class FormVentLine
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormVentLine))
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BtnNewHole = New System.Windows.Forms.Button()
        Me.BtnUpd_AddMark = New System.Windows.Forms.Button()
        Me.BtnSelectHole = New System.Windows.Forms.Button()
        Me.ImageListBtn = New System.Windows.Forms.ImageList(Me.components)
        Me.FlowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBoxHoleNum = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LabelHoleStAngle = New System.Windows.Forms.Label()
        Me.TextBoxZeroAngleDefine = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.LabelSpliter = New System.Windows.Forms.Label()
        Me.CheckBox_Hole_15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_09 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_08 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_07 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_06 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_05 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_04 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_03 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_02 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_01 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole_00 = New System.Windows.Forms.CheckBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.LabelPt_15 = New System.Windows.Forms.Label()
        Me.TextBox_15 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_15 = New System.Windows.Forms.Label()
        Me.LabelPt_14 = New System.Windows.Forms.Label()
        Me.TextBox_14 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_14 = New System.Windows.Forms.Label()
        Me.LabelPt_13 = New System.Windows.Forms.Label()
        Me.TextBox_13 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_13 = New System.Windows.Forms.Label()
        Me.LabelPt_12 = New System.Windows.Forms.Label()
        Me.TextBox_12 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_12 = New System.Windows.Forms.Label()
        Me.LabelPt_11 = New System.Windows.Forms.Label()
        Me.TextBox_11 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_11 = New System.Windows.Forms.Label()
        Me.LabelPt_10 = New System.Windows.Forms.Label()
        Me.TextBox_10 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_10 = New System.Windows.Forms.Label()
        Me.LabelPt_09 = New System.Windows.Forms.Label()
        Me.TextBox_09 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_09 = New System.Windows.Forms.Label()
        Me.LabelPt_08 = New System.Windows.Forms.Label()
        Me.TextBox_08 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_08 = New System.Windows.Forms.Label()
        Me.LabelPt_07 = New System.Windows.Forms.Label()
        Me.TextBox_07 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_07 = New System.Windows.Forms.Label()
        Me.LabelPt_06 = New System.Windows.Forms.Label()
        Me.TextBox_06 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_06 = New System.Windows.Forms.Label()
        Me.LabelPt_05 = New System.Windows.Forms.Label()
        Me.TextBox_05 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_05 = New System.Windows.Forms.Label()
        Me.LabelPt_04 = New System.Windows.Forms.Label()
        Me.TextBox_04 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_04 = New System.Windows.Forms.Label()
        Me.LabelPt_03 = New System.Windows.Forms.Label()
        Me.TextBox_03 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_03 = New System.Windows.Forms.Label()
        Me.LabelPt_02 = New System.Windows.Forms.Label()
        Me.TextBox_02 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_02 = New System.Windows.Forms.Label()
        Me.LabelPt_01 = New System.Windows.Forms.Label()
        Me.TextBox_01 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_01 = New System.Windows.Forms.Label()
        Me.LabelPt_00 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox_00 = New System.Windows.Forms.TextBox()
        Me.LabelIndex_00 = New System.Windows.Forms.Label()
        Me.BtnDeleteAirHole = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.RdbToOneLine = New System.Windows.Forms.RadioButton()
        Me.RdbSweptLine = New System.Windows.Forms.RadioButton()
        Me.BtnUpdateAirHole = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBoxHoleDia = New System.Windows.Forms.TextBox()
        Me.LabelZeroView = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnNewVentLine = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel8 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Rdb_NoHole = New System.Windows.Forms.RadioButton()
        Me.Rdb_Mid = New System.Windows.Forms.RadioButton()
        Me.Rdb_In = New System.Windows.Forms.RadioButton()
        Me.Rdb_Out = New System.Windows.Forms.RadioButton()
        Me.Rdb_In_Out = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_In_Short = New System.Windows.Forms.Label()
        Me.TextBox_In_Short = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_Out_Short = New System.Windows.Forms.Label()
        Me.TextBox_Out_Short = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label_In_Long = New System.Windows.Forms.Label()
        Me.TextBox_In_Long = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label_Out_Long = New System.Windows.Forms.Label()
        Me.TextBox_Out_Long = New System.Windows.Forms.TextBox()
        Me.BtnSelectLine = New System.Windows.Forms.Button()
        Me.BtnDeleteVentLine = New System.Windows.Forms.Button()
        Me.BtnUpdVentLine = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelLineStAngle = New System.Windows.Forms.Label()
        Me.TextBoxZeroAngleLine = New System.Windows.Forms.TextBox()
        Me.TextBoxLineNum = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxShortLineNum = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBoxDisplayBoundary = New System.Windows.Forms.CheckBox()
        Me.CheckBoxNormalAngle = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDrawAll = New System.Windows.Forms.CheckBox()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.TextBox_OffsetDist = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox_X = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox_Y = New System.Windows.Forms.TextBox()
        Me.TextBox_Z = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BtnClearBoundary = New System.Windows.Forms.Button()
        Me.BtnRemoveCurveBoundary = New System.Windows.Forms.Button()
        Me.BtnAddCurveBoundary = New System.Windows.Forms.Button()
        Me.GroupBox4.SuspendLayout()
        Me.FlowLayoutPanel7.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.FlowLayoutPanel8.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.BtnNewHole)
        Me.GroupBox4.Controls.Add(Me.BtnUpd_AddMark)
        Me.GroupBox4.Controls.Add(Me.BtnSelectHole)
        Me.GroupBox4.Controls.Add(Me.FlowLayoutPanel7)
        Me.GroupBox4.Controls.Add(Me.FlowLayoutPanel4)
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Controls.Add(Me.BtnDeleteAirHole)
        Me.GroupBox4.Controls.Add(Me.FlowLayoutPanel3)
        Me.GroupBox4.Controls.Add(Me.BtnUpdateAirHole)
        Me.GroupBox4.Location = New System.Drawing.Point(2, 136)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox4.Size = New System.Drawing.Size(296, 314)
        Me.GroupBox4.TabIndex = 111
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "排气孔设置"
        '
        'BtnNewHole
        '
        Me.BtnNewHole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNewHole.Location = New System.Drawing.Point(250, 258)
        Me.BtnNewHole.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnNewHole.Name = "BtnNewHole"
        Me.BtnNewHole.Size = New System.Drawing.Size(42, 24)
        Me.BtnNewHole.TabIndex = 149
        Me.BtnNewHole.Text = "新建"
        Me.BtnNewHole.UseVisualStyleBackColor = True
        '
        'BtnUpd_AddMark
        '
        Me.BtnUpd_AddMark.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUpd_AddMark.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnUpd_AddMark.Location = New System.Drawing.Point(156, 284)
        Me.BtnUpd_AddMark.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnUpd_AddMark.Name = "BtnUpd_AddMark"
        Me.BtnUpd_AddMark.Size = New System.Drawing.Size(90, 24)
        Me.BtnUpd_AddMark.TabIndex = 148
        Me.BtnUpd_AddMark.Text = "更新(带序号)"
        Me.BtnUpd_AddMark.UseVisualStyleBackColor = True
        '
        'BtnSelectHole
        '
        Me.BtnSelectHole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectHole.ImageIndex = 1
        Me.BtnSelectHole.ImageList = Me.ImageListBtn
        Me.BtnSelectHole.Location = New System.Drawing.Point(250, 232)
        Me.BtnSelectHole.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSelectHole.Name = "BtnSelectHole"
        Me.BtnSelectHole.Size = New System.Drawing.Size(42, 24)
        Me.BtnSelectHole.TabIndex = 147
        Me.BtnSelectHole.UseVisualStyleBackColor = True
        '
        'ImageListBtn
        '
        Me.ImageListBtn.ImageStream = CType(resources.GetObject("ImageListBtn.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListBtn.TransparentColor = System.Drawing.Color.White
        Me.ImageListBtn.Images.SetKeyName(0, "PickUp2.png")
        Me.ImageListBtn.Images.SetKeyName(1, "PickGreenBig.png")
        '
        'FlowLayoutPanel7
        '
        Me.FlowLayoutPanel7.AutoSize = True
        Me.FlowLayoutPanel7.Controls.Add(Me.Label23)
        Me.FlowLayoutPanel7.Controls.Add(Me.TextBoxHoleNum)
        Me.FlowLayoutPanel7.Location = New System.Drawing.Point(2, 286)
        Me.FlowLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        Me.FlowLayoutPanel7.Size = New System.Drawing.Size(121, 21)
        Me.FlowLayoutPanel7.TabIndex = 146
        '
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(0, 0)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 21)
        Me.Label23.TabIndex = 134
        Me.Label23.Text = "圆周等分数量"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxHoleNum
        '
        Me.TextBoxHoleNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHoleNum.Location = New System.Drawing.Point(81, 0)
        Me.TextBoxHoleNum.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TextBoxHoleNum.Name = "TextBoxHoleNum"
        Me.TextBoxHoleNum.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxHoleNum.TabIndex = 135
        Me.TextBoxHoleNum.Text = "6"
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.AutoSize = True
        Me.FlowLayoutPanel4.Controls.Add(Me.Label25)
        Me.FlowLayoutPanel4.Controls.Add(Me.LabelHoleStAngle)
        Me.FlowLayoutPanel4.Controls.Add(Me.TextBoxZeroAngleDefine)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(2, 260)
        Me.FlowLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(198, 21)
        Me.FlowLayoutPanel4.TabIndex = 139
        '
        'Label25
        '
        Me.Label25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(0, 0)
        Me.Label25.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 21)
        Me.Label25.TabIndex = 117
        Me.Label25.Text = "零点角度"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelHoleStAngle
        '
        Me.LabelHoleStAngle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelHoleStAngle.AutoSize = True
        Me.LabelHoleStAngle.Location = New System.Drawing.Point(55, 0)
        Me.LabelHoleStAngle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelHoleStAngle.Name = "LabelHoleStAngle"
        Me.LabelHoleStAngle.Size = New System.Drawing.Size(23, 21)
        Me.LabelHoleStAngle.TabIndex = 139
        Me.LabelHoleStAngle.Text = " * "
        Me.LabelHoleStAngle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxZeroAngleDefine
        '
        Me.TextBoxZeroAngleDefine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxZeroAngleDefine.Location = New System.Drawing.Point(78, 0)
        Me.TextBoxZeroAngleDefine.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxZeroAngleDefine.Name = "TextBoxZeroAngleDefine"
        Me.TextBoxZeroAngleDefine.Size = New System.Drawing.Size(120, 21)
        Me.TextBoxZeroAngleDefine.TabIndex = 138
        Me.TextBoxZeroAngleDefine.Text = "0"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.LabelSpliter)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_15)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_14)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_13)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_12)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_11)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_10)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_09)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_08)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_07)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_06)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_05)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_04)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_03)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_02)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_01)
        Me.Panel1.Controls.Add(Me.CheckBox_Hole_00)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Me.LabelPt_15)
        Me.Panel1.Controls.Add(Me.TextBox_15)
        Me.Panel1.Controls.Add(Me.LabelIndex_15)
        Me.Panel1.Controls.Add(Me.LabelPt_14)
        Me.Panel1.Controls.Add(Me.TextBox_14)
        Me.Panel1.Controls.Add(Me.LabelIndex_14)
        Me.Panel1.Controls.Add(Me.LabelPt_13)
        Me.Panel1.Controls.Add(Me.TextBox_13)
        Me.Panel1.Controls.Add(Me.LabelIndex_13)
        Me.Panel1.Controls.Add(Me.LabelPt_12)
        Me.Panel1.Controls.Add(Me.TextBox_12)
        Me.Panel1.Controls.Add(Me.LabelIndex_12)
        Me.Panel1.Controls.Add(Me.LabelPt_11)
        Me.Panel1.Controls.Add(Me.TextBox_11)
        Me.Panel1.Controls.Add(Me.LabelIndex_11)
        Me.Panel1.Controls.Add(Me.LabelPt_10)
        Me.Panel1.Controls.Add(Me.TextBox_10)
        Me.Panel1.Controls.Add(Me.LabelIndex_10)
        Me.Panel1.Controls.Add(Me.LabelPt_09)
        Me.Panel1.Controls.Add(Me.TextBox_09)
        Me.Panel1.Controls.Add(Me.LabelIndex_09)
        Me.Panel1.Controls.Add(Me.LabelPt_08)
        Me.Panel1.Controls.Add(Me.TextBox_08)
        Me.Panel1.Controls.Add(Me.LabelIndex_08)
        Me.Panel1.Controls.Add(Me.LabelPt_07)
        Me.Panel1.Controls.Add(Me.TextBox_07)
        Me.Panel1.Controls.Add(Me.LabelIndex_07)
        Me.Panel1.Controls.Add(Me.LabelPt_06)
        Me.Panel1.Controls.Add(Me.TextBox_06)
        Me.Panel1.Controls.Add(Me.LabelIndex_06)
        Me.Panel1.Controls.Add(Me.LabelPt_05)
        Me.Panel1.Controls.Add(Me.TextBox_05)
        Me.Panel1.Controls.Add(Me.LabelIndex_05)
        Me.Panel1.Controls.Add(Me.LabelPt_04)
        Me.Panel1.Controls.Add(Me.TextBox_04)
        Me.Panel1.Controls.Add(Me.LabelIndex_04)
        Me.Panel1.Controls.Add(Me.LabelPt_03)
        Me.Panel1.Controls.Add(Me.TextBox_03)
        Me.Panel1.Controls.Add(Me.LabelIndex_03)
        Me.Panel1.Controls.Add(Me.LabelPt_02)
        Me.Panel1.Controls.Add(Me.TextBox_02)
        Me.Panel1.Controls.Add(Me.LabelIndex_02)
        Me.Panel1.Controls.Add(Me.LabelPt_01)
        Me.Panel1.Controls.Add(Me.TextBox_01)
        Me.Panel1.Controls.Add(Me.LabelIndex_01)
        Me.Panel1.Controls.Add(Me.LabelPt_00)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.TextBox_00)
        Me.Panel1.Controls.Add(Me.LabelIndex_00)
        Me.Panel1.Location = New System.Drawing.Point(2, 20)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(290, 204)
        Me.Panel1.TabIndex = 144
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(236, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 196
        Me.Label15.Text = "点选"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(176, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 195
        Me.Label18.Text = "排布半径"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(148, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 194
        Me.Label19.Text = "序号"
        '
        'LabelSpliter
        '
        Me.LabelSpliter.BackColor = System.Drawing.SystemColors.WindowText
        Me.LabelSpliter.Location = New System.Drawing.Point(142, 4)
        Me.LabelSpliter.Name = "LabelSpliter"
        Me.LabelSpliter.Size = New System.Drawing.Size(1, 196)
        Me.LabelSpliter.TabIndex = 193
        Me.LabelSpliter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox_Hole_15
        '
        Me.CheckBox_Hole_15.AutoSize = True
        Me.CheckBox_Hole_15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_15.Location = New System.Drawing.Point(268, 184)
        Me.CheckBox_Hole_15.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_15.Name = "CheckBox_Hole_15"
        Me.CheckBox_Hole_15.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_15.TabIndex = 192
        Me.CheckBox_Hole_15.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_14
        '
        Me.CheckBox_Hole_14.AutoSize = True
        Me.CheckBox_Hole_14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_14.Location = New System.Drawing.Point(268, 160)
        Me.CheckBox_Hole_14.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_14.Name = "CheckBox_Hole_14"
        Me.CheckBox_Hole_14.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_14.TabIndex = 191
        Me.CheckBox_Hole_14.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_13
        '
        Me.CheckBox_Hole_13.AutoSize = True
        Me.CheckBox_Hole_13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_13.Location = New System.Drawing.Point(268, 138)
        Me.CheckBox_Hole_13.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_13.Name = "CheckBox_Hole_13"
        Me.CheckBox_Hole_13.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_13.TabIndex = 190
        Me.CheckBox_Hole_13.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_12
        '
        Me.CheckBox_Hole_12.AutoSize = True
        Me.CheckBox_Hole_12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_12.Location = New System.Drawing.Point(268, 116)
        Me.CheckBox_Hole_12.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_12.Name = "CheckBox_Hole_12"
        Me.CheckBox_Hole_12.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_12.TabIndex = 189
        Me.CheckBox_Hole_12.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_11
        '
        Me.CheckBox_Hole_11.AutoSize = True
        Me.CheckBox_Hole_11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_11.Location = New System.Drawing.Point(268, 94)
        Me.CheckBox_Hole_11.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_11.Name = "CheckBox_Hole_11"
        Me.CheckBox_Hole_11.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_11.TabIndex = 188
        Me.CheckBox_Hole_11.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_10
        '
        Me.CheckBox_Hole_10.AutoSize = True
        Me.CheckBox_Hole_10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_10.Location = New System.Drawing.Point(268, 70)
        Me.CheckBox_Hole_10.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_10.Name = "CheckBox_Hole_10"
        Me.CheckBox_Hole_10.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_10.TabIndex = 187
        Me.CheckBox_Hole_10.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_09
        '
        Me.CheckBox_Hole_09.AutoSize = True
        Me.CheckBox_Hole_09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_09.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_09.Location = New System.Drawing.Point(268, 50)
        Me.CheckBox_Hole_09.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_09.Name = "CheckBox_Hole_09"
        Me.CheckBox_Hole_09.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_09.TabIndex = 186
        Me.CheckBox_Hole_09.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_08
        '
        Me.CheckBox_Hole_08.AutoSize = True
        Me.CheckBox_Hole_08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_08.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_08.Location = New System.Drawing.Point(268, 28)
        Me.CheckBox_Hole_08.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_08.Name = "CheckBox_Hole_08"
        Me.CheckBox_Hole_08.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_08.TabIndex = 185
        Me.CheckBox_Hole_08.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_07
        '
        Me.CheckBox_Hole_07.AutoSize = True
        Me.CheckBox_Hole_07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_07.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_07.Location = New System.Drawing.Point(122, 182)
        Me.CheckBox_Hole_07.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_07.Name = "CheckBox_Hole_07"
        Me.CheckBox_Hole_07.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_07.TabIndex = 184
        Me.CheckBox_Hole_07.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_06
        '
        Me.CheckBox_Hole_06.AutoSize = True
        Me.CheckBox_Hole_06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_06.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_06.Location = New System.Drawing.Point(122, 160)
        Me.CheckBox_Hole_06.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_06.Name = "CheckBox_Hole_06"
        Me.CheckBox_Hole_06.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_06.TabIndex = 183
        Me.CheckBox_Hole_06.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_05
        '
        Me.CheckBox_Hole_05.AutoSize = True
        Me.CheckBox_Hole_05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_05.Location = New System.Drawing.Point(122, 138)
        Me.CheckBox_Hole_05.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_05.Name = "CheckBox_Hole_05"
        Me.CheckBox_Hole_05.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_05.TabIndex = 182
        Me.CheckBox_Hole_05.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_04
        '
        Me.CheckBox_Hole_04.AutoSize = True
        Me.CheckBox_Hole_04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_04.Location = New System.Drawing.Point(122, 116)
        Me.CheckBox_Hole_04.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_04.Name = "CheckBox_Hole_04"
        Me.CheckBox_Hole_04.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_04.TabIndex = 181
        Me.CheckBox_Hole_04.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_03
        '
        Me.CheckBox_Hole_03.AutoSize = True
        Me.CheckBox_Hole_03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_03.Location = New System.Drawing.Point(122, 94)
        Me.CheckBox_Hole_03.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_03.Name = "CheckBox_Hole_03"
        Me.CheckBox_Hole_03.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_03.TabIndex = 180
        Me.CheckBox_Hole_03.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_02
        '
        Me.CheckBox_Hole_02.AutoSize = True
        Me.CheckBox_Hole_02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_02.Location = New System.Drawing.Point(122, 72)
        Me.CheckBox_Hole_02.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_02.Name = "CheckBox_Hole_02"
        Me.CheckBox_Hole_02.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_02.TabIndex = 179
        Me.CheckBox_Hole_02.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_01
        '
        Me.CheckBox_Hole_01.AutoSize = True
        Me.CheckBox_Hole_01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_01.Location = New System.Drawing.Point(122, 50)
        Me.CheckBox_Hole_01.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_01.Name = "CheckBox_Hole_01"
        Me.CheckBox_Hole_01.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_01.TabIndex = 178
        Me.CheckBox_Hole_01.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole_00
        '
        Me.CheckBox_Hole_00.AutoSize = True
        Me.CheckBox_Hole_00.Checked = True
        Me.CheckBox_Hole_00.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Hole_00.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole_00.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Hole_00.Location = New System.Drawing.Point(122, 28)
        Me.CheckBox_Hole_00.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_Hole_00.Name = "CheckBox_Hole_00"
        Me.CheckBox_Hole_00.Size = New System.Drawing.Size(12, 11)
        Me.CheckBox_Hole_00.TabIndex = 177
        Me.CheckBox_Hole_00.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(90, 4)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(29, 12)
        Me.Label49.TabIndex = 176
        Me.Label49.Text = "点选"
        '
        'LabelPt_15
        '
        Me.LabelPt_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_15.Location = New System.Drawing.Point(238, 178)
        Me.LabelPt_15.Name = "LabelPt_15"
        Me.LabelPt_15.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_15.TabIndex = 175
        Me.LabelPt_15.Text = "*"
        Me.LabelPt_15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_15, "选点，获取当前排布直径")
        '
        'TextBox_15
        '
        Me.TextBox_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_15.Location = New System.Drawing.Point(176, 178)
        Me.TextBox_15.Name = "TextBox_15"
        Me.TextBox_15.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_15.TabIndex = 174
        Me.TextBox_15.Text = "0.0"
        '
        'LabelIndex_15
        '
        Me.LabelIndex_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_15.Location = New System.Drawing.Point(148, 178)
        Me.LabelIndex_15.Name = "LabelIndex_15"
        Me.LabelIndex_15.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_15.TabIndex = 173
        Me.LabelIndex_15.Text = "15"
        Me.LabelIndex_15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_15, "排布直径的序号")
        '
        'LabelPt_14
        '
        Me.LabelPt_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_14.Location = New System.Drawing.Point(238, 156)
        Me.LabelPt_14.Name = "LabelPt_14"
        Me.LabelPt_14.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_14.TabIndex = 172
        Me.LabelPt_14.Text = "*"
        Me.LabelPt_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_14, "选点，获取当前排布直径")
        '
        'TextBox_14
        '
        Me.TextBox_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_14.Location = New System.Drawing.Point(176, 156)
        Me.TextBox_14.Name = "TextBox_14"
        Me.TextBox_14.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_14.TabIndex = 171
        Me.TextBox_14.Text = "0.0"
        '
        'LabelIndex_14
        '
        Me.LabelIndex_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_14.Location = New System.Drawing.Point(148, 156)
        Me.LabelIndex_14.Name = "LabelIndex_14"
        Me.LabelIndex_14.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_14.TabIndex = 170
        Me.LabelIndex_14.Text = "14"
        Me.LabelIndex_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_14, "排布直径的序号")
        '
        'LabelPt_13
        '
        Me.LabelPt_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_13.Location = New System.Drawing.Point(238, 134)
        Me.LabelPt_13.Name = "LabelPt_13"
        Me.LabelPt_13.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_13.TabIndex = 169
        Me.LabelPt_13.Text = "*"
        Me.LabelPt_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_13, "选点，获取当前排布直径")
        '
        'TextBox_13
        '
        Me.TextBox_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_13.Location = New System.Drawing.Point(176, 134)
        Me.TextBox_13.Name = "TextBox_13"
        Me.TextBox_13.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_13.TabIndex = 168
        Me.TextBox_13.Text = "0.0"
        '
        'LabelIndex_13
        '
        Me.LabelIndex_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_13.Location = New System.Drawing.Point(148, 134)
        Me.LabelIndex_13.Name = "LabelIndex_13"
        Me.LabelIndex_13.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_13.TabIndex = 167
        Me.LabelIndex_13.Text = "13"
        Me.LabelIndex_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_13, "排布直径的序号")
        '
        'LabelPt_12
        '
        Me.LabelPt_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_12.Location = New System.Drawing.Point(238, 112)
        Me.LabelPt_12.Name = "LabelPt_12"
        Me.LabelPt_12.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_12.TabIndex = 166
        Me.LabelPt_12.Text = "*"
        Me.LabelPt_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_12, "选点，获取当前排布直径")
        '
        'TextBox_12
        '
        Me.TextBox_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_12.Location = New System.Drawing.Point(176, 112)
        Me.TextBox_12.Name = "TextBox_12"
        Me.TextBox_12.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_12.TabIndex = 165
        Me.TextBox_12.Text = "0.0"
        '
        'LabelIndex_12
        '
        Me.LabelIndex_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_12.Location = New System.Drawing.Point(148, 112)
        Me.LabelIndex_12.Name = "LabelIndex_12"
        Me.LabelIndex_12.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_12.TabIndex = 164
        Me.LabelIndex_12.Text = "12"
        Me.LabelIndex_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_12, "排布直径的序号")
        '
        'LabelPt_11
        '
        Me.LabelPt_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_11.Location = New System.Drawing.Point(238, 90)
        Me.LabelPt_11.Name = "LabelPt_11"
        Me.LabelPt_11.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_11.TabIndex = 163
        Me.LabelPt_11.Text = "*"
        Me.LabelPt_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_11, "选点，获取当前排布直径")
        '
        'TextBox_11
        '
        Me.TextBox_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_11.Location = New System.Drawing.Point(176, 90)
        Me.TextBox_11.Name = "TextBox_11"
        Me.TextBox_11.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_11.TabIndex = 162
        Me.TextBox_11.Text = "0.0"
        '
        'LabelIndex_11
        '
        Me.LabelIndex_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_11.Location = New System.Drawing.Point(148, 90)
        Me.LabelIndex_11.Name = "LabelIndex_11"
        Me.LabelIndex_11.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_11.TabIndex = 161
        Me.LabelIndex_11.Text = "11"
        Me.LabelIndex_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_11, "排布直径的序号")
        '
        'LabelPt_10
        '
        Me.LabelPt_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_10.Location = New System.Drawing.Point(238, 68)
        Me.LabelPt_10.Name = "LabelPt_10"
        Me.LabelPt_10.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_10.TabIndex = 160
        Me.LabelPt_10.Text = "*"
        Me.LabelPt_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_10, "选点，获取当前排布直径")
        '
        'TextBox_10
        '
        Me.TextBox_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_10.Location = New System.Drawing.Point(176, 68)
        Me.TextBox_10.Name = "TextBox_10"
        Me.TextBox_10.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_10.TabIndex = 159
        Me.TextBox_10.Text = "0.0"
        '
        'LabelIndex_10
        '
        Me.LabelIndex_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_10.Location = New System.Drawing.Point(148, 68)
        Me.LabelIndex_10.Name = "LabelIndex_10"
        Me.LabelIndex_10.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_10.TabIndex = 158
        Me.LabelIndex_10.Text = "10"
        Me.LabelIndex_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_10, "排布直径的序号")
        '
        'LabelPt_09
        '
        Me.LabelPt_09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_09.Location = New System.Drawing.Point(238, 46)
        Me.LabelPt_09.Name = "LabelPt_09"
        Me.LabelPt_09.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_09.TabIndex = 157
        Me.LabelPt_09.Text = "*"
        Me.LabelPt_09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_09, "选点，获取当前排布直径")
        '
        'TextBox_09
        '
        Me.TextBox_09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_09.Location = New System.Drawing.Point(176, 46)
        Me.TextBox_09.Name = "TextBox_09"
        Me.TextBox_09.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_09.TabIndex = 156
        Me.TextBox_09.Text = "0.0"
        '
        'LabelIndex_09
        '
        Me.LabelIndex_09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_09.Location = New System.Drawing.Point(148, 46)
        Me.LabelIndex_09.Name = "LabelIndex_09"
        Me.LabelIndex_09.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_09.TabIndex = 155
        Me.LabelIndex_09.Text = "09"
        Me.LabelIndex_09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_09, "排布直径的序号")
        '
        'LabelPt_08
        '
        Me.LabelPt_08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_08.Location = New System.Drawing.Point(238, 24)
        Me.LabelPt_08.Name = "LabelPt_08"
        Me.LabelPt_08.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_08.TabIndex = 154
        Me.LabelPt_08.Text = "*"
        Me.LabelPt_08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_08, "选点，获取当前排布直径")
        '
        'TextBox_08
        '
        Me.TextBox_08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_08.Location = New System.Drawing.Point(176, 24)
        Me.TextBox_08.Name = "TextBox_08"
        Me.TextBox_08.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_08.TabIndex = 153
        Me.TextBox_08.Text = "0.0"
        '
        'LabelIndex_08
        '
        Me.LabelIndex_08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_08.Location = New System.Drawing.Point(148, 24)
        Me.LabelIndex_08.Name = "LabelIndex_08"
        Me.LabelIndex_08.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_08.TabIndex = 152
        Me.LabelIndex_08.Text = "08"
        Me.LabelIndex_08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_08, "排布直径的序号")
        '
        'LabelPt_07
        '
        Me.LabelPt_07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_07.Location = New System.Drawing.Point(92, 178)
        Me.LabelPt_07.Name = "LabelPt_07"
        Me.LabelPt_07.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_07.TabIndex = 151
        Me.LabelPt_07.Text = "*"
        Me.LabelPt_07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_07, "选点，获取当前排布直径")
        '
        'TextBox_07
        '
        Me.TextBox_07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_07.Location = New System.Drawing.Point(30, 178)
        Me.TextBox_07.Name = "TextBox_07"
        Me.TextBox_07.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_07.TabIndex = 150
        Me.TextBox_07.Text = "0.0"
        '
        'LabelIndex_07
        '
        Me.LabelIndex_07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_07.Location = New System.Drawing.Point(2, 178)
        Me.LabelIndex_07.Name = "LabelIndex_07"
        Me.LabelIndex_07.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_07.TabIndex = 149
        Me.LabelIndex_07.Text = "07"
        Me.LabelIndex_07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_07, "排布直径的序号")
        '
        'LabelPt_06
        '
        Me.LabelPt_06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_06.Location = New System.Drawing.Point(92, 156)
        Me.LabelPt_06.Name = "LabelPt_06"
        Me.LabelPt_06.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_06.TabIndex = 148
        Me.LabelPt_06.Text = "*"
        Me.LabelPt_06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_06, "选点，获取当前排布直径")
        '
        'TextBox_06
        '
        Me.TextBox_06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_06.Location = New System.Drawing.Point(30, 156)
        Me.TextBox_06.Name = "TextBox_06"
        Me.TextBox_06.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_06.TabIndex = 147
        Me.TextBox_06.Text = "0.0"
        '
        'LabelIndex_06
        '
        Me.LabelIndex_06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_06.Location = New System.Drawing.Point(2, 156)
        Me.LabelIndex_06.Name = "LabelIndex_06"
        Me.LabelIndex_06.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_06.TabIndex = 146
        Me.LabelIndex_06.Text = "06"
        Me.LabelIndex_06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_06, "排布直径的序号")
        '
        'LabelPt_05
        '
        Me.LabelPt_05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_05.Location = New System.Drawing.Point(92, 134)
        Me.LabelPt_05.Name = "LabelPt_05"
        Me.LabelPt_05.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_05.TabIndex = 145
        Me.LabelPt_05.Text = "*"
        Me.LabelPt_05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_05, "选点，获取当前排布直径")
        '
        'TextBox_05
        '
        Me.TextBox_05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_05.Location = New System.Drawing.Point(30, 134)
        Me.TextBox_05.Name = "TextBox_05"
        Me.TextBox_05.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_05.TabIndex = 144
        Me.TextBox_05.Text = "0.0"
        '
        'LabelIndex_05
        '
        Me.LabelIndex_05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_05.Location = New System.Drawing.Point(2, 134)
        Me.LabelIndex_05.Name = "LabelIndex_05"
        Me.LabelIndex_05.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_05.TabIndex = 143
        Me.LabelIndex_05.Text = "05"
        Me.LabelIndex_05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_05, "排布直径的序号")
        '
        'LabelPt_04
        '
        Me.LabelPt_04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_04.Location = New System.Drawing.Point(92, 112)
        Me.LabelPt_04.Name = "LabelPt_04"
        Me.LabelPt_04.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_04.TabIndex = 142
        Me.LabelPt_04.Text = "*"
        Me.LabelPt_04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_04, "选点，获取当前排布直径")
        '
        'TextBox_04
        '
        Me.TextBox_04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_04.Location = New System.Drawing.Point(30, 112)
        Me.TextBox_04.Name = "TextBox_04"
        Me.TextBox_04.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_04.TabIndex = 141
        Me.TextBox_04.Text = "0.0"
        '
        'LabelIndex_04
        '
        Me.LabelIndex_04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_04.Location = New System.Drawing.Point(2, 112)
        Me.LabelIndex_04.Name = "LabelIndex_04"
        Me.LabelIndex_04.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_04.TabIndex = 140
        Me.LabelIndex_04.Text = "04"
        Me.LabelIndex_04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_04, "排布直径的序号")
        '
        'LabelPt_03
        '
        Me.LabelPt_03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_03.Location = New System.Drawing.Point(92, 90)
        Me.LabelPt_03.Name = "LabelPt_03"
        Me.LabelPt_03.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_03.TabIndex = 139
        Me.LabelPt_03.Text = "*"
        Me.LabelPt_03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_03, "选点，获取当前排布直径")
        '
        'TextBox_03
        '
        Me.TextBox_03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_03.Location = New System.Drawing.Point(30, 90)
        Me.TextBox_03.Name = "TextBox_03"
        Me.TextBox_03.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_03.TabIndex = 138
        Me.TextBox_03.Text = "0.0"
        '
        'LabelIndex_03
        '
        Me.LabelIndex_03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_03.Location = New System.Drawing.Point(2, 90)
        Me.LabelIndex_03.Name = "LabelIndex_03"
        Me.LabelIndex_03.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_03.TabIndex = 137
        Me.LabelIndex_03.Text = "03"
        Me.LabelIndex_03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_03, "排布直径的序号")
        '
        'LabelPt_02
        '
        Me.LabelPt_02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_02.Location = New System.Drawing.Point(92, 68)
        Me.LabelPt_02.Name = "LabelPt_02"
        Me.LabelPt_02.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_02.TabIndex = 136
        Me.LabelPt_02.Text = "*"
        Me.LabelPt_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_02, "选点，获取当前排布直径")
        '
        'TextBox_02
        '
        Me.TextBox_02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_02.Location = New System.Drawing.Point(30, 68)
        Me.TextBox_02.Name = "TextBox_02"
        Me.TextBox_02.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_02.TabIndex = 135
        Me.TextBox_02.Text = "0.0"
        '
        'LabelIndex_02
        '
        Me.LabelIndex_02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_02.Location = New System.Drawing.Point(2, 68)
        Me.LabelIndex_02.Name = "LabelIndex_02"
        Me.LabelIndex_02.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_02.TabIndex = 134
        Me.LabelIndex_02.Text = "02"
        Me.LabelIndex_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_02, "排布直径的序号")
        '
        'LabelPt_01
        '
        Me.LabelPt_01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_01.Location = New System.Drawing.Point(92, 46)
        Me.LabelPt_01.Name = "LabelPt_01"
        Me.LabelPt_01.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_01.TabIndex = 133
        Me.LabelPt_01.Text = "*"
        Me.LabelPt_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_01, "选点，获取当前排布直径")
        '
        'TextBox_01
        '
        Me.TextBox_01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_01.Location = New System.Drawing.Point(30, 46)
        Me.TextBox_01.Name = "TextBox_01"
        Me.TextBox_01.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_01.TabIndex = 132
        Me.TextBox_01.Text = "0.0"
        '
        'LabelIndex_01
        '
        Me.LabelIndex_01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_01.Location = New System.Drawing.Point(2, 46)
        Me.LabelIndex_01.Name = "LabelIndex_01"
        Me.LabelIndex_01.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_01.TabIndex = 131
        Me.LabelIndex_01.Text = "01"
        Me.LabelIndex_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_01, "排布直径的序号")
        '
        'LabelPt_00
        '
        Me.LabelPt_00.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPt_00.Location = New System.Drawing.Point(92, 24)
        Me.LabelPt_00.Name = "LabelPt_00"
        Me.LabelPt_00.Size = New System.Drawing.Size(24, 21)
        Me.LabelPt_00.TabIndex = 130
        Me.LabelPt_00.Text = "*"
        Me.LabelPt_00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPt_00, "选点，获取当前排布直径")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(30, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 129
        Me.Label12.Text = "排布半径"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(2, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 128
        Me.Label11.Text = "序号"
        '
        'TextBox_00
        '
        Me.TextBox_00.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_00.Location = New System.Drawing.Point(30, 24)
        Me.TextBox_00.Name = "TextBox_00"
        Me.TextBox_00.Size = New System.Drawing.Size(60, 21)
        Me.TextBox_00.TabIndex = 128
        Me.TextBox_00.Text = "400"
        '
        'LabelIndex_00
        '
        Me.LabelIndex_00.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelIndex_00.Location = New System.Drawing.Point(2, 24)
        Me.LabelIndex_00.Name = "LabelIndex_00"
        Me.LabelIndex_00.Size = New System.Drawing.Size(26, 21)
        Me.LabelIndex_00.TabIndex = 127
        Me.LabelIndex_00.Text = "00"
        Me.LabelIndex_00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelIndex_00, "排布直径的序号")
        '
        'BtnDeleteAirHole
        '
        Me.BtnDeleteAirHole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDeleteAirHole.Location = New System.Drawing.Point(204, 258)
        Me.BtnDeleteAirHole.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnDeleteAirHole.Name = "BtnDeleteAirHole"
        Me.BtnDeleteAirHole.Size = New System.Drawing.Size(42, 24)
        Me.BtnDeleteAirHole.TabIndex = 140
        Me.BtnDeleteAirHole.Text = "删除"
        Me.BtnDeleteAirHole.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.AutoSize = True
        Me.FlowLayoutPanel3.Controls.Add(Me.Label17)
        Me.FlowLayoutPanel3.Controls.Add(Me.RdbToOneLine)
        Me.FlowLayoutPanel3.Controls.Add(Me.RdbSweptLine)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(2, 232)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(207, 22)
        Me.FlowLayoutPanel3.TabIndex = 124
        '
        'Label17
        '
        Me.Label17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 20)
        Me.Label17.TabIndex = 117
        Me.Label17.Text = "排列方式"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbToOneLine
        '
        Me.RdbToOneLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbToOneLine.AutoSize = True
        Me.RdbToOneLine.Checked = True
        Me.RdbToOneLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbToOneLine.Location = New System.Drawing.Point(59, 2)
        Me.RdbToOneLine.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbToOneLine.Name = "RdbToOneLine"
        Me.RdbToOneLine.Size = New System.Drawing.Size(70, 16)
        Me.RdbToOneLine.TabIndex = 115
        Me.RdbToOneLine.TabStop = True
        Me.RdbToOneLine.Text = "排成一行"
        Me.RdbToOneLine.UseVisualStyleBackColor = True
        '
        'RdbSweptLine
        '
        Me.RdbSweptLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbSweptLine.AutoSize = True
        Me.RdbSweptLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbSweptLine.Location = New System.Drawing.Point(133, 0)
        Me.RdbSweptLine.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.RdbSweptLine.Name = "RdbSweptLine"
        Me.RdbSweptLine.Size = New System.Drawing.Size(70, 20)
        Me.RdbSweptLine.TabIndex = 116
        Me.RdbSweptLine.Text = "交错排布"
        Me.RdbSweptLine.UseVisualStyleBackColor = True
        '
        'BtnUpdateAirHole
        '
        Me.BtnUpdateAirHole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUpdateAirHole.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnUpdateAirHole.Location = New System.Drawing.Point(250, 284)
        Me.BtnUpdateAirHole.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnUpdateAirHole.Name = "BtnUpdateAirHole"
        Me.BtnUpdateAirHole.Size = New System.Drawing.Size(42, 24)
        Me.BtnUpdateAirHole.TabIndex = 138
        Me.BtnUpdateAirHole.Text = "更新"
        Me.BtnUpdateAirHole.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(4, 68)
        Me.Label24.Margin = New System.Windows.Forms.Padding(6, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 12)
        Me.Label24.TabIndex = 136
        Me.Label24.Text = "排气孔直径"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxHoleDia
        '
        Me.TextBoxHoleDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHoleDia.Location = New System.Drawing.Point(74, 66)
        Me.TextBoxHoleDia.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TextBoxHoleDia.Name = "TextBoxHoleDia"
        Me.TextBoxHoleDia.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxHoleDia.TabIndex = 137
        Me.TextBoxHoleDia.Text = "2"
        '
        'LabelZeroView
        '
        Me.LabelZeroView.BackColor = System.Drawing.Color.Transparent
        Me.LabelZeroView.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelZeroView.ImageIndex = 0
        Me.LabelZeroView.ImageList = Me.ImageList1
        Me.LabelZeroView.Location = New System.Drawing.Point(268, 44)
        Me.LabelZeroView.Name = "LabelZeroView"
        Me.LabelZeroView.Size = New System.Drawing.Size(22, 22)
        Me.LabelZeroView.TabIndex = 144
        Me.ToolTip1.SetToolTip(Me.LabelZeroView, "将视图摆放到零点位置")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "零点视图.png")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnNewVentLine)
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel8)
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel5)
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.BtnSelectLine)
        Me.GroupBox1.Controls.Add(Me.BtnDeleteVentLine)
        Me.GroupBox1.Controls.Add(Me.BtnUpdVentLine)
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel2)
        Me.GroupBox1.Controls.Add(Me.TextBoxLineNum)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel6)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 460)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Size = New System.Drawing.Size(296, 174)
        Me.GroupBox1.TabIndex = 143
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "排气线设置"
        '
        'BtnNewVentLine
        '
        Me.BtnNewVentLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNewVentLine.Location = New System.Drawing.Point(250, 56)
        Me.BtnNewVentLine.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnNewVentLine.Name = "BtnNewVentLine"
        Me.BtnNewVentLine.Size = New System.Drawing.Size(42, 24)
        Me.BtnNewVentLine.TabIndex = 156
        Me.BtnNewVentLine.Text = "新建"
        Me.BtnNewVentLine.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel8
        '
        Me.FlowLayoutPanel8.AutoSize = True
        Me.FlowLayoutPanel8.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel8.Controls.Add(Me.Rdb_NoHole)
        Me.FlowLayoutPanel8.Controls.Add(Me.Rdb_Mid)
        Me.FlowLayoutPanel8.Controls.Add(Me.Rdb_In)
        Me.FlowLayoutPanel8.Controls.Add(Me.Rdb_Out)
        Me.FlowLayoutPanel8.Controls.Add(Me.Rdb_In_Out)
        Me.FlowLayoutPanel8.Location = New System.Drawing.Point(2, 150)
        Me.FlowLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel8.Name = "FlowLayoutPanel8"
        Me.FlowLayoutPanel8.Size = New System.Drawing.Size(281, 16)
        Me.FlowLayoutPanel8.TabIndex = 155
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 16)
        Me.Label2.TabIndex = 137
        Me.Label2.Text = "排气孔"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Rdb_NoHole
        '
        Me.Rdb_NoHole.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Rdb_NoHole.AutoSize = True
        Me.Rdb_NoHole.Checked = True
        Me.Rdb_NoHole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_NoHole.Location = New System.Drawing.Point(47, 0)
        Me.Rdb_NoHole.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_NoHole.Name = "Rdb_NoHole"
        Me.Rdb_NoHole.Size = New System.Drawing.Size(34, 16)
        Me.Rdb_NoHole.TabIndex = 117
        Me.Rdb_NoHole.TabStop = True
        Me.Rdb_NoHole.Text = "无"
        Me.Rdb_NoHole.UseVisualStyleBackColor = True
        '
        'Rdb_Mid
        '
        Me.Rdb_Mid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Rdb_Mid.AutoSize = True
        Me.Rdb_Mid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_Mid.Location = New System.Drawing.Point(85, 0)
        Me.Rdb_Mid.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_Mid.Name = "Rdb_Mid"
        Me.Rdb_Mid.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_Mid.TabIndex = 118
        Me.Rdb_Mid.Text = "中部"
        Me.Rdb_Mid.UseVisualStyleBackColor = True
        '
        'Rdb_In
        '
        Me.Rdb_In.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Rdb_In.AutoSize = True
        Me.Rdb_In.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_In.Location = New System.Drawing.Point(135, 0)
        Me.Rdb_In.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_In.Name = "Rdb_In"
        Me.Rdb_In.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_In.TabIndex = 119
        Me.Rdb_In.Text = "里端"
        Me.Rdb_In.UseVisualStyleBackColor = True
        '
        'Rdb_Out
        '
        Me.Rdb_Out.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Rdb_Out.AutoSize = True
        Me.Rdb_Out.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_Out.Location = New System.Drawing.Point(185, 0)
        Me.Rdb_Out.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_Out.Name = "Rdb_Out"
        Me.Rdb_Out.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_Out.TabIndex = 120
        Me.Rdb_Out.Text = "外端"
        Me.Rdb_Out.UseVisualStyleBackColor = True
        '
        'Rdb_In_Out
        '
        Me.Rdb_In_Out.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Rdb_In_Out.AutoSize = True
        Me.Rdb_In_Out.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_In_Out.Location = New System.Drawing.Point(235, 0)
        Me.Rdb_In_Out.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_In_Out.Name = "Rdb_In_Out"
        Me.Rdb_In_Out.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_In_Out.TabIndex = 121
        Me.Rdb_In_Out.Text = "两端"
        Me.Rdb_In_Out.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.AutoSize = True
        Me.FlowLayoutPanel5.Controls.Add(Me.Label6)
        Me.FlowLayoutPanel5.Controls.Add(Me.Label4)
        Me.FlowLayoutPanel5.Controls.Add(Me.Label_In_Short)
        Me.FlowLayoutPanel5.Controls.Add(Me.TextBox_In_Short)
        Me.FlowLayoutPanel5.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel5.Controls.Add(Me.Label_Out_Short)
        Me.FlowLayoutPanel5.Controls.Add(Me.TextBox_Out_Short)
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(2, 66)
        Me.FlowLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(235, 21)
        Me.FlowLayoutPanel5.TabIndex = 155
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(0, 4)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 144
        Me.Label6.Text = "短线半径"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(55, 4)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 146
        Me.Label4.Text = "内"
        '
        'Label_In_Short
        '
        Me.Label_In_Short.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_In_Short.AutoSize = True
        Me.Label_In_Short.Location = New System.Drawing.Point(72, 4)
        Me.Label_In_Short.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_In_Short.Name = "Label_In_Short"
        Me.Label_In_Short.Size = New System.Drawing.Size(23, 12)
        Me.Label_In_Short.TabIndex = 151
        Me.Label_In_Short.Text = " * "
        Me.Label_In_Short.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox_In_Short
        '
        Me.TextBox_In_Short.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBox_In_Short.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_In_Short.Location = New System.Drawing.Point(95, 0)
        Me.TextBox_In_Short.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_In_Short.Name = "TextBox_In_Short"
        Me.TextBox_In_Short.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_In_Short.TabIndex = 145
        Me.TextBox_In_Short.Text = "240"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(149, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 148
        Me.Label1.Text = "外"
        '
        'Label_Out_Short
        '
        Me.Label_Out_Short.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_Out_Short.AutoSize = True
        Me.Label_Out_Short.Location = New System.Drawing.Point(166, 4)
        Me.Label_Out_Short.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_Out_Short.Name = "Label_Out_Short"
        Me.Label_Out_Short.Size = New System.Drawing.Size(23, 12)
        Me.Label_Out_Short.TabIndex = 152
        Me.Label_Out_Short.Text = " * "
        Me.Label_Out_Short.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox_Out_Short
        '
        Me.TextBox_Out_Short.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBox_Out_Short.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Out_Short.Location = New System.Drawing.Point(189, 0)
        Me.TextBox_Out_Short.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_Out_Short.Name = "TextBox_Out_Short"
        Me.TextBox_Out_Short.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_Out_Short.TabIndex = 147
        Me.TextBox_Out_Short.Text = "280"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.Label9)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label7)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label_In_Long)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_In_Long)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label8)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label_Out_Long)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_Out_Long)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 44)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(235, 21)
        Me.FlowLayoutPanel1.TabIndex = 155
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(0, 4)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 127
        Me.Label9.Text = "长线半径"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(55, 4)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 131
        Me.Label7.Text = "内"
        '
        'Label_In_Long
        '
        Me.Label_In_Long.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_In_Long.AutoSize = True
        Me.Label_In_Long.Location = New System.Drawing.Point(72, 4)
        Me.Label_In_Long.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_In_Long.Name = "Label_In_Long"
        Me.Label_In_Long.Size = New System.Drawing.Size(23, 12)
        Me.Label_In_Long.TabIndex = 150
        Me.Label_In_Long.Text = " * "
        Me.Label_In_Long.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox_In_Long
        '
        Me.TextBox_In_Long.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBox_In_Long.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_In_Long.Location = New System.Drawing.Point(95, 0)
        Me.TextBox_In_Long.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_In_Long.Name = "TextBox_In_Long"
        Me.TextBox_In_Long.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_In_Long.TabIndex = 128
        Me.TextBox_In_Long.Text = "240"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(149, 4)
        Me.Label8.Margin = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 12)
        Me.Label8.TabIndex = 129
        Me.Label8.Text = "外"
        '
        'Label_Out_Long
        '
        Me.Label_Out_Long.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_Out_Long.AutoSize = True
        Me.Label_Out_Long.Location = New System.Drawing.Point(166, 4)
        Me.Label_Out_Long.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_Out_Long.Name = "Label_Out_Long"
        Me.Label_Out_Long.Size = New System.Drawing.Size(23, 12)
        Me.Label_Out_Long.TabIndex = 151
        Me.Label_Out_Long.Text = " * "
        Me.Label_Out_Long.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox_Out_Long
        '
        Me.TextBox_Out_Long.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBox_Out_Long.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Out_Long.Location = New System.Drawing.Point(189, 0)
        Me.TextBox_Out_Long.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_Out_Long.Name = "TextBox_Out_Long"
        Me.TextBox_Out_Long.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_Out_Long.TabIndex = 130
        Me.TextBox_Out_Long.Text = "360"
        '
        'BtnSelectLine
        '
        Me.BtnSelectLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectLine.ImageIndex = 1
        Me.BtnSelectLine.ImageList = Me.ImageListBtn
        Me.BtnSelectLine.Location = New System.Drawing.Point(250, 20)
        Me.BtnSelectLine.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSelectLine.Name = "BtnSelectLine"
        Me.BtnSelectLine.Size = New System.Drawing.Size(42, 24)
        Me.BtnSelectLine.TabIndex = 149
        Me.BtnSelectLine.UseVisualStyleBackColor = True
        '
        'BtnDeleteVentLine
        '
        Me.BtnDeleteVentLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDeleteVentLine.Location = New System.Drawing.Point(250, 118)
        Me.BtnDeleteVentLine.Name = "BtnDeleteVentLine"
        Me.BtnDeleteVentLine.Size = New System.Drawing.Size(42, 24)
        Me.BtnDeleteVentLine.TabIndex = 140
        Me.BtnDeleteVentLine.Text = "删除"
        Me.BtnDeleteVentLine.UseVisualStyleBackColor = True
        '
        'BtnUpdVentLine
        '
        Me.BtnUpdVentLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUpdVentLine.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnUpdVentLine.Location = New System.Drawing.Point(250, 82)
        Me.BtnUpdVentLine.Name = "BtnUpdVentLine"
        Me.BtnUpdVentLine.Size = New System.Drawing.Size(42, 24)
        Me.BtnUpdVentLine.TabIndex = 138
        Me.BtnUpdVentLine.Text = "更新"
        Me.BtnUpdVentLine.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel2.Controls.Add(Me.LabelLineStAngle)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxZeroAngleLine)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(2, 94)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(202, 21)
        Me.FlowLayoutPanel2.TabIndex = 139
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 21)
        Me.Label3.TabIndex = 117
        Me.Label3.Text = "零点角度"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLineStAngle
        '
        Me.LabelLineStAngle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLineStAngle.AutoSize = True
        Me.LabelLineStAngle.Location = New System.Drawing.Point(57, 0)
        Me.LabelLineStAngle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLineStAngle.Name = "LabelLineStAngle"
        Me.LabelLineStAngle.Size = New System.Drawing.Size(23, 21)
        Me.LabelLineStAngle.TabIndex = 139
        Me.LabelLineStAngle.Text = " * "
        Me.LabelLineStAngle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxZeroAngleLine
        '
        Me.TextBoxZeroAngleLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxZeroAngleLine.Location = New System.Drawing.Point(82, 0)
        Me.TextBoxZeroAngleLine.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TextBoxZeroAngleLine.Name = "TextBoxZeroAngleLine"
        Me.TextBoxZeroAngleLine.Size = New System.Drawing.Size(120, 21)
        Me.TextBoxZeroAngleLine.TabIndex = 138
        Me.TextBoxZeroAngleLine.Text = "0"
        '
        'TextBoxLineNum
        '
        Me.TextBoxLineNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLineNum.Location = New System.Drawing.Point(84, 116)
        Me.TextBoxLineNum.Name = "TextBoxLineNum"
        Me.TextBoxLineNum.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxLineNum.TabIndex = 135
        Me.TextBoxLineNum.Text = "6"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(2, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 134
        Me.Label5.Text = "圆周等分数"
        '
        'FlowLayoutPanel6
        '
        Me.FlowLayoutPanel6.AutoSize = True
        Me.FlowLayoutPanel6.Controls.Add(Me.Label10)
        Me.FlowLayoutPanel6.Controls.Add(Me.TextBoxShortLineNum)
        Me.FlowLayoutPanel6.Location = New System.Drawing.Point(2, 20)
        Me.FlowLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel6.Size = New System.Drawing.Size(231, 21)
        Me.FlowLayoutPanel6.TabIndex = 124
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(191, 21)
        Me.Label10.TabIndex = 117
        Me.Label10.Text = "排列方式：1条长线 + N条短线，N="
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxShortLineNum
        '
        Me.TextBoxShortLineNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShortLineNum.Location = New System.Drawing.Point(194, 0)
        Me.TextBoxShortLineNum.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TextBoxShortLineNum.Name = "TextBoxShortLineNum"
        Me.TextBoxShortLineNum.Size = New System.Drawing.Size(37, 21)
        Me.TextBoxShortLineNum.TabIndex = 131
        Me.TextBoxShortLineNum.Text = "2"
        '
        'CheckBoxDisplayBoundary
        '
        Me.CheckBoxDisplayBoundary.AutoSize = True
        Me.CheckBoxDisplayBoundary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxDisplayBoundary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxDisplayBoundary.Location = New System.Drawing.Point(190, 98)
        Me.CheckBoxDisplayBoundary.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxDisplayBoundary.Name = "CheckBoxDisplayBoundary"
        Me.CheckBoxDisplayBoundary.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxDisplayBoundary.TabIndex = 179
        Me.CheckBoxDisplayBoundary.Text = "亮显"
        Me.ToolTip1.SetToolTip(Me.CheckBoxDisplayBoundary, "打开或关闭非参数文字的边界曲线")
        Me.CheckBoxDisplayBoundary.UseVisualStyleBackColor = True
        '
        'CheckBoxNormalAngle
        '
        Me.CheckBoxNormalAngle.AutoSize = True
        Me.CheckBoxNormalAngle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxNormalAngle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxNormalAngle.Location = New System.Drawing.Point(116, 44)
        Me.CheckBoxNormalAngle.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxNormalAngle.Name = "CheckBoxNormalAngle"
        Me.CheckBoxNormalAngle.Size = New System.Drawing.Size(117, 16)
        Me.CheckBoxNormalAngle.TabIndex = 180
        Me.CheckBoxNormalAngle.Text = "使用法向避让距离"
        Me.ToolTip1.SetToolTip(Me.CheckBoxNormalAngle, "避让距离按照曲面上的实际距离来计算")
        Me.CheckBoxNormalAngle.UseVisualStyleBackColor = True
        '
        'CheckBoxDrawAll
        '
        Me.CheckBoxDrawAll.AutoSize = True
        Me.CheckBoxDrawAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxDrawAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxDrawAll.Location = New System.Drawing.Point(116, 68)
        Me.CheckBoxDrawAll.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxDrawAll.Name = "CheckBoxDrawAll"
        Me.CheckBoxDrawAll.Size = New System.Drawing.Size(129, 16)
        Me.CheckBoxDrawAll.TabIndex = 181
        Me.CheckBoxDrawAll.Text = "全部绘制，不作避让"
        Me.ToolTip1.SetToolTip(Me.CheckBoxDrawAll, "绘制完整的气线或气孔，不做任何避让")
        Me.CheckBoxDrawAll.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBack.Location = New System.Drawing.Point(248, 94)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(42, 24)
        Me.BtnBack.TabIndex = 145
        Me.BtnBack.Text = "返回"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'TextBox_OffsetDist
        '
        Me.TextBox_OffsetDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_OffsetDist.Location = New System.Drawing.Point(74, 42)
        Me.TextBox_OffsetDist.Name = "TextBox_OffsetDist"
        Me.TextBox_OffsetDist.Size = New System.Drawing.Size(36, 21)
        Me.TextBox_OffsetDist.TabIndex = 147
        Me.TextBox_OffsetDist.Text = "2"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 44)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 146
        Me.Label14.Text = "避让距离"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_X
        '
        Me.TextBox_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_X.Location = New System.Drawing.Point(100, 16)
        Me.TextBox_X.Name = "TextBox_X"
        Me.TextBox_X.Size = New System.Drawing.Size(62, 21)
        Me.TextBox_X.TabIndex = 151
        Me.TextBox_X.Text = "0.0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(4, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 12)
        Me.Label16.TabIndex = 150
        Me.Label16.Text = "排布原点 (XYZ)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Y
        '
        Me.TextBox_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Y.Location = New System.Drawing.Point(164, 16)
        Me.TextBox_Y.Name = "TextBox_Y"
        Me.TextBox_Y.Size = New System.Drawing.Size(62, 21)
        Me.TextBox_Y.TabIndex = 152
        Me.TextBox_Y.Text = "0.0"
        '
        'TextBox_Z
        '
        Me.TextBox_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Z.Location = New System.Drawing.Point(228, 16)
        Me.TextBox_Z.Name = "TextBox_Z"
        Me.TextBox_Z.Size = New System.Drawing.Size(62, 21)
        Me.TextBox_Z.TabIndex = 153
        Me.TextBox_Z.Text = "0.0"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.CheckBoxDrawAll)
        Me.GroupBox2.Controls.Add(Me.CheckBoxNormalAngle)
        Me.GroupBox2.Controls.Add(Me.CheckBoxDisplayBoundary)
        Me.GroupBox2.Controls.Add(Me.BtnClearBoundary)
        Me.GroupBox2.Controls.Add(Me.BtnRemoveCurveBoundary)
        Me.GroupBox2.Controls.Add(Me.BtnAddCurveBoundary)
        Me.GroupBox2.Controls.Add(Me.LabelZeroView)
        Me.GroupBox2.Controls.Add(Me.BtnBack)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.TextBoxHoleDia)
        Me.GroupBox2.Controls.Add(Me.TextBox_Z)
        Me.GroupBox2.Controls.Add(Me.TextBox_Y)
        Me.GroupBox2.Controls.Add(Me.TextBox_X)
        Me.GroupBox2.Controls.Add(Me.TextBox_OffsetDist)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Location = New System.Drawing.Point(2, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 124)
        Me.GroupBox2.TabIndex = 154
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "公共设置"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(256, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 182
        Me.Label13.Text = "说明"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnClearBoundary
        '
        Me.BtnClearBoundary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClearBoundary.Location = New System.Drawing.Point(138, 94)
        Me.BtnClearBoundary.Name = "BtnClearBoundary"
        Me.BtnClearBoundary.Size = New System.Drawing.Size(42, 24)
        Me.BtnClearBoundary.TabIndex = 156
        Me.BtnClearBoundary.Text = "清空"
        Me.BtnClearBoundary.UseVisualStyleBackColor = True
        '
        'BtnRemoveCurveBoundary
        '
        Me.BtnRemoveCurveBoundary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRemoveCurveBoundary.Location = New System.Drawing.Point(94, 94)
        Me.BtnRemoveCurveBoundary.Name = "BtnRemoveCurveBoundary"
        Me.BtnRemoveCurveBoundary.Size = New System.Drawing.Size(42, 24)
        Me.BtnRemoveCurveBoundary.TabIndex = 155
        Me.BtnRemoveCurveBoundary.Text = "移除"
        Me.BtnRemoveCurveBoundary.UseVisualStyleBackColor = True
        '
        'BtnAddCurveBoundary
        '
        Me.BtnAddCurveBoundary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddCurveBoundary.Location = New System.Drawing.Point(2, 94)
        Me.BtnAddCurveBoundary.Name = "BtnAddCurveBoundary"
        Me.BtnAddCurveBoundary.Size = New System.Drawing.Size(90, 24)
        Me.BtnAddCurveBoundary.TabIndex = 154
        Me.BtnAddCurveBoundary.Text = "添加非参边界"
        Me.BtnAddCurveBoundary.UseVisualStyleBackColor = True
        '
        'FormVentLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 633)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormVentLine"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "排气孔和排气线"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.FlowLayoutPanel7.ResumeLayout(False)
        Me.FlowLayoutPanel7.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FlowLayoutPanel8.ResumeLayout(False)
        Me.FlowLayoutPanel8.PerformLayout()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.FlowLayoutPanel5.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel6.ResumeLayout(False)
        Me.FlowLayoutPanel6.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
