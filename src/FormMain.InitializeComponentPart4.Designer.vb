Partial Class FormMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.GroupBoxFillType.Controls.Add(Me.LabelGetPartLength)
        Me.GroupBoxFillType.Controls.Add(Me.TextBoxFillFac)
        Me.GroupBoxFillType.Controls.Add(Me.Label29)
        Me.GroupBoxFillType.Controls.Add(Me.TextBoxFill)
        Me.GroupBoxFillType.Controls.Add(Me.Label27)
        Me.GroupBoxFillType.Controls.Add(Me.RdbFill)
        Me.GroupBoxFillType.Controls.Add(Me.RdbNormal)
        Me.GroupBoxFillType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBoxFillType.Location = New System.Drawing.Point(2, 762)
        Me.GroupBoxFillType.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBoxFillType.Name = "GroupBoxFillType"
        Me.GroupBoxFillType.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxFillType.Size = New System.Drawing.Size(186, 114)
        Me.GroupBoxFillType.TabIndex = 20
        Me.GroupBoxFillType.TabStop = False
        Me.GroupBoxFillType.Text = "排布区的充填类型"
        '
        'TextBoxParamFill
        '
        Me.TextBoxParamFill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxParamFill.Location = New System.Drawing.Point(140, 48)
        Me.TextBoxParamFill.Name = "TextBoxParamFill"
        Me.TextBoxParamFill.ReadOnly = True
        Me.TextBoxParamFill.Size = New System.Drawing.Size(39, 21)
        Me.TextBoxParamFill.TabIndex = 42
        Me.TextBoxParamFill.Text = "None"
        Me.ToolTip1.SetToolTip(Me.TextBoxParamFill, "关联圆弧的日志名称")
        '
        'LabelGetArcJournal
        '
        Me.LabelGetArcJournal.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelGetArcJournal.ImageIndex = 8
        Me.LabelGetArcJournal.ImageList = Me.ImageListToolBar
        Me.LabelGetArcJournal.Location = New System.Drawing.Point(78, 39)
        Me.LabelGetArcJournal.Name = "LabelGetArcJournal"
        Me.LabelGetArcJournal.Size = New System.Drawing.Size(18, 18)
        Me.LabelGetArcJournal.TabIndex = 41
        Me.LabelGetArcJournal.Text = "  "
        Me.LabelGetArcJournal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelGetArcJournal, "选择关联曲线，以曲线长度作为充填宽度")
        '
        'ImageListToolBar
        '
        Me.ImageListToolBar.ImageStream = CType(resources.GetObject("ImageListToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListToolBar.TransparentColor = System.Drawing.Color.White
        Me.ImageListToolBar.Images.SetKeyName(0, "选择曲面2.PNG")
        Me.ImageListToolBar.Images.SetKeyName(1, "选择曲面3.PNG")
        Me.ImageListToolBar.Images.SetKeyName(2, "刷新3_16X16.png")
        Me.ImageListToolBar.Images.SetKeyName(3, "选择字库_中心线 2.png")
        Me.ImageListToolBar.Images.SetKeyName(4, "显示内部字库.png")
        Me.ImageListToolBar.Images.SetKeyName(5, "CAM关联_1.png")
        Me.ImageListToolBar.Images.SetKeyName(6, "CAM关联_2.png")
        Me.ImageListToolBar.Images.SetKeyName(7, "检查活字块剖面.png")
        Me.ImageListToolBar.Images.SetKeyName(8, "非关联充填.png")
        Me.ImageListToolBar.Images.SetKeyName(9, "关联充填.png")
        Me.ImageListToolBar.Images.SetKeyName(10, "CreateTool_16X16.png")
        Me.ImageListToolBar.Images.SetKeyName(11, "RULERS.png")
        Me.ImageListToolBar.Images.SetKeyName(12, "指定位置视图.png")
        Me.ImageListToolBar.Images.SetKeyName(13, "ugnx_app_16_white.png")
        Me.ImageListToolBar.Images.SetKeyName(14, "FontHS.png")
        Me.ImageListToolBar.Images.SetKeyName(15, "曲线按锥面展开.png")
        '
        'CheckBoxFillLen_StartEnd
        '
        Me.CheckBoxFillLen_StartEnd.AutoSize = True
        Me.CheckBoxFillLen_StartEnd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxFillLen_StartEnd.Location = New System.Drawing.Point(4, 64)
        Me.CheckBoxFillLen_StartEnd.Name = "CheckBoxFillLen_StartEnd"
        Me.CheckBoxFillLen_StartEnd.Size = New System.Drawing.Size(153, 16)
        Me.CheckBoxFillLen_StartEnd.TabIndex = 40
        Me.CheckBoxFillLen_StartEnd.Text = "从首尾字符中心计算宽度"
        Me.CheckBoxFillLen_StartEnd.UseVisualStyleBackColor = True
        '
        'LabelGetPartLength
        '
        Me.LabelGetPartLength.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelGetPartLength.Image = My.Resources.Resources.clickOne
        Me.LabelGetPartLength.Location = New System.Drawing.Point(58, 38)
        Me.LabelGetPartLength.Name = "LabelGetPartLength"
        Me.LabelGetPartLength.Size = New System.Drawing.Size(18, 18)
        Me.LabelGetPartLength.TabIndex = 39
        Me.LabelGetPartLength.Text = "  "
        Me.LabelGetPartLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelGetPartLength, "选择非关联曲线，以曲线长度作为充填宽度")
        '
        'TextBoxFillFac
        '
        Me.TextBoxFillFac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFillFac.Location = New System.Drawing.Point(110, 88)
        Me.TextBoxFillFac.Name = "TextBoxFillFac"
        Me.TextBoxFillFac.Size = New System.Drawing.Size(72, 21)
        Me.TextBoxFillFac.TabIndex = 11
        Me.TextBoxFillFac.Text = "0"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(4, 90)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(101, 12)
        Me.Label29.TabIndex = 10
        Me.Label29.Text = "字间距与空格比值"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFill
        '
        Me.TextBoxFill.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxFill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFill.ForeColor = System.Drawing.Color.White
        Me.TextBoxFill.Location = New System.Drawing.Point(100, 38)
        Me.TextBoxFill.Name = "TextBoxFill"
        Me.TextBoxFill.Size = New System.Drawing.Size(82, 21)
        Me.TextBoxFill.TabIndex = 9
        Me.TextBoxFill.Text = "120"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(4, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(53, 12)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "排布宽度"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbFill
        '
        Me.RdbFill.AutoSize = True
        Me.RdbFill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbFill.Location = New System.Drawing.Point(88, 16)
        Me.RdbFill.Name = "RdbFill"
        Me.RdbFill.Size = New System.Drawing.Size(82, 16)
        Me.RdbFill.TabIndex = 4
        Me.RdbFill.Text = "充满排布区"
        Me.RdbFill.UseVisualStyleBackColor = True
        '
        'RdbNormal
        '
        Me.RdbNormal.AutoSize = True
        Me.RdbNormal.Checked = True
        Me.RdbNormal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbNormal.Location = New System.Drawing.Point(4, 16)
        Me.RdbNormal.Name = "RdbNormal"
        Me.RdbNormal.Size = New System.Drawing.Size(70, 16)
        Me.RdbNormal.TabIndex = 3
        Me.RdbNormal.TabStop = True
        Me.RdbNormal.Text = "正常充填"
        Me.RdbNormal.UseVisualStyleBackColor = True
        '
        'GroupBox_Local_HZK
        '
        Me.GroupBox_Local_HZK.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox_Local_HZK.Controls.Add(Me.Label_HZK_10)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Chk_LocalHZK_10)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Label_HZK_9)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Chk_LocalHZK_9)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Label_HZK_8)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Chk_LocalHZK_8)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Label_HZK_7)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Chk_LocalHZK_7)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Label_HZK_6)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Chk_LocalHZK_6)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Label_HZK_5)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Chk_LocalHZK_5)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Label_HZK_4)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Chk_LocalHZK_4)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Label_HZK_3)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Chk_LocalHZK_3)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Label_HZK_2)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Chk_LocalHZK_2)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Label_HZK_1)
        Me.GroupBox_Local_HZK.Controls.Add(Me.Chk_LocalHZK_1)
        Me.GroupBox_Local_HZK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_Local_HZK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox_Local_HZK.Location = New System.Drawing.Point(2, 884)
        Me.GroupBox_Local_HZK.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox_Local_HZK.Name = "GroupBox_Local_HZK"
        Me.GroupBox_Local_HZK.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_Local_HZK.Size = New System.Drawing.Size(186, 130)
        Me.GroupBox_Local_HZK.TabIndex = 20
        Me.GroupBox_Local_HZK.TabStop = False
        Me.GroupBox_Local_HZK.Text = "设置各输入区活字块"
        '
        'Label_HZK_10
        '
        Me.Label_HZK_10.AutoSize = True
        Me.Label_HZK_10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HZK_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_HZK_10.Location = New System.Drawing.Point(150, 108)
        Me.Label_HZK_10.Name = "Label_HZK_10"
        Me.Label_HZK_10.Size = New System.Drawing.Size(29, 12)
        Me.Label_HZK_10.TabIndex = 110
        Me.Label_HZK_10.Text = "设置"
        Me.Label_HZK_10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chk_LocalHZK_10
        '
        Me.Chk_LocalHZK_10.AutoSize = True
        Me.Chk_LocalHZK_10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_LocalHZK_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk_LocalHZK_10.Location = New System.Drawing.Point(104, 106)
        Me.Chk_LocalHZK_10.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_LocalHZK_10.Name = "Chk_LocalHZK_10"
        Me.Chk_LocalHZK_10.Size = New System.Drawing.Size(45, 16)
        Me.Chk_LocalHZK_10.TabIndex = 109
        Me.Chk_LocalHZK_10.Text = "十区"
        Me.Chk_LocalHZK_10.UseVisualStyleBackColor = True
        '
        'Label_HZK_9
        '
        Me.Label_HZK_9.AutoSize = True
        Me.Label_HZK_9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HZK_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_HZK_9.Location = New System.Drawing.Point(50, 108)
        Me.Label_HZK_9.Name = "Label_HZK_9"
        Me.Label_HZK_9.Size = New System.Drawing.Size(29, 12)
        Me.Label_HZK_9.TabIndex = 108
        Me.Label_HZK_9.Text = "设置"
        Me.Label_HZK_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chk_LocalHZK_9
        '
        Me.Chk_LocalHZK_9.AutoSize = True
        Me.Chk_LocalHZK_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_LocalHZK_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk_LocalHZK_9.Location = New System.Drawing.Point(4, 106)
        Me.Chk_LocalHZK_9.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_LocalHZK_9.Name = "Chk_LocalHZK_9"
        Me.Chk_LocalHZK_9.Size = New System.Drawing.Size(45, 16)
        Me.Chk_LocalHZK_9.TabIndex = 107
        Me.Chk_LocalHZK_9.Text = "九区"
        Me.Chk_LocalHZK_9.UseVisualStyleBackColor = True
        '
        'Label_HZK_8
        '
        Me.Label_HZK_8.AutoSize = True
        Me.Label_HZK_8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HZK_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_HZK_8.Location = New System.Drawing.Point(150, 86)
        Me.Label_HZK_8.Name = "Label_HZK_8"
        Me.Label_HZK_8.Size = New System.Drawing.Size(29, 12)
        Me.Label_HZK_8.TabIndex = 106
        Me.Label_HZK_8.Text = "设置"
        Me.Label_HZK_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chk_LocalHZK_8
        '
        Me.Chk_LocalHZK_8.AutoSize = True
        Me.Chk_LocalHZK_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_LocalHZK_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk_LocalHZK_8.Location = New System.Drawing.Point(104, 84)
        Me.Chk_LocalHZK_8.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_LocalHZK_8.Name = "Chk_LocalHZK_8"
        Me.Chk_LocalHZK_8.Size = New System.Drawing.Size(45, 16)
        Me.Chk_LocalHZK_8.TabIndex = 105
        Me.Chk_LocalHZK_8.Text = "八区"
        Me.Chk_LocalHZK_8.UseVisualStyleBackColor = True
        '
        'Label_HZK_7
        '
        Me.Label_HZK_7.AutoSize = True
        Me.Label_HZK_7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HZK_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_HZK_7.Location = New System.Drawing.Point(50, 86)
        Me.Label_HZK_7.Name = "Label_HZK_7"
        Me.Label_HZK_7.Size = New System.Drawing.Size(29, 12)
        Me.Label_HZK_7.TabIndex = 104
        Me.Label_HZK_7.Text = "设置"
        Me.Label_HZK_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chk_LocalHZK_7
        '
        Me.Chk_LocalHZK_7.AutoSize = True
        Me.Chk_LocalHZK_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_LocalHZK_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk_LocalHZK_7.Location = New System.Drawing.Point(4, 84)
        Me.Chk_LocalHZK_7.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_LocalHZK_7.Name = "Chk_LocalHZK_7"
        Me.Chk_LocalHZK_7.Size = New System.Drawing.Size(45, 16)
        Me.Chk_LocalHZK_7.TabIndex = 103
        Me.Chk_LocalHZK_7.Text = "七区"
        Me.Chk_LocalHZK_7.UseVisualStyleBackColor = True
        '
        'Label_HZK_6
        '
        Me.Label_HZK_6.AutoSize = True
        Me.Label_HZK_6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HZK_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_HZK_6.Location = New System.Drawing.Point(150, 64)
        Me.Label_HZK_6.Name = "Label_HZK_6"
        Me.Label_HZK_6.Size = New System.Drawing.Size(29, 12)
        Me.Label_HZK_6.TabIndex = 102
        Me.Label_HZK_6.Text = "设置"
        Me.Label_HZK_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chk_LocalHZK_6
        '
        Me.Chk_LocalHZK_6.AutoSize = True
        Me.Chk_LocalHZK_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_LocalHZK_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk_LocalHZK_6.Location = New System.Drawing.Point(104, 62)
        Me.Chk_LocalHZK_6.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_LocalHZK_6.Name = "Chk_LocalHZK_6"
        Me.Chk_LocalHZK_6.Size = New System.Drawing.Size(45, 16)
        Me.Chk_LocalHZK_6.TabIndex = 101
        Me.Chk_LocalHZK_6.Text = "六区"
        Me.Chk_LocalHZK_6.UseVisualStyleBackColor = True
        '
        'Label_HZK_5
        '
        Me.Label_HZK_5.AutoSize = True
        Me.Label_HZK_5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HZK_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_HZK_5.Location = New System.Drawing.Point(50, 64)
        Me.Label_HZK_5.Name = "Label_HZK_5"
        Me.Label_HZK_5.Size = New System.Drawing.Size(29, 12)
        Me.Label_HZK_5.TabIndex = 100
        Me.Label_HZK_5.Text = "设置"
        Me.Label_HZK_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chk_LocalHZK_5
        '
        Me.Chk_LocalHZK_5.AutoSize = True
        Me.Chk_LocalHZK_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_LocalHZK_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk_LocalHZK_5.Location = New System.Drawing.Point(4, 62)
        Me.Chk_LocalHZK_5.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_LocalHZK_5.Name = "Chk_LocalHZK_5"
        Me.Chk_LocalHZK_5.Size = New System.Drawing.Size(45, 16)
        Me.Chk_LocalHZK_5.TabIndex = 99
        Me.Chk_LocalHZK_5.Text = "五区"
        Me.Chk_LocalHZK_5.UseVisualStyleBackColor = True
        '
        'Label_HZK_4
        '
        Me.Label_HZK_4.AutoSize = True
        Me.Label_HZK_4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HZK_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_HZK_4.Location = New System.Drawing.Point(150, 42)
        Me.Label_HZK_4.Name = "Label_HZK_4"
        Me.Label_HZK_4.Size = New System.Drawing.Size(29, 12)
        Me.Label_HZK_4.TabIndex = 98
        Me.Label_HZK_4.Text = "设置"
        Me.Label_HZK_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chk_LocalHZK_4
        '
        Me.Chk_LocalHZK_4.AutoSize = True
        Me.Chk_LocalHZK_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_LocalHZK_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk_LocalHZK_4.Location = New System.Drawing.Point(104, 40)
        Me.Chk_LocalHZK_4.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_LocalHZK_4.Name = "Chk_LocalHZK_4"
        Me.Chk_LocalHZK_4.Size = New System.Drawing.Size(45, 16)
        Me.Chk_LocalHZK_4.TabIndex = 97
        Me.Chk_LocalHZK_4.Text = "四区"
        Me.Chk_LocalHZK_4.UseVisualStyleBackColor = True
        '
        'Label_HZK_3
        '
        Me.Label_HZK_3.AutoSize = True
        Me.Label_HZK_3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HZK_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_HZK_3.Location = New System.Drawing.Point(50, 42)
        Me.Label_HZK_3.Name = "Label_HZK_3"
        Me.Label_HZK_3.Size = New System.Drawing.Size(29, 12)
        Me.Label_HZK_3.TabIndex = 96
        Me.Label_HZK_3.Text = "设置"
        Me.Label_HZK_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chk_LocalHZK_3
        '
        Me.Chk_LocalHZK_3.AutoSize = True
        Me.Chk_LocalHZK_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_LocalHZK_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk_LocalHZK_3.Location = New System.Drawing.Point(4, 40)
        Me.Chk_LocalHZK_3.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_LocalHZK_3.Name = "Chk_LocalHZK_3"
        Me.Chk_LocalHZK_3.Size = New System.Drawing.Size(45, 16)
        Me.Chk_LocalHZK_3.TabIndex = 95
        Me.Chk_LocalHZK_3.Text = "三区"
        Me.Chk_LocalHZK_3.UseVisualStyleBackColor = True
        '
        'Label_HZK_2
        '
        Me.Label_HZK_2.AutoSize = True
        Me.Label_HZK_2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HZK_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_HZK_2.Location = New System.Drawing.Point(150, 20)
        Me.Label_HZK_2.Name = "Label_HZK_2"
        Me.Label_HZK_2.Size = New System.Drawing.Size(29, 12)
        Me.Label_HZK_2.TabIndex = 94
        Me.Label_HZK_2.Text = "设置"
        Me.Label_HZK_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chk_LocalHZK_2
        '
        Me.Chk_LocalHZK_2.AutoSize = True
        Me.Chk_LocalHZK_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_LocalHZK_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk_LocalHZK_2.Location = New System.Drawing.Point(104, 18)
        Me.Chk_LocalHZK_2.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_LocalHZK_2.Name = "Chk_LocalHZK_2"
        Me.Chk_LocalHZK_2.Size = New System.Drawing.Size(45, 16)
        Me.Chk_LocalHZK_2.TabIndex = 93
        Me.Chk_LocalHZK_2.Text = "二区"
        Me.Chk_LocalHZK_2.UseVisualStyleBackColor = True
        '
        'Label_HZK_1
        '
        Me.Label_HZK_1.AutoSize = True
        Me.Label_HZK_1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HZK_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_HZK_1.Location = New System.Drawing.Point(50, 20)
        Me.Label_HZK_1.Name = "Label_HZK_1"
        Me.Label_HZK_1.Size = New System.Drawing.Size(29, 12)
        Me.Label_HZK_1.TabIndex = 92
        Me.Label_HZK_1.Text = "设置"
        Me.Label_HZK_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chk_LocalHZK_1
        '
        Me.Chk_LocalHZK_1.AutoSize = True
        Me.Chk_LocalHZK_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_LocalHZK_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk_LocalHZK_1.Location = New System.Drawing.Point(4, 18)
        Me.Chk_LocalHZK_1.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_LocalHZK_1.Name = "Chk_LocalHZK_1"
        Me.Chk_LocalHZK_1.Size = New System.Drawing.Size(45, 16)
        Me.Chk_LocalHZK_1.TabIndex = 91
        Me.Chk_LocalHZK_1.Text = "一区"
        Me.Chk_LocalHZK_1.UseVisualStyleBackColor = True
        '
        'GroupBoxLineToLine
        '
        Me.GroupBoxLineToLine.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxLineToLine.Controls.Add(Me.Label57)
        Me.GroupBoxLineToLine.Controls.Add(Me.Panel_AngleLocation)
        Me.GroupBoxLineToLine.Controls.Add(Me.Label52)
        Me.GroupBoxLineToLine.Controls.Add(Me.CheckBoxAlign)
        Me.GroupBoxLineToLine.Controls.Add(Me.Label49)
        Me.GroupBoxLineToLine.Controls.Add(Me.LabelToLocation)
        Me.GroupBoxLineToLine.Controls.Add(Me.LabelFromLocation)
        Me.GroupBoxLineToLine.Controls.Add(Me.LabelAngleRefRtBoxIndex)
        Me.GroupBoxLineToLine.Controls.Add(Me.LabelArcLocation)
        Me.GroupBoxLineToLine.Controls.Add(Me.LabelAlignDir)
        Me.GroupBoxLineToLine.Controls.Add(Me.LabelAlign)
        Me.GroupBoxLineToLine.Controls.Add(Me.Label10)
        Me.GroupBoxLineToLine.Controls.Add(Me.Label19)
        Me.GroupBoxLineToLine.Controls.Add(Me.RdBLinBlock_Right)
        Me.GroupBoxLineToLine.Controls.Add(Me.RdBLinBlock_Mid)
        Me.GroupBoxLineToLine.Controls.Add(Me.Lbl_Default)
        Me.GroupBoxLineToLine.Controls.Add(Me.TextBox_BlockDefault)
        Me.GroupBoxLineToLine.Controls.Add(Me.RdBLinDefault)
        Me.GroupBoxLineToLine.Controls.Add(Me.RdBLinBlock_Left)
        Me.GroupBoxLineToLine.Controls.Add(Me.RdBLinMid)
        Me.GroupBoxLineToLine.Controls.Add(Me.RdBLinRight)
        Me.GroupBoxLineToLine.Controls.Add(Me.RdBLinLeft)
        Me.GroupBoxLineToLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBoxLineToLine.Location = New System.Drawing.Point(2, 392)
        Me.GroupBoxLineToLine.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBoxLineToLine.Name = "GroupBoxLineToLine"
        Me.GroupBoxLineToLine.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxLineToLine.Size = New System.Drawing.Size(186, 88)
        Me.GroupBoxLineToLine.TabIndex = 20
        Me.GroupBoxLineToLine.TabStop = False
        Me.GroupBoxLineToLine.Text = "周向定位基准"
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.Label57.Location = New System.Drawing.Point(6, 88)
        Me.Label57.Margin = New System.Windows.Forms.Padding(0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(178, 1)
        Me.Label57.TabIndex = 121
        Me.Label57.Text = "Label57"
        Me.Label57.Visible = False
        '
        'Panel_AngleLocation
        '
        Me.Panel_AngleLocation.Controls.Add(Me.Label_PartNum)
        Me.Panel_AngleLocation.Controls.Add(Me.Arc10ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_Angle3)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_IdPt10)
        Me.Panel_AngleLocation.Controls.Add(Me.Ang2ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_Angle10)
        Me.Panel_AngleLocation.Controls.Add(Me.Ang3ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Ang10ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Arc9ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Ang4ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_IdPt9)
        Me.Panel_AngleLocation.Controls.Add(Me.Ang5ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_Angle9)
        Me.Panel_AngleLocation.Controls.Add(Me.Ang9ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_Angle2)
        Me.Panel_AngleLocation.Controls.Add(Me.Arc8ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_Angle4)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_IdPt8)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_Angle5)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_Angle8)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_IdPt2)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_IdPt3)
        Me.Panel_AngleLocation.Controls.Add(Me.Ang8ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_IdPt4)
        Me.Panel_AngleLocation.Controls.Add(Me.Arc7ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_IdPt5)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_IdPt7)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_Angle7)
        Me.Panel_AngleLocation.Controls.Add(Me.Arc2ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Arc3ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Ang7ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Arc4ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Arc6ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Arc5ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_IdPt6)
        Me.Panel_AngleLocation.Controls.Add(Me.Ang6ToOneTextBox)
        Me.Panel_AngleLocation.Controls.Add(Me.Lb_Angle6)
        Me.Panel_AngleLocation.Location = New System.Drawing.Point(50, 62)
        Me.Panel_AngleLocation.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_AngleLocation.Name = "Panel_AngleLocation"
        Me.Panel_AngleLocation.Size = New System.Drawing.Size(134, 22)
        Me.Panel_AngleLocation.TabIndex = 11
        '
        'Label_PartNum
        '
        Me.Label_PartNum.AutoSize = True
        Me.Label_PartNum.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_PartNum.Location = New System.Drawing.Point(0, 96)
        Me.Label_PartNum.Name = "Label_PartNum"
        Me.Label_PartNum.Size = New System.Drawing.Size(101, 12)
        Me.Label_PartNum.TabIndex = 89
        Me.Label_PartNum.Text = "(一区不附加偏移)"
        Me.Label_PartNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Arc10ToOneTextBox
        '
        Me.Arc10ToOneTextBox.BackColor = System.Drawing.Color.SlateBlue
        Me.Arc10ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arc10ToOneTextBox.ForeColor = System.Drawing.Color.White
        Me.Arc10ToOneTextBox.Location = New System.Drawing.Point(98, 224)
        Me.Arc10ToOneTextBox.Name = "Arc10ToOneTextBox"
        Me.Arc10ToOneTextBox.Size = New System.Drawing.Size(50, 21)
        Me.Arc10ToOneTextBox.TabIndex = 88
        Me.Arc10ToOneTextBox.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Arc10ToOneTextBox, "这里的弧长指的是整体半径上的弧长，如果要输入其他半径弧长，需输入折算表达式。")
        '
        'Lb_Angle3
        '
        Me.Lb_Angle3.AutoSize = True
        Me.Lb_Angle3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_Angle3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_Angle3.Location = New System.Drawing.Point(0, 36)
        Me.Lb_Angle3.Name = "Lb_Angle3"
        Me.Lb_Angle3.Size = New System.Drawing.Size(29, 12)
        Me.Lb_Angle3.TabIndex = 45
        Me.Lb_Angle3.Text = "角度"
        Me.Lb_Angle3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_Angle3, "这里的各区弧长，在参与计算时，统一折算到整体中心半径上，便于各区对齐。要注意不同半径上的间距的换算关系")
        '
        'Lb_IdPt10
        '
        Me.Lb_IdPt10.AutoSize = True
        Me.Lb_IdPt10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_IdPt10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_IdPt10.Location = New System.Drawing.Point(32, 226)
        Me.Lb_IdPt10.Name = "Lb_IdPt10"
        Me.Lb_IdPt10.Size = New System.Drawing.Size(17, 12)
        Me.Lb_IdPt10.TabIndex = 87
        Me.Lb_IdPt10.Text = "**"
        Me.Lb_IdPt10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_IdPt10, "通过两个点，定义五区零点的偏移角度或弧长")
        '
        'Ang2ToOneTextBox
        '
        Me.Ang2ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ang2ToOneTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Ang2ToOneTextBox.Location = New System.Drawing.Point(52, 0)
        Me.Ang2ToOneTextBox.Name = "Ang2ToOneTextBox"
        Me.Ang2ToOneTextBox.Size = New System.Drawing.Size(80, 21)
        Me.Ang2ToOneTextBox.TabIndex = 36
        Me.Ang2ToOneTextBox.Text = "0"
        '
        'Lb_Angle10
        '
        Me.Lb_Angle10.AutoSize = True
        Me.Lb_Angle10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_Angle10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_Angle10.Location = New System.Drawing.Point(0, 226)
        Me.Lb_Angle10.Name = "Lb_Angle10"
        Me.Lb_Angle10.Size = New System.Drawing.Size(29, 12)
        Me.Lb_Angle10.TabIndex = 86
        Me.Lb_Angle10.Text = "角度"
        Me.Lb_Angle10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_Angle10, "这里的各区弧长，在参与计算时，统一折算到整体中心半径上，便于各区对齐。要注意不同半径上的间距的换算关系")
        '
        'Ang3ToOneTextBox
        '
        Me.Ang3ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ang3ToOneTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Ang3ToOneTextBox.Location = New System.Drawing.Point(52, 35)
        Me.Ang3ToOneTextBox.Name = "Ang3ToOneTextBox"
        Me.Ang3ToOneTextBox.Size = New System.Drawing.Size(58, 21)
        Me.Ang3ToOneTextBox.TabIndex = 37
        Me.Ang3ToOneTextBox.Text = "0"
        '
        'Ang10ToOneTextBox
        '
        Me.Ang10ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ang10ToOneTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Ang10ToOneTextBox.Location = New System.Drawing.Point(52, 225)
        Me.Ang10ToOneTextBox.Name = "Ang10ToOneTextBox"
        Me.Ang10ToOneTextBox.Size = New System.Drawing.Size(58, 21)
        Me.Ang10ToOneTextBox.TabIndex = 84
        Me.Ang10ToOneTextBox.Text = "0"
        '
        'Arc9ToOneTextBox
        '
        Me.Arc9ToOneTextBox.BackColor = System.Drawing.Color.SlateBlue
        Me.Arc9ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arc9ToOneTextBox.ForeColor = System.Drawing.Color.White
        Me.Arc9ToOneTextBox.Location = New System.Drawing.Point(98, 197)
        Me.Arc9ToOneTextBox.Name = "Arc9ToOneTextBox"
        Me.Arc9ToOneTextBox.Size = New System.Drawing.Size(50, 21)
        Me.Arc9ToOneTextBox.TabIndex = 83
        Me.Arc9ToOneTextBox.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Arc9ToOneTextBox, "这里的弧长指的是整体半径上的弧长，如果要输入其他半径弧长，需输入折算表达式。")
        '
        'Ang4ToOneTextBox
        '
        Me.Ang4ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ang4ToOneTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Ang4ToOneTextBox.Location = New System.Drawing.Point(52, 57)
        Me.Ang4ToOneTextBox.Name = "Ang4ToOneTextBox"
        Me.Ang4ToOneTextBox.Size = New System.Drawing.Size(58, 21)
        Me.Ang4ToOneTextBox.TabIndex = 40
        Me.Ang4ToOneTextBox.Text = "0"
        '
        'Lb_IdPt9
        '
        Me.Lb_IdPt9.AutoSize = True
        Me.Lb_IdPt9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_IdPt9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_IdPt9.Location = New System.Drawing.Point(32, 199)
        Me.Lb_IdPt9.Name = "Lb_IdPt9"
        Me.Lb_IdPt9.Size = New System.Drawing.Size(17, 12)
        Me.Lb_IdPt9.TabIndex = 82
        Me.Lb_IdPt9.Text = "**"
        Me.Lb_IdPt9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_IdPt9, "通过两个点，定义五区零点的偏移角度或弧长")
        '
        'Ang5ToOneTextBox
        '
        Me.Ang5ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ang5ToOneTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Ang5ToOneTextBox.Location = New System.Drawing.Point(52, 79)
        Me.Ang5ToOneTextBox.Name = "Ang5ToOneTextBox"
        Me.Ang5ToOneTextBox.Size = New System.Drawing.Size(58, 21)
        Me.Ang5ToOneTextBox.TabIndex = 41
        Me.Ang5ToOneTextBox.Text = "0"
        '
        'Lb_Angle9
        '
        Me.Lb_Angle9.AutoSize = True
        Me.Lb_Angle9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_Angle9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_Angle9.Location = New System.Drawing.Point(0, 199)
        Me.Lb_Angle9.Name = "Lb_Angle9"
        Me.Lb_Angle9.Size = New System.Drawing.Size(29, 12)
        Me.Lb_Angle9.TabIndex = 81
        Me.Lb_Angle9.Text = "角度"
        Me.Lb_Angle9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_Angle9, "这里的各区弧长，在参与计算时，统一折算到整体中心半径上，便于各区对齐。要注意不同半径上的间距的换算关系")
        '
        'Ang9ToOneTextBox
        '
        Me.Ang9ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ang9ToOneTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Ang9ToOneTextBox.Location = New System.Drawing.Point(52, 198)
        Me.Ang9ToOneTextBox.Name = "Ang9ToOneTextBox"
        Me.Ang9ToOneTextBox.Size = New System.Drawing.Size(58, 21)
        Me.Ang9ToOneTextBox.TabIndex = 79
        Me.Ang9ToOneTextBox.Text = "0"
        '
        'Lb_Angle2
        '
        Me.Lb_Angle2.AutoSize = True
        Me.Lb_Angle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_Angle2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_Angle2.Location = New System.Drawing.Point(0, 2)
        Me.Lb_Angle2.Margin = New System.Windows.Forms.Padding(0)
        Me.Lb_Angle2.Name = "Lb_Angle2"
        Me.Lb_Angle2.Size = New System.Drawing.Size(29, 12)
        Me.Lb_Angle2.TabIndex = 44
        Me.Lb_Angle2.Text = "角度"
        Me.Lb_Angle2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_Angle2, "这里的各区弧长，在参与计算时，统一折算到整体中心半径上，便于各区对齐。要注意不同半径上的间距的换算关系")
        '
        'Arc8ToOneTextBox
        '
        Me.Arc8ToOneTextBox.BackColor = System.Drawing.Color.SlateBlue
        Me.Arc8ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arc8ToOneTextBox.ForeColor = System.Drawing.Color.White
        Me.Arc8ToOneTextBox.Location = New System.Drawing.Point(98, 168)
        Me.Arc8ToOneTextBox.Name = "Arc8ToOneTextBox"
        Me.Arc8ToOneTextBox.Size = New System.Drawing.Size(50, 21)
        Me.Arc8ToOneTextBox.TabIndex = 78
        Me.Arc8ToOneTextBox.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Arc8ToOneTextBox, "这里的弧长指的是整体半径上的弧长，如果要输入其他半径弧长，需输入折算表达式。")
        '
        'Lb_Angle4
        '
        Me.Lb_Angle4.AutoSize = True
        Me.Lb_Angle4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_Angle4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_Angle4.Location = New System.Drawing.Point(0, 58)
        Me.Lb_Angle4.Name = "Lb_Angle4"
        Me.Lb_Angle4.Size = New System.Drawing.Size(29, 12)
        Me.Lb_Angle4.TabIndex = 46
        Me.Lb_Angle4.Text = "角度"
        Me.Lb_Angle4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_Angle4, "这里的各区弧长，在参与计算时，统一折算到整体中心半径上，便于各区对齐。要注意不同半径上的间距的换算关系")
        '
        'Lb_IdPt8
        '
        Me.Lb_IdPt8.AutoSize = True
        Me.Lb_IdPt8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_IdPt8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_IdPt8.Location = New System.Drawing.Point(32, 170)
        Me.Lb_IdPt8.Name = "Lb_IdPt8"
        Me.Lb_IdPt8.Size = New System.Drawing.Size(17, 12)
        Me.Lb_IdPt8.TabIndex = 77
        Me.Lb_IdPt8.Text = "**"
        Me.Lb_IdPt8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_IdPt8, "通过两个点，定义五区零点的偏移角度或弧长")
        '
        'Lb_Angle5
        '
        Me.Lb_Angle5.AutoSize = True
        Me.Lb_Angle5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_Angle5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_Angle5.Location = New System.Drawing.Point(0, 80)
        Me.Lb_Angle5.Name = "Lb_Angle5"
        Me.Lb_Angle5.Size = New System.Drawing.Size(29, 12)
        Me.Lb_Angle5.TabIndex = 47
        Me.Lb_Angle5.Text = "角度"
        Me.Lb_Angle5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_Angle5, "这里的各区弧长，在参与计算时，统一折算到整体中心半径上，便于各区对齐。要注意不同半径上的间距的换算关系")
        '
        'Lb_Angle8
        '
        Me.Lb_Angle8.AutoSize = True
        Me.Lb_Angle8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_Angle8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_Angle8.Location = New System.Drawing.Point(0, 170)
        Me.Lb_Angle8.Name = "Lb_Angle8"
        Me.Lb_Angle8.Size = New System.Drawing.Size(29, 12)
        Me.Lb_Angle8.TabIndex = 76
        Me.Lb_Angle8.Text = "角度"
        Me.Lb_Angle8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_Angle8, "这里的各区弧长，在参与计算时，统一折算到整体中心半径上，便于各区对齐。要注意不同半径上的间距的换算关系")
        '
        'Lb_IdPt2
        '
        Me.Lb_IdPt2.AutoSize = True
        Me.Lb_IdPt2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_IdPt2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_IdPt2.Location = New System.Drawing.Point(32, 2)
        Me.Lb_IdPt2.Margin = New System.Windows.Forms.Padding(0)
        Me.Lb_IdPt2.Name = "Lb_IdPt2"
        Me.Lb_IdPt2.Size = New System.Drawing.Size(17, 12)
        Me.Lb_IdPt2.TabIndex = 52
        Me.Lb_IdPt2.Text = "**"
        Me.Lb_IdPt2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_IdPt2, "通过两个点，定义二区零点的偏移角度或弧长")
        '
        'Lb_IdPt3
        '
        Me.Lb_IdPt3.AutoSize = True
        Me.Lb_IdPt3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_IdPt3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_IdPt3.Location = New System.Drawing.Point(32, 36)
        Me.Lb_IdPt3.Name = "Lb_IdPt3"
        Me.Lb_IdPt3.Size = New System.Drawing.Size(17, 12)
        Me.Lb_IdPt3.TabIndex = 53
        Me.Lb_IdPt3.Text = "**"
        Me.Lb_IdPt3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_IdPt3, "通过两个点，定义三区零点的偏移角度或弧长")
        '
        'Ang8ToOneTextBox
        '
        Me.Ang8ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ang8ToOneTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Ang8ToOneTextBox.Location = New System.Drawing.Point(52, 169)
        Me.Ang8ToOneTextBox.Name = "Ang8ToOneTextBox"
        Me.Ang8ToOneTextBox.Size = New System.Drawing.Size(58, 21)
        Me.Ang8ToOneTextBox.TabIndex = 74
        Me.Ang8ToOneTextBox.Text = "0"
        '
        'Lb_IdPt4
        '
        Me.Lb_IdPt4.AutoSize = True
        Me.Lb_IdPt4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_IdPt4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_IdPt4.Location = New System.Drawing.Point(32, 58)
        Me.Lb_IdPt4.Name = "Lb_IdPt4"
        Me.Lb_IdPt4.Size = New System.Drawing.Size(17, 12)
        Me.Lb_IdPt4.TabIndex = 54
        Me.Lb_IdPt4.Text = "**"
        Me.Lb_IdPt4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_IdPt4, "通过两个点，定义四区零点的偏移角度或弧长")
        '
        'Arc7ToOneTextBox
        '
        Me.Arc7ToOneTextBox.BackColor = System.Drawing.Color.SlateBlue
        Me.Arc7ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arc7ToOneTextBox.ForeColor = System.Drawing.Color.White
        Me.Arc7ToOneTextBox.Location = New System.Drawing.Point(98, 137)
        Me.Arc7ToOneTextBox.Name = "Arc7ToOneTextBox"
        Me.Arc7ToOneTextBox.Size = New System.Drawing.Size(50, 21)
        Me.Arc7ToOneTextBox.TabIndex = 73
        Me.Arc7ToOneTextBox.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Arc7ToOneTextBox, "这里的弧长指的是整体半径上的弧长，如果要输入其他半径弧长，需输入折算表达式。")
        '
        'Lb_IdPt5
        '
        Me.Lb_IdPt5.AutoSize = True
        Me.Lb_IdPt5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_IdPt5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_IdPt5.Location = New System.Drawing.Point(32, 80)
        Me.Lb_IdPt5.Name = "Lb_IdPt5"
        Me.Lb_IdPt5.Size = New System.Drawing.Size(17, 12)
        Me.Lb_IdPt5.TabIndex = 55
        Me.Lb_IdPt5.Text = "**"
        Me.Lb_IdPt5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_IdPt5, "通过两个点，定义五区零点的偏移角度或弧长")
        '
        'Lb_IdPt7
        '
        Me.Lb_IdPt7.AutoSize = True
        Me.Lb_IdPt7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_IdPt7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_IdPt7.Location = New System.Drawing.Point(32, 139)
        Me.Lb_IdPt7.Name = "Lb_IdPt7"
        Me.Lb_IdPt7.Size = New System.Drawing.Size(17, 12)
        Me.Lb_IdPt7.TabIndex = 72
        Me.Lb_IdPt7.Text = "**"
        Me.Lb_IdPt7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_IdPt7, "通过两个点，定义五区零点的偏移角度或弧长")
        '
        'Lb_Angle7
        '
        Me.Lb_Angle7.AutoSize = True
        Me.Lb_Angle7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_Angle7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_Angle7.Location = New System.Drawing.Point(0, 139)
        Me.Lb_Angle7.Name = "Lb_Angle7"
        Me.Lb_Angle7.Size = New System.Drawing.Size(29, 12)
        Me.Lb_Angle7.TabIndex = 71
        Me.Lb_Angle7.Text = "角度"
        Me.Lb_Angle7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_Angle7, "这里的各区弧长，在参与计算时，统一折算到整体中心半径上，便于各区对齐。要注意不同半径上的间距的换算关系")
        '
        'Arc2ToOneTextBox
        '
        Me.Arc2ToOneTextBox.BackColor = System.Drawing.Color.SlateBlue
        Me.Arc2ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arc2ToOneTextBox.ForeColor = System.Drawing.Color.White
        Me.Arc2ToOneTextBox.Location = New System.Drawing.Point(98, 12)
        Me.Arc2ToOneTextBox.Name = "Arc2ToOneTextBox"
        Me.Arc2ToOneTextBox.Size = New System.Drawing.Size(50, 21)
        Me.Arc2ToOneTextBox.TabIndex = 60
        Me.Arc2ToOneTextBox.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Arc2ToOneTextBox, "这里的弧长指的是整体半径上的弧长，如果要输入其他半径弧长，需输入折算表达式。")
        '
        'Arc3ToOneTextBox
        '
        Me.Arc3ToOneTextBox.BackColor = System.Drawing.Color.SlateBlue
        Me.Arc3ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arc3ToOneTextBox.ForeColor = System.Drawing.Color.White
        Me.Arc3ToOneTextBox.Location = New System.Drawing.Point(98, 34)
        Me.Arc3ToOneTextBox.Name = "Arc3ToOneTextBox"
        Me.Arc3ToOneTextBox.Size = New System.Drawing.Size(50, 21)
        Me.Arc3ToOneTextBox.TabIndex = 61
        Me.Arc3ToOneTextBox.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Arc3ToOneTextBox, "这里的弧长指的是整体半径上的弧长，如果要输入其他半径弧长，需输入折算表达式。")
        '
        'Ang7ToOneTextBox
        '
        Me.Ang7ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ang7ToOneTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Ang7ToOneTextBox.Location = New System.Drawing.Point(52, 138)
        Me.Ang7ToOneTextBox.Name = "Ang7ToOneTextBox"
        Me.Ang7ToOneTextBox.Size = New System.Drawing.Size(58, 21)
        Me.Ang7ToOneTextBox.TabIndex = 69
        Me.Ang7ToOneTextBox.Text = "0"
        '
        'Arc4ToOneTextBox
        '
        Me.Arc4ToOneTextBox.BackColor = System.Drawing.Color.SlateBlue
        Me.Arc4ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arc4ToOneTextBox.ForeColor = System.Drawing.Color.White
        Me.Arc4ToOneTextBox.Location = New System.Drawing.Point(98, 56)
        Me.Arc4ToOneTextBox.Name = "Arc4ToOneTextBox"
        Me.Arc4ToOneTextBox.Size = New System.Drawing.Size(50, 21)
        Me.Arc4ToOneTextBox.TabIndex = 62
        Me.Arc4ToOneTextBox.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Arc4ToOneTextBox, "这里的弧长指的是整体半径上的弧长，如果要输入其他半径弧长，需输入折算表达式。")
        '
        'Arc6ToOneTextBox
        '
        Me.Arc6ToOneTextBox.BackColor = System.Drawing.Color.SlateBlue
        Me.Arc6ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arc6ToOneTextBox.ForeColor = System.Drawing.Color.White
        Me.Arc6ToOneTextBox.Location = New System.Drawing.Point(95, 111)
        Me.Arc6ToOneTextBox.Name = "Arc6ToOneTextBox"
        Me.Arc6ToOneTextBox.Size = New System.Drawing.Size(50, 21)
        Me.Arc6ToOneTextBox.TabIndex = 68
        Me.Arc6ToOneTextBox.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Arc6ToOneTextBox, "这里的弧长指的是整体半径上的弧长，如果要输入其他半径弧长，需输入折算表达式。")
        '
        'Arc5ToOneTextBox
        '
        Me.Arc5ToOneTextBox.BackColor = System.Drawing.Color.SlateBlue
        Me.Arc5ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arc5ToOneTextBox.ForeColor = System.Drawing.Color.White
        Me.Arc5ToOneTextBox.Location = New System.Drawing.Point(98, 78)
        Me.Arc5ToOneTextBox.Name = "Arc5ToOneTextBox"
        Me.Arc5ToOneTextBox.Size = New System.Drawing.Size(50, 21)
        Me.Arc5ToOneTextBox.TabIndex = 63
        Me.Arc5ToOneTextBox.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Arc5ToOneTextBox, "这里的弧长指的是整体半径上的弧长，如果要输入其他半径弧长，需输入折算表达式。")
        '
        'Lb_IdPt6
        '
        Me.Lb_IdPt6.AutoSize = True
        Me.Lb_IdPt6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_IdPt6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_IdPt6.Location = New System.Drawing.Point(32, 111)
        Me.Lb_IdPt6.Name = "Lb_IdPt6"
        Me.Lb_IdPt6.Size = New System.Drawing.Size(17, 12)
        Me.Lb_IdPt6.TabIndex = 67
        Me.Lb_IdPt6.Text = "**"
        Me.Lb_IdPt6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_IdPt6, "通过两个点，定义五区零点的偏移角度或弧长")
        '
        'Ang6ToOneTextBox
        '
        Me.Ang6ToOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ang6ToOneTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Ang6ToOneTextBox.Location = New System.Drawing.Point(52, 110)
        Me.Ang6ToOneTextBox.Name = "Ang6ToOneTextBox"
        Me.Ang6ToOneTextBox.Size = New System.Drawing.Size(58, 21)
        Me.Ang6ToOneTextBox.TabIndex = 64
        Me.Ang6ToOneTextBox.Text = "0"
        '
        'Lb_Angle6
        '
        Me.Lb_Angle6.AutoSize = True
        Me.Lb_Angle6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lb_Angle6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_Angle6.Location = New System.Drawing.Point(0, 111)
        Me.Lb_Angle6.Name = "Lb_Angle6"
        Me.Lb_Angle6.Size = New System.Drawing.Size(29, 12)
        Me.Lb_Angle6.TabIndex = 66
        Me.Lb_Angle6.Text = "角度"
        Me.Lb_Angle6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lb_Angle6, "这里的各区弧长，在参与计算时，统一折算到整体中心半径上，便于各区对齐。要注意不同半径上的间距的换算关系")
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label52.Location = New System.Drawing.Point(4, 64)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(41, 12)
        Me.Label52.TabIndex = 120
        Me.Label52.Text = "再偏移"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxAlign
        '
        Me.CheckBoxAlign.AutoSize = True
        Me.CheckBoxAlign.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAlign.Location = New System.Drawing.Point(72, 40)
        Me.CheckBoxAlign.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxAlign.Name = "CheckBoxAlign"
        Me.CheckBoxAlign.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxAlign.TabIndex = 119
        Me.CheckBoxAlign.Text = "对齐"
        Me.ToolTip1.SetToolTip(Me.CheckBoxAlign, "设置本区与其他区的相对位置")
        Me.CheckBoxAlign.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label49.Location = New System.Drawing.Point(4, 42)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(29, 12)
        Me.Label49.TabIndex = 47
        Me.Label49.Text = "本区"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelToLocation
        '
        Me.LabelToLocation.AutoSize = True
        Me.LabelToLocation.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelToLocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelToLocation.Location = New System.Drawing.Point(150, 42)
        Me.LabelToLocation.Name = "LabelToLocation"
        Me.LabelToLocation.Size = New System.Drawing.Size(29, 12)
        Me.LabelToLocation.TabIndex = 46
        Me.LabelToLocation.Text = "左侧"
        Me.LabelToLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelFromLocation
        '
        Me.LabelFromLocation.AutoSize = True
        Me.LabelFromLocation.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelFromLocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelFromLocation.Location = New System.Drawing.Point(36, 42)
        Me.LabelFromLocation.Name = "LabelFromLocation"
        Me.LabelFromLocation.Size = New System.Drawing.Size(29, 12)
        Me.LabelFromLocation.TabIndex = 45
        Me.LabelFromLocation.Text = "左侧"
        Me.LabelFromLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAngleRefRtBoxIndex
        '
        Me.LabelAngleRefRtBoxIndex.AutoSize = True
        Me.LabelAngleRefRtBoxIndex.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAngleRefRtBoxIndex.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelAngleRefRtBoxIndex.Location = New System.Drawing.Point(118, 42)
        Me.LabelAngleRefRtBoxIndex.Name = "LabelAngleRefRtBoxIndex"
        Me.LabelAngleRefRtBoxIndex.Size = New System.Drawing.Size(23, 12)
        Me.LabelAngleRefRtBoxIndex.TabIndex = 44
        Me.LabelAngleRefRtBoxIndex.Text = "1区"
        Me.LabelAngleRefRtBoxIndex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelArcLocation
        '
        Me.LabelArcLocation.AutoSize = True
        Me.LabelArcLocation.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelArcLocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelArcLocation.Location = New System.Drawing.Point(36, 96)
        Me.LabelArcLocation.Name = "LabelArcLocation"
        Me.LabelArcLocation.Size = New System.Drawing.Size(29, 12)
        Me.LabelArcLocation.TabIndex = 43
        Me.LabelArcLocation.Text = "居左"
        Me.LabelArcLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAlignDir
        '
        Me.LabelAlignDir.AutoSize = True
        Me.LabelAlignDir.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAlignDir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelAlignDir.Location = New System.Drawing.Point(2, 138)
        Me.LabelAlignDir.Name = "LabelAlignDir"
        Me.LabelAlignDir.Size = New System.Drawing.Size(77, 12)
        Me.LabelAlignDir.TabIndex = 42
        Me.LabelAlignDir.Text = "再顺时针偏移"
        Me.LabelAlignDir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAlign
        '
        Me.LabelAlign.AutoSize = True
        Me.LabelAlign.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAlign.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelAlign.Location = New System.Drawing.Point(70, 96)
        Me.LabelAlign.Name = "LabelAlign"
        Me.LabelAlign.Size = New System.Drawing.Size(29, 12)
        Me.LabelAlign.TabIndex = 40
        Me.LabelAlign.Text = "左侧"
        Me.LabelAlign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(102, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 12)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "对齐一区的："
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label19.Location = New System.Drawing.Point(4, 96)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "本区"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdBLinBlock_Right
        '
        Me.RdBLinBlock_Right.AutoSize = True
        Me.RdBLinBlock_Right.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBLinBlock_Right.Location = New System.Drawing.Point(130, 114)
        Me.RdBLinBlock_Right.Name = "RdBLinBlock_Right"
        Me.RdBLinBlock_Right.Size = New System.Drawing.Size(46, 16)
        Me.RdBLinBlock_Right.TabIndex = 35
        Me.RdBLinBlock_Right.TabStop = True
        Me.RdBLinBlock_Right.Text = "右侧"
    End Sub

End Class
