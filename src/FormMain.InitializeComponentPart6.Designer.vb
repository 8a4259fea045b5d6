Partial Class FormMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.Panel2.Controls.Add(Me.Label58)
        Me.Panel2.Controls.Add(Me.TextBoxProfileOffset)
        Me.Panel2.Controls.Add(Me.CheckBoxOnlyDrawProfile)
        Me.Panel2.Controls.Add(Me.TextBoxTitleAngle1)
        Me.Panel2.Controls.Add(Me.LabelTitleAngle)
        Me.Panel2.Controls.Add(Me.Label_2_1)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.CheckBoxMirrorText)
        Me.Panel2.Controls.Add(Me.LabelPartRem)
        Me.Panel2.Controls.Add(Me.LabelShowInsideLib2)
        Me.Panel2.Controls.Add(Me.LabelShowInsideLib1)
        Me.Panel2.Controls.Add(Me.LabelPickInsideLib2)
        Me.Panel2.Controls.Add(Me.LabelPickInsideLib1)
        Me.Panel2.Controls.Add(Me.LabelSetLabel)
        Me.Panel2.Controls.Add(Me.TextBoxUpdateNum)
        Me.Panel2.Controls.Add(Me.LabelUpdNum)
        Me.Panel2.Controls.Add(Me.LabelWrapTextOpt)
        Me.Panel2.Controls.Add(Me.TextBoxWrapZValue)
        Me.Panel2.Controls.Add(Me.LabelSelectWrapArc)
        Me.Panel2.Controls.Add(Me.LabelWrapRadType)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.TextBoxWrapBaseRadius)
        Me.Panel2.Controls.Add(Me.FlowLayoutPanel2)
        Me.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel2.Controls.Add(Me.ComboBox_Lib2)
        Me.Panel2.Controls.Add(Me.ComboBox_Lib1)
        Me.Panel2.Controls.Add(Me.LabelSetupWCS)
        Me.Panel2.Controls.Add(Me.PanelFontLib)
        Me.Panel2.Controls.Add(Me.TextBoxH2_Add)
        Me.Panel2.Controls.Add(Me.TextBoxH1_Add)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.LabelDistType)
        Me.Panel2.Controls.Add(Me.Label_New1)
        Me.Panel2.Controls.Add(Me.Label_New2)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label_More)
        Me.Panel2.Controls.Add(Me.ChKAddRemStr)
        Me.Panel2.Controls.Add(Me.ChkHighLight)
        Me.Panel2.Controls.Add(Me.Label51)
        Me.Panel2.Controls.Add(Me.Label50)
        Me.Panel2.Controls.Add(Me.RtBoxText)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.TextBox_B2)
        Me.Panel2.Controls.Add(Me.TextBox_B)
        Me.Panel2.Controls.Add(Me.LabelLineWidth)
        Me.Panel2.Controls.Add(Me.TextBoxLineWidth2)
        Me.Panel2.Controls.Add(Me.TextBoxLineWidth1)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.TextBoxPhase)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.TextBox_Z)
        Me.Panel2.Controls.Add(Me.TextBox_Y)
        Me.Panel2.Controls.Add(Me.TextBox_X)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.LabelColorHide)
        Me.Panel2.Controls.Add(Me.LabelColor2)
        Me.Panel2.Controls.Add(Me.LabelColor1)
        Me.Panel2.Controls.Add(Me.Label_FB)
        Me.Panel2.Controls.Add(Me.Label_FA)
        Me.Panel2.Controls.Add(Me.LabelOther)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.LabelWidth)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.TextBoxLD)
        Me.Panel2.Controls.Add(Me.LabelSpace)
        Me.Panel2.Controls.Add(Me.TextBoxSPACE)
        Me.Panel2.Controls.Add(Me.Label_012)
        Me.Panel2.Controls.Add(Me.TextBoxW2)
        Me.Panel2.Controls.Add(Me.TextBoxW1)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.TextBox8)
        Me.Panel2.Controls.Add(Me.TextBoxD2)
        Me.Panel2.Controls.Add(Me.TextBoxD1)
        Me.Panel2.Controls.Add(Me.TextBoxLib2)
        Me.Panel2.Controls.Add(Me.TextBoxLib1)
        Me.Panel2.Controls.Add(Me.TextBoxH2)
        Me.Panel2.Controls.Add(Me.TextBoxH1)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(818, 240)
        Me.Panel2.TabIndex = 0
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.AutoSize = True
        Me.FlowLayoutPanel3.Controls.Add(Me.Label22)
        Me.FlowLayoutPanel3.Controls.Add(Me.CmbLayer)
        Me.FlowLayoutPanel3.Controls.Add(Me.LabelSelectLayer)
        Me.FlowLayoutPanel3.Controls.Add(Me.TextBoxCustomLayer)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(236, 128)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(177, 21)
        Me.FlowLayoutPanel3.TabIndex = 165
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label22.Location = New System.Drawing.Point(0, 4)
        Me.Label22.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 12)
        Me.Label22.TabIndex = 164
        Me.Label22.Text = "图层设置"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CmbLayer
        '
        Me.CmbLayer.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CmbLayer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLayer.DropDownWidth = 68
        Me.CmbLayer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmbLayer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbLayer.FormattingEnabled = True
        Me.CmbLayer.IntegralHeight = False
        Me.CmbLayer.ItemHeight = 12
        Me.CmbLayer.Items.AddRange(New Object() {"工作层", "指定层", "原始层"})
        Me.CmbLayer.Location = New System.Drawing.Point(55, 0)
        Me.CmbLayer.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.CmbLayer.Name = "CmbLayer"
        Me.CmbLayer.Size = New System.Drawing.Size(68, 20)
        Me.CmbLayer.TabIndex = 161
        '
        'LabelSelectLayer
        '
        Me.LabelSelectLayer.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelSelectLayer.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectLayer.Image = My.Resources.Resources.clickOne
        Me.LabelSelectLayer.Location = New System.Drawing.Point(125, 1)
        Me.LabelSelectLayer.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.LabelSelectLayer.Name = "LabelSelectLayer"
        Me.LabelSelectLayer.Size = New System.Drawing.Size(18, 18)
        Me.LabelSelectLayer.TabIndex = 163
        Me.LabelSelectLayer.Text = "  "
        Me.LabelSelectLayer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectLayer, "选择对象，获取对象图层")
        '
        'TextBoxCustomLayer
        '
        Me.TextBoxCustomLayer.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxCustomLayer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCustomLayer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxCustomLayer.Location = New System.Drawing.Point(145, 0)
        Me.TextBoxCustomLayer.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxCustomLayer.Name = "TextBoxCustomLayer"
        Me.TextBoxCustomLayer.Size = New System.Drawing.Size(32, 21)
        Me.TextBoxCustomLayer.TabIndex = 162
        Me.TextBoxCustomLayer.Text = "256"
        '
        'TextBoxSpaceCharWidthBy
        '
        Me.TextBoxSpaceCharWidthBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSpaceCharWidthBy.Location = New System.Drawing.Point(485, 54)
        Me.TextBoxSpaceCharWidthBy.MaxLength = 1
        Me.TextBoxSpaceCharWidthBy.Name = "TextBoxSpaceCharWidthBy"
        Me.TextBoxSpaceCharWidthBy.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxSpaceCharWidthBy.TabIndex = 160
        Me.TextBoxSpaceCharWidthBy.Text = "L"
        Me.TextBoxSpaceCharWidthBy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBoxSpaceCharWidthBy, "用本字符宽度替代空格宽度。(在内部字库和外部字库中，如果已经创建了空格字符，则不再替代)")
        '
        'LabelSpecifyView
        '
        Me.LabelSpecifyView.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSpecifyView.ImageIndex = 12
        Me.LabelSpecifyView.ImageList = Me.ImageListToolBar
        Me.LabelSpecifyView.Location = New System.Drawing.Point(434, 128)
        Me.LabelSpecifyView.Name = "LabelSpecifyView"
        Me.LabelSpecifyView.Size = New System.Drawing.Size(18, 18)
        Me.LabelSpecifyView.TabIndex = 159
        Me.LabelSpecifyView.Text = "  "
        Me.LabelSpecifyView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSpecifyView, "指定一点，快速摆正视图。可连续指定")
        '
        'LabelSetupHideChar
        '
        Me.LabelSetupHideChar.AutoSize = True
        Me.LabelSetupHideChar.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSetupHideChar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSetupHideChar.Location = New System.Drawing.Point(492, 130)
        Me.LabelSetupHideChar.Name = "LabelSetupHideChar"
        Me.LabelSetupHideChar.Size = New System.Drawing.Size(65, 12)
        Me.LabelSetupHideChar.TabIndex = 158
        Me.LabelSetupHideChar.Text = "设置隐形字"
        Me.LabelSetupHideChar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSetupHideChar, "设置当前输入区的隐形字符参数")
        '
        'LabelAdvancedCharDistSetup
        '
        Me.LabelAdvancedCharDistSetup.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAdvancedCharDistSetup.ImageIndex = 11
        Me.LabelAdvancedCharDistSetup.ImageList = Me.ImageListToolBar
        Me.LabelAdvancedCharDistSetup.Location = New System.Drawing.Point(462, 128)
        Me.LabelAdvancedCharDistSetup.Name = "LabelAdvancedCharDistSetup"
        Me.LabelAdvancedCharDistSetup.Size = New System.Drawing.Size(18, 18)
        Me.LabelAdvancedCharDistSetup.TabIndex = 157
        Me.LabelAdvancedCharDistSetup.Text = "  "
        Me.LabelAdvancedCharDistSetup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelAdvancedCharDistSetup, "当前输入区高级字间距")
        '
        'TextBoxTitleAngle2
        '
        Me.TextBoxTitleAngle2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTitleAngle2.Location = New System.Drawing.Point(408, 50)
        Me.TextBoxTitleAngle2.Name = "TextBoxTitleAngle2"
        Me.TextBoxTitleAngle2.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxTitleAngle2.TabIndex = 156
        Me.TextBoxTitleAngle2.Text = "0"
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.Label43.Location = New System.Drawing.Point(454, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(1, 75)
        Me.Label43.TabIndex = 155
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.Label60.Location = New System.Drawing.Point(300, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(1, 75)
        Me.Label60.TabIndex = 154
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.Label59.Location = New System.Drawing.Point(234, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(1, 75)
        Me.Label59.TabIndex = 153
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.Label58.Location = New System.Drawing.Point(130, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(1, 75)
        Me.Label58.TabIndex = 152
        '
        'TextBoxProfileOffset
        '
        Me.TextBoxProfileOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxProfileOffset.ForeColor = System.Drawing.Color.Maroon
        Me.TextBoxProfileOffset.Location = New System.Drawing.Point(676, 128)
        Me.TextBoxProfileOffset.Name = "TextBoxProfileOffset"
        Me.TextBoxProfileOffset.Size = New System.Drawing.Size(38, 21)
        Me.TextBoxProfileOffset.TabIndex = 151
        Me.TextBoxProfileOffset.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBoxProfileOffset, "这里的偏置量，指的是整体文字轮廓偏置量。各区轮廓偏置量，软件内置为零。")
        '
        'CheckBoxOnlyDrawProfile
        '
        Me.CheckBoxOnlyDrawProfile.AutoSize = True
        Me.CheckBoxOnlyDrawProfile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxOnlyDrawProfile.ForeColor = System.Drawing.Color.Maroon
        Me.CheckBoxOnlyDrawProfile.Location = New System.Drawing.Point(572, 128)
        Me.CheckBoxOnlyDrawProfile.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxOnlyDrawProfile.Name = "CheckBoxOnlyDrawProfile"
        Me.CheckBoxOnlyDrawProfile.Size = New System.Drawing.Size(99, 16)
        Me.CheckBoxOnlyDrawProfile.TabIndex = 150
        Me.CheckBoxOnlyDrawProfile.Text = "调试 轮廓偏置"
        Me.CheckBoxOnlyDrawProfile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxOnlyDrawProfile.UseVisualStyleBackColor = True
        '
        'TextBoxTitleAngle1
        '
        Me.TextBoxTitleAngle1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTitleAngle1.Location = New System.Drawing.Point(408, 28)
        Me.TextBoxTitleAngle1.Name = "TextBoxTitleAngle1"
        Me.TextBoxTitleAngle1.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxTitleAngle1.TabIndex = 4
        Me.TextBoxTitleAngle1.Text = "0"
        '
        'LabelTitleAngle
        '
        Me.LabelTitleAngle.AutoSize = True
        Me.LabelTitleAngle.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTitleAngle.Location = New System.Drawing.Point(408, 4)
        Me.LabelTitleAngle.Name = "LabelTitleAngle"
        Me.LabelTitleAngle.Size = New System.Drawing.Size(41, 12)
        Me.LabelTitleAngle.TabIndex = 3
        Me.LabelTitleAngle.Text = "倾斜角"
        Me.LabelTitleAngle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_2_1
        '
        Me.Label_2_1.AutoSize = True
        Me.Label_2_1.Location = New System.Drawing.Point(570, 4)
        Me.Label_2_1.Name = "Label_2_1"
        Me.Label_2_1.Size = New System.Drawing.Size(137, 12)
        Me.Label_2_1.TabIndex = 149
        Me.Label_2_1.Text = "二类字对齐一类字位置10"
        Me.Label_2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(717, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(1, 24)
        Me.Label21.TabIndex = 148
        Me.Label21.Text = "线条"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label18.Location = New System.Drawing.Point(562, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(1, 24)
        Me.Label18.TabIndex = 147
        Me.Label18.Text = "线条"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.TextBoxVerDistChar2ToChar1)
        Me.Panel4.Controls.Add(Me.Label_DelatScondChar)
        Me.Panel4.Controls.Add(Me.RdBTop)
        Me.Panel4.Controls.Add(Me.RdBBottom)
        Me.Panel4.Controls.Add(Me.RdBMid)
        Me.Panel4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel4.Location = New System.Drawing.Point(562, 24)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(156, 52)
        Me.Panel4.TabIndex = 146
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(6, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "再偏移"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxVerDistChar2ToChar1
        '
        Me.TextBoxVerDistChar2ToChar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxVerDistChar2ToChar1.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxVerDistChar2ToChar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxVerDistChar2ToChar1.ForeColor = System.Drawing.Color.White
        Me.TextBoxVerDistChar2ToChar1.Location = New System.Drawing.Point(78, 25)
        Me.TextBoxVerDistChar2ToChar1.MaxLength = 0
        Me.TextBoxVerDistChar2ToChar1.Name = "TextBoxVerDistChar2ToChar1"
        Me.TextBoxVerDistChar2ToChar1.Size = New System.Drawing.Size(72, 21)
        Me.TextBoxVerDistChar2ToChar1.TabIndex = 35
        Me.TextBoxVerDistChar2ToChar1.Text = "0"
        '
        'Label_DelatScondChar
        '
        Me.Label_DelatScondChar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_DelatScondChar.AutoSize = True
        Me.Label_DelatScondChar.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_DelatScondChar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_DelatScondChar.Location = New System.Drawing.Point(54, 26)
        Me.Label_DelatScondChar.Name = "Label_DelatScondChar"
        Me.Label_DelatScondChar.Size = New System.Drawing.Size(17, 12)
        Me.Label_DelatScondChar.TabIndex = 36
        Me.Label_DelatScondChar.Text = "**"
        Me.Label_DelatScondChar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_DelatScondChar, "通过两点确定二类字相对于一类字的径向偏移量")
        '
        'RdBTop
        '
        Me.RdBTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdBTop.AutoSize = True
        Me.RdBTop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBTop.Location = New System.Drawing.Point(4, 3)
        Me.RdBTop.Name = "RdBTop"
        Me.RdBTop.Size = New System.Drawing.Size(46, 16)
        Me.RdBTop.TabIndex = 0
        Me.RdBTop.TabStop = True
        Me.RdBTop.Text = "顶部"
        Me.RdBTop.UseVisualStyleBackColor = True
        '
        'RdBBottom
        '
        Me.RdBBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdBBottom.AutoSize = True
        Me.RdBBottom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBBottom.Location = New System.Drawing.Point(54, 3)
        Me.RdBBottom.Name = "RdBBottom"
        Me.RdBBottom.Size = New System.Drawing.Size(46, 16)
        Me.RdBBottom.TabIndex = 2
        Me.RdBBottom.TabStop = True
        Me.RdBBottom.Text = "底部"
        Me.RdBBottom.UseVisualStyleBackColor = True
        '
        'RdBMid
        '
        Me.RdBMid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdBMid.AutoSize = True
        Me.RdBMid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBMid.Location = New System.Drawing.Point(104, 3)
        Me.RdBMid.Name = "RdBMid"
        Me.RdBMid.Size = New System.Drawing.Size(46, 16)
        Me.RdBMid.TabIndex = 1
        Me.RdBMid.TabStop = True
        Me.RdBMid.Text = "中间"
        Me.RdBMid.UseVisualStyleBackColor = True
        '
        'CheckBoxMirrorText
        '
        Me.CheckBoxMirrorText.AutoSize = True
        Me.CheckBoxMirrorText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxMirrorText.ForeColor = System.Drawing.Color.Maroon
        Me.CheckBoxMirrorText.Location = New System.Drawing.Point(106, 128)
        Me.CheckBoxMirrorText.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxMirrorText.Name = "CheckBoxMirrorText"
        Me.CheckBoxMirrorText.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxMirrorText.TabIndex = 145
        Me.CheckBoxMirrorText.Text = "镜像"
        Me.CheckBoxMirrorText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.CheckBoxMirrorText, "镜像当前文字（以整体中心角度线作为基准进行镜像）")
        Me.CheckBoxMirrorText.UseVisualStyleBackColor = True
        '
        'LabelPartRem
        '
        Me.LabelPartRem.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPartRem.ForeColor = System.Drawing.Color.Maroon
        Me.LabelPartRem.Image = CType(resources.GetObject("LabelPartRem.Image"), System.Drawing.Image)
        Me.LabelPartRem.Location = New System.Drawing.Point(240, 152)
        Me.LabelPartRem.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelPartRem.Name = "LabelPartRem"
        Me.LabelPartRem.Size = New System.Drawing.Size(20, 20)
        Me.LabelPartRem.TabIndex = 144
        Me.LabelPartRem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelPartRem, "给当前输入区添加注释")
        '
        'LabelShowInsideLib2
        '
        Me.LabelShowInsideLib2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelShowInsideLib2.ForeColor = System.Drawing.Color.Maroon
        Me.LabelShowInsideLib2.ImageIndex = 4
        Me.LabelShowInsideLib2.ImageList = Me.ImageListToolBar
        Me.LabelShowInsideLib2.Location = New System.Drawing.Point(674, 208)
        Me.LabelShowInsideLib2.Name = "LabelShowInsideLib2"
        Me.LabelShowInsideLib2.Size = New System.Drawing.Size(20, 20)
        Me.LabelShowInsideLib2.TabIndex = 142
        Me.LabelShowInsideLib2.Text = "  "
        Me.LabelShowInsideLib2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.LabelShowInsideLib2, "显示二类字的内部字库")
        '
        'LabelShowInsideLib1
        '
        Me.LabelShowInsideLib1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelShowInsideLib1.ForeColor = System.Drawing.Color.Maroon
        Me.LabelShowInsideLib1.ImageIndex = 4
        Me.LabelShowInsideLib1.ImageList = Me.ImageListToolBar
        Me.LabelShowInsideLib1.Location = New System.Drawing.Point(674, 186)
        Me.LabelShowInsideLib1.Name = "LabelShowInsideLib1"
        Me.LabelShowInsideLib1.Size = New System.Drawing.Size(20, 20)
        Me.LabelShowInsideLib1.TabIndex = 141
        Me.LabelShowInsideLib1.Text = "  "
        Me.LabelShowInsideLib1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.LabelShowInsideLib1, "显示一类字的内部字库")
        '
        'LabelPickInsideLib2
        '
        Me.LabelPickInsideLib2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPickInsideLib2.ForeColor = System.Drawing.Color.Maroon
        Me.LabelPickInsideLib2.ImageIndex = 3
        Me.LabelPickInsideLib2.ImageList = Me.ImageListToolBar
        Me.LabelPickInsideLib2.Location = New System.Drawing.Point(636, 204)
        Me.LabelPickInsideLib2.Name = "LabelPickInsideLib2"
        Me.LabelPickInsideLib2.Size = New System.Drawing.Size(20, 20)
        Me.LabelPickInsideLib2.TabIndex = 140
        Me.LabelPickInsideLib2.Text = "  "
        Me.LabelPickInsideLib2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.LabelPickInsideLib2, "选择字符中心线，指定二类字的内部字库")
        '
        'LabelPickInsideLib1
        '
        Me.LabelPickInsideLib1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPickInsideLib1.ForeColor = System.Drawing.Color.Maroon
        Me.LabelPickInsideLib1.ImageIndex = 3
        Me.LabelPickInsideLib1.ImageList = Me.ImageListToolBar
        Me.LabelPickInsideLib1.Location = New System.Drawing.Point(638, 181)
        Me.LabelPickInsideLib1.Name = "LabelPickInsideLib1"
        Me.LabelPickInsideLib1.Size = New System.Drawing.Size(20, 20)
        Me.LabelPickInsideLib1.TabIndex = 139
        Me.LabelPickInsideLib1.Text = "  "
        Me.LabelPickInsideLib1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.LabelPickInsideLib1, "选择字符中心线，指定一类字的内部字库")
        '
        'LabelSetLabel
        '
        Me.LabelSetLabel.AutoSize = True
        Me.LabelSetLabel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSetLabel.ForeColor = System.Drawing.Color.Maroon
        Me.LabelSetLabel.Location = New System.Drawing.Point(268, 156)
        Me.LabelSetLabel.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelSetLabel.Name = "LabelSetLabel"
        Me.LabelSetLabel.Size = New System.Drawing.Size(29, 12)
        Me.LabelSetLabel.TabIndex = 138
        Me.LabelSetLabel.Text = "设置"
        Me.LabelSetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxUpdateNum
        '
        Me.TextBoxUpdateNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxUpdateNum.ForeColor = System.Drawing.Color.Maroon
        Me.TextBoxUpdateNum.Location = New System.Drawing.Point(62, 128)
        Me.TextBoxUpdateNum.Name = "TextBoxUpdateNum"
        Me.TextBoxUpdateNum.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxUpdateNum.TabIndex = 137
        Me.TextBoxUpdateNum.Text = "000"
        '
        'LabelUpdNum
        '
        Me.LabelUpdNum.AutoSize = True
        Me.LabelUpdNum.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelUpdNum.ForeColor = System.Drawing.Color.Maroon
        Me.LabelUpdNum.Location = New System.Drawing.Point(4, 130)
        Me.LabelUpdNum.Name = "LabelUpdNum"
        Me.LabelUpdNum.Size = New System.Drawing.Size(53, 12)
        Me.LabelUpdNum.TabIndex = 136
        Me.LabelUpdNum.Text = "更新编号"
        Me.LabelUpdNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelWrapTextOpt
        '
        Me.LabelWrapTextOpt.AutoSize = True
        Me.LabelWrapTextOpt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelWrapTextOpt.ForeColor = System.Drawing.Color.Maroon
        Me.LabelWrapTextOpt.Location = New System.Drawing.Point(556, 154)
        Me.LabelWrapTextOpt.Name = "LabelWrapTextOpt"
        Me.LabelWrapTextOpt.Size = New System.Drawing.Size(101, 12)
        Me.LabelWrapTextOpt.TabIndex = 135
        Me.LabelWrapTextOpt.Text = "创建曲面贴合文字"
        Me.LabelWrapTextOpt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxWrapZValue
        '
        Me.TextBoxWrapZValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxWrapZValue.ForeColor = System.Drawing.Color.Maroon
        Me.TextBoxWrapZValue.Location = New System.Drawing.Point(662, 152)
        Me.TextBoxWrapZValue.Name = "TextBoxWrapZValue"
        Me.TextBoxWrapZValue.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxWrapZValue.TabIndex = 134
        Me.TextBoxWrapZValue.Text = "150"
        '
        'LabelSelectWrapArc
        '
        Me.LabelSelectWrapArc.AutoSize = True
        Me.LabelSelectWrapArc.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectWrapArc.Image = My.Resources.Resources.clickOne
        Me.LabelSelectWrapArc.Location = New System.Drawing.Point(470, 154)
        Me.LabelSelectWrapArc.Name = "LabelSelectWrapArc"
        Me.LabelSelectWrapArc.Size = New System.Drawing.Size(17, 12)
        Me.LabelSelectWrapArc.TabIndex = 133
        Me.LabelSelectWrapArc.Text = "  "
        Me.LabelSelectWrapArc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectWrapArc, "选择对象是圆弧，从圆弧中获取贴合基准半径")
        '
        'LabelWrapRadType
        '
        Me.LabelWrapRadType.AutoSize = True
        Me.LabelWrapRadType.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelWrapRadType.ForeColor = System.Drawing.Color.Maroon
        Me.LabelWrapRadType.Location = New System.Drawing.Point(412, 154)
        Me.LabelWrapRadType.Name = "LabelWrapRadType"
        Me.LabelWrapRadType.Size = New System.Drawing.Size(53, 12)
        Me.LabelWrapRadType.TabIndex = 131
        Me.LabelWrapRadType.Text = "整体半径"
        Me.LabelWrapRadType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Maroon
        Me.Label12.Location = New System.Drawing.Point(320, 154)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(89, 12)
        Me.Label12.TabIndex = 130
        Me.Label12.Text = "贴合基准半径："
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxWrapBaseRadius
        '
        Me.TextBoxWrapBaseRadius.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxWrapBaseRadius.ForeColor = System.Drawing.Color.Maroon
        Me.TextBoxWrapBaseRadius.Location = New System.Drawing.Point(494, 152)
        Me.TextBoxWrapBaseRadius.Name = "TextBoxWrapBaseRadius"
        Me.TextBoxWrapBaseRadius.Size = New System.Drawing.Size(56, 21)
        Me.TextBoxWrapBaseRadius.TabIndex = 129
        Me.TextBoxWrapBaseRadius.Text = "235"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.RdbWinFont2)
        Me.FlowLayoutPanel2.Controls.Add(Me.RdbOutFont2)
        Me.FlowLayoutPanel2.Controls.Add(Me.RdbInFont2)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(70, 101)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(144, 16)
        Me.FlowLayoutPanel2.TabIndex = 127
        '
        'RdbWinFont2
        '
        Me.RdbWinFont2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbWinFont2.AutoSize = True
        Me.RdbWinFont2.Checked = True
        Me.RdbWinFont2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbWinFont2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbWinFont2.Location = New System.Drawing.Point(0, 0)
        Me.RdbWinFont2.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.RdbWinFont2.Name = "RdbWinFont2"
        Me.RdbWinFont2.Size = New System.Drawing.Size(46, 16)
        Me.RdbWinFont2.TabIndex = 123
        Me.RdbWinFont2.TabStop = True
        Me.RdbWinFont2.Text = "系统"
        Me.ToolTip1.SetToolTip(Me.RdbWinFont2, "使用系统字库。如果底色为黄色，表示调用的是NX内部函数，速度可能稍微慢些，但是对字库的兼容性更好。修改方法：打开菜单， 设置" &
        " - 选项 - 使用NX函数创建字库")
        Me.RdbWinFont2.UseVisualStyleBackColor = True
        '
        'RdbOutFont2
        '
        Me.RdbOutFont2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbOutFont2.AutoSize = True
        Me.RdbOutFont2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbOutFont2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbOutFont2.Location = New System.Drawing.Point(49, 0)
        Me.RdbOutFont2.Margin = New System.Windows.Forms.Padding(1, 0, 2, 0)
        Me.RdbOutFont2.Name = "RdbOutFont2"
        Me.RdbOutFont2.Size = New System.Drawing.Size(46, 16)
        Me.RdbOutFont2.TabIndex = 124
        Me.RdbOutFont2.Text = "外部"
        Me.ToolTip1.SetToolTip(Me.RdbOutFont2, "使用外部自定义字库")
        Me.RdbOutFont2.UseVisualStyleBackColor = True
        '
        'RdbInFont2
        '
        Me.RdbInFont2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbInFont2.AutoSize = True
        Me.RdbInFont2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbInFont2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbInFont2.Location = New System.Drawing.Point(98, 0)
        Me.RdbInFont2.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.RdbInFont2.Name = "RdbInFont2"
        Me.RdbInFont2.Size = New System.Drawing.Size(46, 16)
        Me.RdbInFont2.TabIndex = 125
        Me.RdbInFont2.Text = "内部"
        Me.ToolTip1.SetToolTip(Me.RdbInFont2, "使用内部自定义字库")
        Me.RdbInFont2.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.RdbWinFont1)
        Me.FlowLayoutPanel1.Controls.Add(Me.RdbOutFont1)
        Me.FlowLayoutPanel1.Controls.Add(Me.RdbInFont1)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(70, 78)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(144, 16)
        Me.FlowLayoutPanel1.TabIndex = 126
        '
        'RdbWinFont1
        '
        Me.RdbWinFont1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbWinFont1.AutoSize = True
        Me.RdbWinFont1.BackColor = System.Drawing.SystemColors.Control
        Me.RdbWinFont1.Checked = True
        Me.RdbWinFont1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbWinFont1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbWinFont1.Location = New System.Drawing.Point(0, 0)
        Me.RdbWinFont1.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.RdbWinFont1.Name = "RdbWinFont1"
        Me.RdbWinFont1.Size = New System.Drawing.Size(46, 16)
        Me.RdbWinFont1.TabIndex = 120
        Me.RdbWinFont1.TabStop = True
        Me.RdbWinFont1.Text = "系统"
        Me.ToolTip1.SetToolTip(Me.RdbWinFont1, "使用系统字库。如果底色为黄色，表示调用的是NX内部函数，速度可能稍微慢些，但是对字库的兼容性更好。修改方法：打开菜单， 设置" &
        " - 选项 - 使用NX函数创建字库")
        Me.RdbWinFont1.UseVisualStyleBackColor = False
        '
        'RdbOutFont1
        '
        Me.RdbOutFont1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbOutFont1.AutoSize = True
        Me.RdbOutFont1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbOutFont1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbOutFont1.Location = New System.Drawing.Point(49, 0)
        Me.RdbOutFont1.Margin = New System.Windows.Forms.Padding(1, 0, 2, 0)
        Me.RdbOutFont1.Name = "RdbOutFont1"
        Me.RdbOutFont1.Size = New System.Drawing.Size(46, 16)
        Me.RdbOutFont1.TabIndex = 121
        Me.RdbOutFont1.Text = "外部"
        Me.ToolTip1.SetToolTip(Me.RdbOutFont1, "使用外部自定义字库")
        Me.RdbOutFont1.UseVisualStyleBackColor = True
        '
        'RdbInFont1
        '
        Me.RdbInFont1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbInFont1.AutoSize = True
        Me.RdbInFont1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbInFont1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbInFont1.Location = New System.Drawing.Point(98, 0)
        Me.RdbInFont1.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.RdbInFont1.Name = "RdbInFont1"
        Me.RdbInFont1.Size = New System.Drawing.Size(46, 16)
        Me.RdbInFont1.TabIndex = 122
        Me.RdbInFont1.Text = "内部"
        Me.ToolTip1.SetToolTip(Me.RdbInFont1, "使用内部自定义字库")
        Me.RdbInFont1.UseVisualStyleBackColor = True
        '
        'ComboBox_Lib2
        '
        Me.ComboBox_Lib2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Lib2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Lib2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Lib2.FormattingEnabled = True
        Me.ComboBox_Lib2.Items.AddRange(New Object() {"NoName"})
        Me.ComboBox_Lib2.Location = New System.Drawing.Point(401, 102)
        Me.ComboBox_Lib2.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox_Lib2.MaxDropDownItems = 50
        Me.ComboBox_Lib2.Name = "ComboBox_Lib2"
        Me.ComboBox_Lib2.Size = New System.Drawing.Size(92, 20)
        Me.ComboBox_Lib2.TabIndex = 119
        '
        'ComboBox_Lib1
        '
        Me.ComboBox_Lib1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Lib1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Lib1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_Lib1.FormattingEnabled = True
        Me.ComboBox_Lib1.Items.AddRange(New Object() {"NoName"})
        Me.ComboBox_Lib1.Location = New System.Drawing.Point(282, 87)
        Me.ComboBox_Lib1.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox_Lib1.MaxDropDownItems = 50
        Me.ComboBox_Lib1.Name = "ComboBox_Lib1"
        Me.ComboBox_Lib1.Size = New System.Drawing.Size(92, 20)
        Me.ComboBox_Lib1.TabIndex = 118
        '
        'LabelSetupWCS
        '
        Me.LabelSetupWCS.AutoSize = True
        Me.LabelSetupWCS.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSetupWCS.ForeColor = System.Drawing.Color.Maroon
        Me.LabelSetupWCS.Location = New System.Drawing.Point(756, 24)
        Me.LabelSetupWCS.Name = "LabelSetupWCS"
        Me.LabelSetupWCS.Size = New System.Drawing.Size(47, 12)
        Me.LabelSetupWCS.TabIndex = 117
        Me.LabelSetupWCS.Text = "设置WCS"
        Me.LabelSetupWCS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelFontLib
        '
        Me.PanelFontLib.AutoSize = True
        Me.PanelFontLib.Controls.Add(Me.RdBFont2)
        Me.PanelFontLib.Controls.Add(Me.RdBFont1)
        Me.PanelFontLib.Controls.Add(Me.ChkEq1)
        Me.PanelFontLib.Controls.Add(Me.ChkEq2)
        Me.PanelFontLib.Location = New System.Drawing.Point(0, 26)
        Me.PanelFontLib.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelFontLib.Name = "PanelFontLib"
        Me.PanelFontLib.Size = New System.Drawing.Size(114, 48)
        Me.PanelFontLib.TabIndex = 116
        '
        'RdBFont2
        '
        Me.RdBFont2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RdBFont2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBFont2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdBFont2.Location = New System.Drawing.Point(2, 26)
        Me.RdBFont2.Margin = New System.Windows.Forms.Padding(0)
        Me.RdBFont2.Name = "RdBFont2"
        Me.RdBFont2.Size = New System.Drawing.Size(68, 22)
        Me.RdBFont2.TabIndex = 1
        Me.RdBFont2.Text = "二类字1"
        Me.ToolTip1.SetToolTip(Me.RdBFont2, "点击后，当前输入区可输入二类字")
        Me.RdBFont2.UseVisualStyleBackColor = True
        '
        'RdBFont1
        '
        Me.RdBFont1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RdBFont1.Checked = True
        Me.RdBFont1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBFont1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdBFont1.Location = New System.Drawing.Point(2, 2)
        Me.RdBFont1.Margin = New System.Windows.Forms.Padding(0)
        Me.RdBFont1.Name = "RdBFont1"
        Me.RdBFont1.Size = New System.Drawing.Size(68, 22)
        Me.RdBFont1.TabIndex = 0
        Me.RdBFont1.TabStop = True
        Me.RdBFont1.Text = "一类字1"
        Me.ToolTip1.SetToolTip(Me.RdBFont1, "点击后，当前输入区可输入一类字")
        Me.RdBFont1.UseVisualStyleBackColor = True
        '
        'ChkEq1
        '
        Me.ChkEq1.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkEq1.BackColor = System.Drawing.SystemColors.Control
        Me.ChkEq1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkEq1.Location = New System.Drawing.Point(72, 2)
        Me.ChkEq1.Margin = New System.Windows.Forms.Padding(0)
        Me.ChkEq1.Name = "ChkEq1"
        Me.ChkEq1.Size = New System.Drawing.Size(42, 22)
        Me.ChkEq1.TabIndex = 60
        Me.ChkEq1.Text = "等宽"
        Me.ToolTip1.SetToolTip(Me.ChkEq1, "等宽排列时，所有字体宽度以一类字符H为准。如果没有H字符，则以一类字空格为准")
        Me.ChkEq1.UseVisualStyleBackColor = True
        '
        'ChkEq2
        '
        Me.ChkEq2.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkEq2.BackColor = System.Drawing.SystemColors.Control
        Me.ChkEq2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkEq2.Location = New System.Drawing.Point(72, 26)
        Me.ChkEq2.Margin = New System.Windows.Forms.Padding(0)
        Me.ChkEq2.Name = "ChkEq2"
        Me.ChkEq2.Size = New System.Drawing.Size(42, 22)
        Me.ChkEq2.TabIndex = 60
        Me.ChkEq2.Text = "等宽"
        Me.ToolTip1.SetToolTip(Me.ChkEq2, "等宽排列时，所有字体宽度以二类字符H为准。如果没有H字符，则以二类字空格为准")
        Me.ChkEq2.UseVisualStyleBackColor = False
        '
        'TextBoxH2_Add
        '
        Me.TextBoxH2_Add.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxH2_Add.Location = New System.Drawing.Point(196, 50)
        Me.TextBoxH2_Add.MaxLength = 0
        Me.TextBoxH2_Add.Name = "TextBoxH2_Add"
        Me.TextBoxH2_Add.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxH2_Add.TabIndex = 115
        Me.ToolTip1.SetToolTip(Me.TextBoxH2_Add, "在字高基础上做微量调整")
        '
        'TextBoxH1_Add
        '
        Me.TextBoxH1_Add.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxH1_Add.Location = New System.Drawing.Point(196, 28)
        Me.TextBoxH1_Add.MaxLength = 0
        Me.TextBoxH1_Add.Name = "TextBoxH1_Add"
        Me.TextBoxH1_Add.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxH1_Add.TabIndex = 114
        Me.TextBoxH1_Add.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBoxH1_Add, "在字高基础上做微量调整")
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(198, 4)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 113
        Me.Label17.Text = "微调"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label17, "在字高基础上做微量调整")
        '
        'LabelDistType
        '
        Me.LabelDistType.AutoSize = True
        Me.LabelDistType.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDistType.Location = New System.Drawing.Point(268, 4)
        Me.LabelDistType.Name = "LabelDistType"
        Me.LabelDistType.Size = New System.Drawing.Size(29, 12)
        Me.LabelDistType.TabIndex = 112
        Me.LabelDistType.Text = "弧长"
        Me.LabelDistType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelDistType, "字间距有两种：一种是直接测量得到的弦长； 一种是沿圆弧测量得到的弧长")
        '
        'Label_New1
        '
        Me.Label_New1.AutoSize = True
        Me.Label_New1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_New1.Location = New System.Drawing.Point(650, 80)
        Me.Label_New1.Name = "Label_New1"
        Me.Label_New1.Size = New System.Drawing.Size(29, 12)
        Me.Label_New1.TabIndex = 111
        Me.Label_New1.Text = "创建"
        Me.Label_New1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_New1, "直接使用现有的圆弧排列的文字创建外部字库")
        '
        'Label_New2
        '
        Me.Label_New2.AutoSize = True
        Me.Label_New2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_New2.Location = New System.Drawing.Point(650, 103)
        Me.Label_New2.Name = "Label_New2"
        Me.Label_New2.Size = New System.Drawing.Size(29, 12)
        Me.Label_New2.TabIndex = 110
        Me.Label_New2.Text = "创建"
        Me.Label_New2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_New2, "直接使用现有的圆弧排列的文字创建外部字库")
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Maroon
        Me.Label28.Image = My.Resources.Resources.RadiusMove
        Me.Label28.Location = New System.Drawing.Point(784, 90)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(17, 12)
        Me.Label28.TabIndex = 108
        Me.Label28.Text = "  "
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label28, "沿半径方向平移")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Maroon
        Me.Label14.Image = My.Resources.Resources.RepeatHS
        Me.Label14.Location = New System.Drawing.Point(760, 90)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 12)
        Me.Label14.TabIndex = 107
        Me.Label14.Text = "  "
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label14, "清零")
        '
        'Label_More
        '
        Me.Label_More.AutoSize = True
        Me.Label_More.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_More.Location = New System.Drawing.Point(504, 4)
        Me.Label_More.Name = "Label_More"
        Me.Label_More.Size = New System.Drawing.Size(53, 12)
        Me.Label_More.TabIndex = 106
        Me.Label_More.Text = "高级设置"
        Me.Label_More.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChKAddRemStr
        '
        Me.ChKAddRemStr.AutoSize = True
        Me.ChKAddRemStr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChKAddRemStr.ForeColor = System.Drawing.Color.Maroon
        Me.ChKAddRemStr.Location = New System.Drawing.Point(142, 154)
        Me.ChKAddRemStr.Margin = New System.Windows.Forms.Padding(2)
        Me.ChKAddRemStr.Name = "ChKAddRemStr"
        Me.ChKAddRemStr.Size = New System.Drawing.Size(69, 16)
        Me.ChKAddRemStr.TabIndex = 101
        Me.ChKAddRemStr.Text = "加入注释"
        Me.ChKAddRemStr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChKAddRemStr.UseVisualStyleBackColor = True
        '
        'ChkHighLight
        '
        Me.ChkHighLight.AutoSize = True
        Me.ChkHighLight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkHighLight.ForeColor = System.Drawing.Color.Maroon
        Me.ChkHighLight.Location = New System.Drawing.Point(156, 128)
        Me.ChkHighLight.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkHighLight.Name = "ChkHighLight"
        Me.ChkHighLight.Size = New System.Drawing.Size(69, 16)
        Me.ChkHighLight.TabIndex = 99
        Me.ChkHighLight.Text = "高亮显示"
        Me.ChkHighLight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkHighLight.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Maroon
        Me.Label51.Location = New System.Drawing.Point(738, 90)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(17, 12)
        Me.Label51.TabIndex = 98
        Me.Label51.Text = "**"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label51, "通过两个点的增量来修改排布中心点")
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Maroon
        Me.Label50.Location = New System.Drawing.Point(722, 70)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(71, 12)
        Me.Label50.TabIndex = 97
        Me.Label50.Text = "中心点(WCS)"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RtBoxText
        '
        Me.RtBoxText.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RtBoxText.HideSelection = False
        Me.RtBoxText.Location = New System.Drawing.Point(370, 186)
        Me.RtBoxText.MaxLength = 0
        Me.RtBoxText.Name = "RtBoxText"
        Me.RtBoxText.Size = New System.Drawing.Size(65, 24)
        Me.RtBoxText.TabIndex = 96
        Me.RtBoxText.Text = ""
        Me.RtBoxText.Visible = False
        Me.RtBoxText.WordWrap = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Maroon
        Me.Label38.Location = New System.Drawing.Point(722, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 12)
        Me.Label38.TabIndex = 95
        Me.Label38.Text = "默认"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.Label24.ForeColor = System.Drawing.Color.DarkRed
        Me.Label24.Location = New System.Drawing.Point(0, 124)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(718, 1)
        Me.Label24.TabIndex = 93
        Me.Label24.Text = "Label24"
        '
        'TextBox_B2
        '
        Me.TextBox_B2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_B2.Location = New System.Drawing.Point(310, 100)
        Me.TextBox_B2.MaxLength = 0
        Me.TextBox_B2.Name = "TextBox_B2"
        Me.TextBox_B2.ReadOnly = True
        Me.TextBox_B2.Size = New System.Drawing.Size(330, 21)
        Me.TextBox_B2.TabIndex = 91
        Me.TextBox_B2.WordWrap = False
        '
        'TextBox_B
        '
        Me.TextBox_B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_B.Location = New System.Drawing.Point(272, 84)
        Me.TextBox_B.MaxLength = 0
        Me.TextBox_B.Name = "TextBox_B"
        Me.TextBox_B.ReadOnly = True
        Me.TextBox_B.Size = New System.Drawing.Size(330, 21)
        Me.TextBox_B.TabIndex = 90
        Me.TextBox_B.WordWrap = False
        '
        'LabelLineWidth
        '
        Me.LabelLineWidth.AutoSize = True
        Me.LabelLineWidth.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelLineWidth.Location = New System.Drawing.Point(368, 4)
        Me.LabelLineWidth.Name = "LabelLineWidth"
        Me.LabelLineWidth.Size = New System.Drawing.Size(29, 12)
        Me.LabelLineWidth.TabIndex = 89
        Me.LabelLineWidth.Text = "线宽"
        Me.LabelLineWidth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineWidth2
        '
        Me.TextBoxLineWidth2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLineWidth2.Location = New System.Drawing.Point(366, 50)
        Me.TextBoxLineWidth2.MaxLength = 0
        Me.TextBoxLineWidth2.Name = "TextBoxLineWidth2"
        Me.TextBoxLineWidth2.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxLineWidth2.TabIndex = 88
        '
        'TextBoxLineWidth1
        '
        Me.TextBoxLineWidth1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLineWidth1.Location = New System.Drawing.Point(366, 28)
        Me.TextBoxLineWidth1.MaxLength = 0
        Me.TextBoxLineWidth1.Name = "TextBoxLineWidth1"
        Me.TextBoxLineWidth1.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxLineWidth1.TabIndex = 87
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Maroon
        Me.Label36.Location = New System.Drawing.Point(722, 4)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(77, 12)
        Me.Label36.TabIndex = 86
        Me.Label36.Text = "排布零点设定"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Maroon
        Me.Label23.Location = New System.Drawing.Point(722, 46)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 12)
        Me.Label23.TabIndex = 85
        Me.Label23.Text = "零点角"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxPhase
        '
        Me.TextBoxPhase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxPhase.ForeColor = System.Drawing.Color.Maroon
        Me.TextBoxPhase.Location = New System.Drawing.Point(768, 44)
        Me.TextBoxPhase.Name = "TextBoxPhase"
        Me.TextBoxPhase.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxPhase.TabIndex = 84
        Me.TextBoxPhase.Text = "90"
        '
        'Label35
        '
        Me.Label35.AutoSize = True

    End Sub

End Class
