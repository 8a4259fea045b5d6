Partial Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormHZK_PlanMill))
        Me.Label13.TabIndex = 71
        Me.Label13.Text = "清根"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TextBoxCommonDepth_C.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxCommonDepth_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCommonDepth_C.Location = New System.Drawing.Point(156, 226)
        Me.TextBoxCommonDepth_C.Name = "TextBoxCommonDepth_C"
        Me.TextBoxCommonDepth_C.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxCommonDepth_C.TabIndex = 70
        Me.TextBoxCommonDepth_C.Text = "0.3"
        Me.TextBoxCommonDepth_C.WordWrap = False
        '
        'Label_K
        '
        Me.Label_K.AutoSize = True
        Me.Label_K.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_K.Location = New System.Drawing.Point(88, 2)
        Me.Label_K.Name = "Label_K"
        Me.Label_K.Size = New System.Drawing.Size(41, 12)
        Me.Label_K.TabIndex = 69
        Me.Label_K.Text = "粗铣-H"
        Me.Label_K.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_K, "粗铣(包括铣排气槽)有两种方式：水平分层H，以及垂直分层V，可以点击更换")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(2, 204)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 68
        Me.Label11.Text = "切削层设置"
        '
        'TextBoxCommonDepth_R
        '
        Me.TextBoxCommonDepth_R.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxCommonDepth_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCommonDepth_R.Location = New System.Drawing.Point(86, 226)
        Me.TextBoxCommonDepth_R.Name = "TextBoxCommonDepth_R"
        Me.TextBoxCommonDepth_R.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxCommonDepth_R.TabIndex = 67
        Me.TextBoxCommonDepth_R.Text = "0.3"
        Me.TextBoxCommonDepth_R.WordWrap = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label28.Location = New System.Drawing.Point(4, 44)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(65, 12)
        Me.Label28.TabIndex = 125
        Me.Label28.Text = "连接孔深度"
        '
        'TextBoxHoleDepth
        '
        Me.TextBoxHoleDepth.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxHoleDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHoleDepth.Location = New System.Drawing.Point(74, 42)
        Me.TextBoxHoleDepth.Name = "TextBoxHoleDepth"
        Me.TextBoxHoleDepth.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxHoleDepth.TabIndex = 124
        Me.TextBoxHoleDepth.Text = "6"
        Me.ToolTip1.SetToolTip(Me.TextBoxHoleDepth, "本颜色文本框，可以接收从活字块设计界面传来的数据")
        Me.TextBoxHoleDepth.WordWrap = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(4, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 85
        Me.Label17.Text = "活字槽深度"
        Me.ToolTip1.SetToolTip(Me.Label17, "支持三种深度：中部深度，最浅处的深度，最深处的深度。注意，根据曲面轮廓形状的不同，最浅或最深的位置可能是中间、里圈或外圈！")
        '
        'TextBoxDepth
        '
        Me.TextBoxDepth.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDepth.Location = New System.Drawing.Point(74, 18)
        Me.TextBoxDepth.Name = "TextBoxDepth"
        Me.TextBoxDepth.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxDepth.TabIndex = 80
        Me.TextBoxDepth.Text = "18"
        Me.ToolTip1.SetToolTip(Me.TextBoxDepth, "本颜色文本框，可以接收从活字块设计界面传来的数据")
        Me.TextBoxDepth.WordWrap = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(116, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 12)
        Me.Label15.TabIndex = 118
        Me.Label15.Text = "排气槽深度"
        '
        'TextBoxBottomGroveDepth
        '
        Me.TextBoxBottomGroveDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBottomGroveDepth.Location = New System.Drawing.Point(186, 42)
        Me.TextBoxBottomGroveDepth.Name = "TextBoxBottomGroveDepth"
        Me.TextBoxBottomGroveDepth.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxBottomGroveDepth.TabIndex = 117
        Me.TextBoxBottomGroveDepth.Text = "0.5"
        Me.TextBoxBottomGroveDepth.WordWrap = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label19.Location = New System.Drawing.Point(282, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 96
        Me.Label19.Text = "清根延伸"
        '
        'TextBoxExtend_C
        '
        Me.TextBoxExtend_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxExtend_C.Location = New System.Drawing.Point(339, 18)
        Me.TextBoxExtend_C.MaxLength = 0
        Me.TextBoxExtend_C.Name = "TextBoxExtend_C"
        Me.TextBoxExtend_C.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxExtend_C.TabIndex = 95
        Me.TextBoxExtend_C.Text = "2.5"
        Me.TextBoxExtend_C.WordWrap = False
        '
        'GroupBoxBoundary
        '
        Me.GroupBoxBoundary.Controls.Add(Me.BtnSelectHoleSink)
        Me.GroupBoxBoundary.Controls.Add(Me.BtnSelectHole)
        Me.GroupBoxBoundary.Controls.Add(Me.BtnSelectCurveInside)
        Me.GroupBoxBoundary.Controls.Add(Me.BtnSelectCurveOutside)
        Me.GroupBoxBoundary.Controls.Add(Me.BtnSelectRadialSectionLine)
        Me.GroupBoxBoundary.Location = New System.Drawing.Point(94, 32)
        Me.GroupBoxBoundary.Name = "GroupBoxBoundary"
        Me.GroupBoxBoundary.Size = New System.Drawing.Size(220, 50)
        Me.GroupBoxBoundary.TabIndex = 45
        Me.GroupBoxBoundary.TabStop = False
        Me.GroupBoxBoundary.Text = "选择边界轮廓"
        '
        'BtnSelectHoleSink
        '
        Me.BtnSelectHoleSink.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectHoleSink.ImageIndex = 8
        Me.BtnSelectHoleSink.ImageList = Me.ImageList2
        Me.BtnSelectHoleSink.Location = New System.Drawing.Point(130, 18)
        Me.BtnSelectHoleSink.Name = "BtnSelectHoleSink"
        Me.BtnSelectHoleSink.Size = New System.Drawing.Size(38, 26)
        Me.BtnSelectHoleSink.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.BtnSelectHoleSink, "选择活字槽后背沉孔")
        Me.BtnSelectHoleSink.UseVisualStyleBackColor = True
        '
        'BtnSelectHole
        '
        Me.BtnSelectHole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectHole.ImageIndex = 7
        Me.BtnSelectHole.ImageList = Me.ImageList2
        Me.BtnSelectHole.Location = New System.Drawing.Point(88, 18)
        Me.BtnSelectHole.Name = "BtnSelectHole"
        Me.BtnSelectHole.Size = New System.Drawing.Size(38, 26)
        Me.BtnSelectHole.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.BtnSelectHole, "选择活字槽连接孔-选择所有底部孔")
        Me.BtnSelectHole.UseVisualStyleBackColor = True
        '
        'BtnSelectCurveInside
        '
        Me.BtnSelectCurveInside.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectCurveInside.ImageIndex = 3
        Me.BtnSelectCurveInside.ImageList = Me.ImageList2
        Me.BtnSelectCurveInside.Location = New System.Drawing.Point(46, 18)
        Me.BtnSelectCurveInside.Name = "BtnSelectCurveInside"
        Me.BtnSelectCurveInside.Size = New System.Drawing.Size(38, 26)
        Me.BtnSelectCurveInside.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.BtnSelectCurveInside, "选择活字槽底部排气槽轮廓线")
        Me.BtnSelectCurveInside.UseVisualStyleBackColor = True
        '
        'BtnSelectCurveOutside
        '
        Me.BtnSelectCurveOutside.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectCurveOutside.ImageIndex = 2
        Me.BtnSelectCurveOutside.ImageList = Me.ImageList2
        Me.BtnSelectCurveOutside.Location = New System.Drawing.Point(4, 18)
        Me.BtnSelectCurveOutside.Name = "BtnSelectCurveOutside"
        Me.BtnSelectCurveOutside.Size = New System.Drawing.Size(38, 26)
        Me.BtnSelectCurveOutside.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.BtnSelectCurveOutside, "选择活字槽外轮廓")
        Me.BtnSelectCurveOutside.UseVisualStyleBackColor = True
        '
        'BtnSelectRadialSectionLine
        '
        Me.BtnSelectRadialSectionLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectRadialSectionLine.ImageIndex = 4
        Me.BtnSelectRadialSectionLine.ImageList = Me.ImageList2
        Me.BtnSelectRadialSectionLine.Location = New System.Drawing.Point(174, 18)
        Me.BtnSelectRadialSectionLine.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnSelectRadialSectionLine.Name = "BtnSelectRadialSectionLine"
        Me.BtnSelectRadialSectionLine.Size = New System.Drawing.Size(40, 26)
        Me.BtnSelectRadialSectionLine.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.BtnSelectRadialSectionLine, "选取活字槽径向宽度线(在自动确定活字槽圆周位置或宽度数据失败时，需手动选择该线)")
        Me.BtnSelectRadialSectionLine.UseVisualStyleBackColor = True
        '
        'GroupBoxOperSet
        '
        Me.GroupBoxOperSet.Controls.Add(Me.Label76)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBox_NotMillPaiQiCao)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBoxBotPushOutHoleDepth)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBox_PushOutHoleChangeToPreDrill)
        Me.GroupBoxOperSet.Controls.Add(Me.Label78)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBoxBotConnectionHoleDepth)
        Me.GroupBoxOperSet.Controls.Add(Me.Label75)
        Me.GroupBoxOperSet.Controls.Add(Me.LabelChangeProgIndex)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBox_ConnectHoleChangeToPreDrill)
        Me.GroupBoxOperSet.Controls.Add(Me.Label25)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBoxChfDwell)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBoxBackDwell)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBoxExtend_C)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBoxDell)
        Me.GroupBoxOperSet.Controls.Add(Me.Label19)
        Me.GroupBoxOperSet.Controls.Add(Me.Label_Line4)
        Me.GroupBoxOperSet.Controls.Add(Me.Label_Line3)
        Me.GroupBoxOperSet.Controls.Add(Me.Label_Line2)
        Me.GroupBoxOperSet.Controls.Add(Me.Label_Line1)
        Me.GroupBoxOperSet.Controls.Add(Me.LabelSelectArc2)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBox_ChmfSize2)
        Me.GroupBoxOperSet.Controls.Add(Me.Label45)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBox_ChmfSize)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBoxHoleDia)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBox_BackChf2)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBox_QC)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBox_DM)
        Me.GroupBoxOperSet.Controls.Add(Me.LabelSelectArc)
        Me.GroupBoxOperSet.Controls.Add(Me.Label29)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBoxSinkDia)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBoxChfDwell)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBoxBackDwell)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBoxDwell)
        Me.GroupBoxOperSet.Controls.Add(Me.Label10)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBoxBoxBackRtrcto)
        Me.GroupBoxOperSet.Controls.Add(Me.Label18)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBoxBackStep)
        Me.GroupBoxOperSet.Controls.Add(Me.Label4)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBoxBoxRtrcto)
        Me.GroupBoxOperSet.Controls.Add(Me.Label2)
        Me.GroupBoxOperSet.Controls.Add(Me.TextBoxStep)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBoxBreakChpBack)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBoxBreakChp)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBox_BackChf)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBox_Back)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBox_Hole)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBox_F)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBox_Clear)
        Me.GroupBoxOperSet.Controls.Add(Me.CheckBox_R)
        Me.GroupBoxOperSet.Location = New System.Drawing.Point(2, 592)
        Me.GroupBoxOperSet.Name = "GroupBoxOperSet"
        Me.GroupBoxOperSet.Size = New System.Drawing.Size(380, 208)
        Me.GroupBoxOperSet.TabIndex = 52
        Me.GroupBoxOperSet.TabStop = False
        Me.GroupBoxOperSet.Text = "操作输出设置"
        '
        'Label76
        '
        Me.Label76.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label76.ImageIndex = 4
        Me.Label76.ImageList = Me.ImageList
        Me.Label76.Location = New System.Drawing.Point(352, 45)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(18, 18)
        Me.Label76.TabIndex = 164
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox_NotMillPaiQiCao
        '
        Me.CheckBox_NotMillPaiQiCao.AutoSize = True
        Me.CheckBox_NotMillPaiQiCao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_NotMillPaiQiCao.Location = New System.Drawing.Point(218, 46)
        Me.CheckBox_NotMillPaiQiCao.Name = "CheckBox_NotMillPaiQiCao"
        Me.CheckBox_NotMillPaiQiCao.Size = New System.Drawing.Size(129, 16)
        Me.CheckBox_NotMillPaiQiCao.TabIndex = 163
        Me.CheckBox_NotMillPaiQiCao.Text = "精铣底面避开排气槽"
        Me.CheckBox_NotMillPaiQiCao.UseVisualStyleBackColor = True
        '
        'TextBoxBotPushOutHoleDepth
        '
        Me.TextBoxBotPushOutHoleDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBotPushOutHoleDepth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxBotPushOutHoleDepth.Location = New System.Drawing.Point(340, 98)
        Me.TextBoxBotPushOutHoleDepth.Name = "TextBoxBotPushOutHoleDepth"
        Me.TextBoxBotPushOutHoleDepth.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxBotPushOutHoleDepth.TabIndex = 162
        Me.TextBoxBotPushOutHoleDepth.Text = "5.0"
        Me.TextBoxBotPushOutHoleDepth.WordWrap = False
        '
        'CheckBox_PushOutHoleChangeToPreDrill
        '
        Me.CheckBox_PushOutHoleChangeToPreDrill.AutoSize = True
        Me.CheckBox_PushOutHoleChangeToPreDrill.Checked = True
        Me.CheckBox_PushOutHoleChangeToPreDrill.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_PushOutHoleChangeToPreDrill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_PushOutHoleChangeToPreDrill.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_PushOutHoleChangeToPreDrill.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_PushOutHoleChangeToPreDrill.Location = New System.Drawing.Point(206, 98)
        Me.CheckBox_PushOutHoleChangeToPreDrill.Name = "CheckBox_PushOutHoleChangeToPreDrill"
        Me.CheckBox_PushOutHoleChangeToPreDrill.Size = New System.Drawing.Size(129, 16)
        Me.CheckBox_PushOutHoleChangeToPreDrill.TabIndex = 161
        Me.CheckBox_PushOutHoleChangeToPreDrill.Text = "顶出孔深度改为定值"
        Me.CheckBox_PushOutHoleChangeToPreDrill.UseVisualStyleBackColor = True
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label78.Location = New System.Drawing.Point(170, 20)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(29, 12)
        Me.Label78.TabIndex = 160
        Me.Label78.Text = "层深"
        '
        'TextBoxBotConnectionHoleDepth
        '
        Me.TextBoxBotConnectionHoleDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBotConnectionHoleDepth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxBotConnectionHoleDepth.Location = New System.Drawing.Point(160, 98)
        Me.TextBoxBotConnectionHoleDepth.Name = "TextBoxBotConnectionHoleDepth"
        Me.TextBoxBotConnectionHoleDepth.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxBotConnectionHoleDepth.TabIndex = 157
        Me.TextBoxBotConnectionHoleDepth.Text = "5.0"
        Me.TextBoxBotConnectionHoleDepth.WordWrap = False
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.DarkBlue
        Me.Label75.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label75.Location = New System.Drawing.Point(2, 40)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(374, 1)
        Me.Label75.TabIndex = 156
        '
        'LabelChangeProgIndex
        '
        Me.LabelChangeProgIndex.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelChangeProgIndex.ImageIndex = 0
        Me.LabelChangeProgIndex.ImageList = Me.ImageList3
        Me.LabelChangeProgIndex.Location = New System.Drawing.Point(85, 46)
        Me.LabelChangeProgIndex.Name = "LabelChangeProgIndex"
        Me.LabelChangeProgIndex.Size = New System.Drawing.Size(26, 18)
        Me.LabelChangeProgIndex.TabIndex = 155
        Me.LabelChangeProgIndex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelChangeProgIndex, "交换精铣侧面与精铣底面的顺序")
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.White
        Me.ImageList3.Images.SetKeyName(0, "交换加工顺序1A.png")
        Me.ImageList3.Images.SetKeyName(1, "交换加工顺序2A.png")
        '
        'CheckBox_ConnectHoleChangeToPreDrill
        '
        Me.CheckBox_ConnectHoleChangeToPreDrill.AutoSize = True
        Me.CheckBox_ConnectHoleChangeToPreDrill.Checked = True
        Me.CheckBox_ConnectHoleChangeToPreDrill.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_ConnectHoleChangeToPreDrill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_ConnectHoleChangeToPreDrill.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_ConnectHoleChangeToPreDrill.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_ConnectHoleChangeToPreDrill.Location = New System.Drawing.Point(26, 98)
        Me.CheckBox_ConnectHoleChangeToPreDrill.Name = "CheckBox_ConnectHoleChangeToPreDrill"
        Me.CheckBox_ConnectHoleChangeToPreDrill.Size = New System.Drawing.Size(129, 16)
        Me.CheckBox_ConnectHoleChangeToPreDrill.TabIndex = 154
        Me.CheckBox_ConnectHoleChangeToPreDrill.Text = "连接孔深度改为定值"
        Me.CheckBox_ConnectHoleChangeToPreDrill.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label25.Location = New System.Drawing.Point(302, 184)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 12)
        Me.Label25.TabIndex = 153
        Me.Label25.Text = "延时(同上)"
        '
        'CheckBoxChfDwell
        '
        Me.CheckBoxChfDwell.AutoSize = True
        Me.CheckBoxChfDwell.Checked = True
        Me.CheckBoxChfDwell.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxChfDwell.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxChfDwell.Location = New System.Drawing.Point(290, 154)
        Me.CheckBoxChfDwell.Name = "CheckBoxChfDwell"
        Me.CheckBoxChfDwell.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxChfDwell.TabIndex = 152
        Me.CheckBoxChfDwell.Text = "延时"
        Me.CheckBoxChfDwell.UseVisualStyleBackColor = True
        '
        'CheckBoxBackDwell
        '
        Me.CheckBoxBackDwell.AutoSize = True
        Me.CheckBoxBackDwell.Checked = True
        Me.CheckBoxBackDwell.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxBackDwell.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxBackDwell.Location = New System.Drawing.Point(290, 126)
        Me.CheckBoxBackDwell.Name = "CheckBoxBackDwell"
        Me.CheckBoxBackDwell.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxBackDwell.TabIndex = 151
        Me.CheckBoxBackDwell.Text = "延时"
        Me.CheckBoxBackDwell.UseVisualStyleBackColor = True
        '
        'CheckBoxDell
        '
        Me.CheckBoxDell.AutoSize = True
        Me.CheckBoxDell.Checked = True
        Me.CheckBoxDell.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDell.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxDell.Location = New System.Drawing.Point(290, 74)
        Me.CheckBoxDell.Name = "CheckBoxDell"
        Me.CheckBoxDell.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxDell.TabIndex = 150
        Me.CheckBoxDell.Text = "延时"
        Me.CheckBoxDell.UseVisualStyleBackColor = True
        '
        'Label_Line4
        '
        Me.Label_Line4.BackColor = System.Drawing.Color.DarkBlue
        Me.Label_Line4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Line4.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label_Line4.Location = New System.Drawing.Point(2, 178)
        Me.Label_Line4.Name = "Label_Line4"
        Me.Label_Line4.Size = New System.Drawing.Size(374, 1)
        Me.Label_Line4.TabIndex = 149
        '
        'Label_Line3
        '
        Me.Label_Line3.BackColor = System.Drawing.Color.DarkBlue
        Me.Label_Line3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Line3.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label_Line3.Location = New System.Drawing.Point(2, 150)
        Me.Label_Line3.Name = "Label_Line3"
        Me.Label_Line3.Size = New System.Drawing.Size(374, 1)
        Me.Label_Line3.TabIndex = 148
        '
        'Label_Line2
        '
        Me.Label_Line2.BackColor = System.Drawing.Color.DarkBlue
        Me.Label_Line2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Line2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label_Line2.Location = New System.Drawing.Point(2, 122)
        Me.Label_Line2.Name = "Label_Line2"
        Me.Label_Line2.Size = New System.Drawing.Size(374, 1)
        Me.Label_Line2.TabIndex = 147
        '
        'Label_Line1
        '
        Me.Label_Line1.BackColor = System.Drawing.Color.DarkBlue
        Me.Label_Line1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Line1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label_Line1.Location = New System.Drawing.Point(2, 68)
        Me.Label_Line1.Name = "Label_Line1"
        Me.Label_Line1.Size = New System.Drawing.Size(374, 1)
        Me.Label_Line1.TabIndex = 146
        '
        'LabelSelectArc2
        '
        Me.LabelSelectArc2.AutoSize = True
        Me.LabelSelectArc2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectArc2.Image = My.Resources.Resources.clickOne
        Me.LabelSelectArc2.Location = New System.Drawing.Point(188, 184)
        Me.LabelSelectArc2.Name = "LabelSelectArc2"
        Me.LabelSelectArc2.Size = New System.Drawing.Size(17, 12)
        Me.LabelSelectArc2.TabIndex = 145
        Me.LabelSelectArc2.Text = "  "
        Me.LabelSelectArc2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectArc2, "选择圆弧，得到沉孔直径")
        '
        'TextBox_ChmfSize2
        '
        Me.TextBox_ChmfSize2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_ChmfSize2.Location = New System.Drawing.Point(248, 182)
        Me.TextBox_ChmfSize2.Name = "TextBox_ChmfSize2"
        Me.TextBox_ChmfSize2.Size = New System.Drawing.Size(36, 21)
        Me.TextBox_ChmfSize2.TabIndex = 135
        Me.TextBox_ChmfSize2.Text = "2.0"
        Me.TextBox_ChmfSize2.WordWrap = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label45.Location = New System.Drawing.Point(120, 184)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(59, 12)
        Me.Label45.TabIndex = 144
        Me.Label45.Text = "直径/倒角"
        '
        'TextBox_ChmfSize
        '
        Me.TextBox_ChmfSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_ChmfSize.Location = New System.Drawing.Point(248, 154)
        Me.TextBox_ChmfSize.Name = "TextBox_ChmfSize"
        Me.TextBox_ChmfSize.Size = New System.Drawing.Size(36, 21)
        Me.TextBox_ChmfSize.TabIndex = 133
        Me.TextBox_ChmfSize.Text = "2.0"
        Me.TextBox_ChmfSize.WordWrap = False
        '
        'TextBoxHoleDia
        '
        Me.TextBoxHoleDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHoleDia.Location = New System.Drawing.Point(210, 182)
        Me.TextBoxHoleDia.Name = "TextBoxHoleDia"
        Me.TextBoxHoleDia.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxHoleDia.TabIndex = 143
        Me.TextBoxHoleDia.Text = "10"
        Me.TextBoxHoleDia.WordWrap = False
        '
        'CheckBox_BackChf2
        '
        Me.CheckBox_BackChf2.AutoSize = True
        Me.CheckBox_BackChf2.Checked = True
        Me.CheckBox_BackChf2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_BackChf2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_BackChf2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_BackChf2.Location = New System.Drawing.Point(4, 182)
        Me.CheckBox_BackChf2.Name = "CheckBox_BackChf2"
        Me.CheckBox_BackChf2.Size = New System.Drawing.Size(106, 16)
        Me.CheckBox_BackChf2.TabIndex = 140
        Me.CheckBox_BackChf2.Text = "9后背通孔倒角"
        Me.CheckBox_BackChf2.UseVisualStyleBackColor = True
        '
        'CheckBox_QC
        '
        Me.CheckBox_QC.AutoSize = True
        Me.CheckBox_QC.Checked = True
        Me.CheckBox_QC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_QC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_QC.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_QC.Location = New System.Drawing.Point(90, 18)
        Me.CheckBox_QC.Name = "CheckBox_QC"
        Me.CheckBox_QC.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox_QC.TabIndex = 139
        Me.CheckBox_QC.Text = "2铣排气槽"
        Me.CheckBox_QC.UseVisualStyleBackColor = True
        '
        'CheckBox_DM
        '
        Me.CheckBox_DM.AutoSize = True
        Me.CheckBox_DM.Checked = True
        Me.CheckBox_DM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_DM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_DM.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_DM.Location = New System.Drawing.Point(118, 46)
        Me.CheckBox_DM.Name = "CheckBox_DM"
        Me.CheckBox_DM.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox_DM.TabIndex = 138
        Me.CheckBox_DM.Text = "5精铣底面"
        Me.CheckBox_DM.UseVisualStyleBackColor = True
        '
        'LabelSelectArc
        '
        Me.LabelSelectArc.AutoSize = True
        Me.LabelSelectArc.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectArc.Image = My.Resources.Resources.clickOne
        Me.LabelSelectArc.Location = New System.Drawing.Point(188, 156)
        Me.LabelSelectArc.Name = "LabelSelectArc"
        Me.LabelSelectArc.Size = New System.Drawing.Size(17, 12)
        Me.LabelSelectArc.TabIndex = 137
        Me.LabelSelectArc.Text = "  "
        Me.LabelSelectArc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectArc, "选择圆弧，得到沉孔直径")
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label29.Location = New System.Drawing.Point(120, 156)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(59, 12)
        Me.Label29.TabIndex = 134
        Me.Label29.Text = "直径/倒角"
        '
        'TextBoxSinkDia
        '
        Me.TextBoxSinkDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSinkDia.Location = New System.Drawing.Point(210, 154)
        Me.TextBoxSinkDia.Name = "TextBoxSinkDia"
        Me.TextBoxSinkDia.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxSinkDia.TabIndex = 133
        Me.TextBoxSinkDia.Text = "10"
        Me.TextBoxSinkDia.WordWrap = False
        '
        'TextBoxChfDwell
        '
        Me.TextBoxChfDwell.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChfDwell.Location = New System.Drawing.Point(340, 154)
        Me.TextBoxChfDwell.Name = "TextBoxChfDwell"
        Me.TextBoxChfDwell.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxChfDwell.TabIndex = 131
        Me.TextBoxChfDwell.Text = "2.0"
        Me.TextBoxChfDwell.WordWrap = False
        '
        'TextBoxBackDwell
        '
        Me.TextBoxBackDwell.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBackDwell.Location = New System.Drawing.Point(340, 126)
        Me.TextBoxBackDwell.Name = "TextBoxBackDwell"
        Me.TextBoxBackDwell.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxBackDwell.TabIndex = 129
        Me.TextBoxBackDwell.Text = "0.5"
        Me.TextBoxBackDwell.WordWrap = False
        '
        'TextBoxDwell
        '
        Me.TextBoxDwell.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDwell.Location = New System.Drawing.Point(340, 74)
        Me.TextBoxDwell.Name = "TextBoxDwell"
        Me.TextBoxDwell.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxDwell.TabIndex = 127
        Me.TextBoxDwell.Text = "0.5"
        Me.TextBoxDwell.WordWrap = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(214, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 126
        Me.Label10.Text = "退刀"
        '
        'TextBoxBoxBackRtrcto
        '
        Me.TextBoxBoxBackRtrcto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBoxBackRtrcto.Location = New System.Drawing.Point(248, 126)
        Me.TextBoxBoxBackRtrcto.Name = "TextBoxBoxBackRtrcto"
        Me.TextBoxBoxBackRtrcto.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxBoxBackRtrcto.TabIndex = 125
        Me.TextBoxBoxBackRtrcto.Text = "0.5"
        Me.TextBoxBoxBackRtrcto.WordWrap = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.Location = New System.Drawing.Point(138, 128)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 12)
        Me.Label18.TabIndex = 124
        Me.Label18.Text = "进刀"
        '
        'TextBoxBackStep
        '
        Me.TextBoxBackStep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBackStep.Location = New System.Drawing.Point(172, 126)
        Me.TextBoxBackStep.Name = "TextBoxBackStep"
        Me.TextBoxBackStep.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxBackStep.TabIndex = 123
        Me.TextBoxBackStep.Text = "3.0"
        Me.TextBoxBackStep.WordWrap = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(214, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 122
        Me.Label4.Text = "退刀"
        '
        'TextBoxBoxRtrcto
        '
        Me.TextBoxBoxRtrcto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBoxRtrcto.Location = New System.Drawing.Point(248, 74)
        Me.TextBoxBoxRtrcto.Name = "TextBoxBoxRtrcto"
        Me.TextBoxBoxRtrcto.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxBoxRtrcto.TabIndex = 121
        Me.TextBoxBoxRtrcto.Text = "0.5"
        Me.TextBoxBoxRtrcto.WordWrap = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(138, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 120
        Me.Label2.Text = "进刀"
        '
        'TextBoxStep
        '
        Me.TextBoxStep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStep.Location = New System.Drawing.Point(172, 74)
        Me.TextBoxStep.Name = "TextBoxStep"
        Me.TextBoxStep.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxStep.TabIndex = 119
        Me.TextBoxStep.Text = "3.0"
        Me.TextBoxStep.WordWrap = False
        '
        'CheckBoxBreakChpBack
        '
        Me.CheckBoxBreakChpBack.AutoSize = True
        Me.CheckBoxBreakChpBack.Checked = True
        Me.CheckBoxBreakChpBack.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxBreakChpBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxBreakChpBack.Location = New System.Drawing.Point(90, 126)
        Me.CheckBoxBreakChpBack.Name = "CheckBoxBreakChpBack"
        Me.CheckBoxBreakChpBack.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxBreakChpBack.TabIndex = 29
        Me.CheckBoxBreakChpBack.Text = "断屑"
        Me.CheckBoxBreakChpBack.UseVisualStyleBackColor = True
        '
        'CheckBoxBreakChp
        '
        Me.CheckBoxBreakChp.AutoSize = True
        Me.CheckBoxBreakChp.Checked = True
        Me.CheckBoxBreakChp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxBreakChp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxBreakChp.Location = New System.Drawing.Point(90, 74)
        Me.CheckBoxBreakChp.Name = "CheckBoxBreakChp"
        Me.CheckBoxBreakChp.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxBreakChp.TabIndex = 28
        Me.CheckBoxBreakChp.Text = "断屑"
        Me.CheckBoxBreakChp.UseVisualStyleBackColor = True
        '
        'CheckBox_BackChf
        '
        Me.CheckBox_BackChf.AutoSize = True
        Me.CheckBox_BackChf.Checked = True
        Me.CheckBox_BackChf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_BackChf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_BackChf.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_BackChf.Location = New System.Drawing.Point(4, 154)
        Me.CheckBox_BackChf.Name = "CheckBox_BackChf"
        Me.CheckBox_BackChf.Size = New System.Drawing.Size(106, 16)
        Me.CheckBox_BackChf.TabIndex = 27
        Me.CheckBox_BackChf.Text = "8后背沉孔倒角"
        Me.CheckBox_BackChf.UseVisualStyleBackColor = True
        '
        'CheckBox_Back
        '
        Me.CheckBox_Back.AutoSize = True
        Me.CheckBox_Back.Checked = True
        Me.CheckBox_Back.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Back.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Back.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_Back.Location = New System.Drawing.Point(4, 126)
        Me.CheckBox_Back.Name = "CheckBox_Back"
        Me.CheckBox_Back.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox_Back.TabIndex = 26
        Me.CheckBox_Back.Text = "7后背沉孔"
        Me.CheckBox_Back.UseVisualStyleBackColor = True
        '
        'CheckBox_Hole
        '
        Me.CheckBox_Hole.AutoSize = True
        Me.CheckBox_Hole.Checked = True
        Me.CheckBox_Hole.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Hole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Hole.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_Hole.Location = New System.Drawing.Point(4, 74)
        Me.CheckBox_Hole.Name = "CheckBox_Hole"
        Me.CheckBox_Hole.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox_Hole.TabIndex = 25
        Me.CheckBox_Hole.Text = "6钻槽底孔"
        Me.CheckBox_Hole.UseVisualStyleBackColor = True
        '
        'CheckBox_F
        '
        Me.CheckBox_F.AutoSize = True
        Me.CheckBox_F.Checked = True
        Me.CheckBox_F.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_F.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_F.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_F.Location = New System.Drawing.Point(4, 46)
        Me.CheckBox_F.Name = "CheckBox_F"
        Me.CheckBox_F.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox_F.TabIndex = 24
        Me.CheckBox_F.Text = "4精铣侧面"
        Me.CheckBox_F.UseVisualStyleBackColor = True
        '
        'CheckBox_Clear
        '
        Me.CheckBox_Clear.AutoSize = True
        Me.CheckBox_Clear.Checked = True
        Me.CheckBox_Clear.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Clear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Clear.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_Clear.Location = New System.Drawing.Point(226, 18)
        Me.CheckBox_Clear.Name = "CheckBox_Clear"
        Me.CheckBox_Clear.Size = New System.Drawing.Size(54, 16)
        Me.CheckBox_Clear.TabIndex = 23
        Me.CheckBox_Clear.Text = "3清根"
        Me.CheckBox_Clear.UseVisualStyleBackColor = True
        '
        'CheckBox_R
        '
        Me.CheckBox_R.AutoSize = True
        Me.CheckBox_R.Checked = True
        Me.CheckBox_R.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_R.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_R.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_R.Location = New System.Drawing.Point(4, 18)
        Me.CheckBox_R.Name = "CheckBox_R"
        Me.CheckBox_R.Size = New System.Drawing.Size(68, 16)
        Me.CheckBox_R.TabIndex = 22
        Me.CheckBox_R.Text = "1粗铣-H"
        Me.CheckBox_R.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label30.Location = New System.Drawing.Point(0, 2)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 2, 4, 2)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(89, 12)
        Me.Label30.TabIndex = 136
        Me.Label30.Text = "进退刀圆弧半径"
        '
        'TextBoxToolDiaPercen
        '
        Me.TextBoxToolDiaPercen.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxToolDiaPercen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolDiaPercen.Location = New System.Drawing.Point(206, 0)
        Me.TextBoxToolDiaPercen.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxToolDiaPercen.MaxLength = 0
        Me.TextBoxToolDiaPercen.Name = "TextBoxToolDiaPercen"
        Me.TextBoxToolDiaPercen.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxToolDiaPercen.TabIndex = 135
        Me.TextBoxToolDiaPercen.Text = "90"
        Me.TextBoxToolDiaPercen.WordWrap = False
        '
        'PanelGroupSetup
        '
        Me.PanelGroupSetup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelGroupSetup.Controls.Add(Me.TabControlGroupSetup)
        Me.PanelGroupSetup.Location = New System.Drawing.Point(2, 84)
        Me.PanelGroupSetup.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelGroupSetup.Name = "PanelGroupSetup"
        Me.PanelGroupSetup.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.PanelGroupSetup.Size = New System.Drawing.Size(380, 144)
        Me.PanelGroupSetup.TabIndex = 54
        '
        'TabControlGroupSetup
        '
        Me.TabControlGroupSetup.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControlGroupSetup.Controls.Add(Me.TabPageProg)
        Me.TabControlGroupSetup.Controls.Add(Me.TabPageGeom)
        Me.TabControlGroupSetup.Controls.Add(Me.TabPageTool)
        Me.TabControlGroupSetup.Controls.Add(Me.TabPageMoth)
        Me.TabControlGroupSetup.Controls.Add(Me.TabPageClassTag)
        Me.TabControlGroupSetup.Controls.Add(Me.TabPageOption)
        Me.TabControlGroupSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlGroupSetup.ItemSize = New System.Drawing.Size(42, 20)
        Me.TabControlGroupSetup.Location = New System.Drawing.Point(0, 2)
        Me.TabControlGroupSetup.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlGroupSetup.Name = "TabControlGroupSetup"
        Me.TabControlGroupSetup.Padding = New System.Drawing.Point(2, 2)
        Me.TabControlGroupSetup.SelectedIndex = 0
        Me.TabControlGroupSetup.Size = New System.Drawing.Size(378, 140)
        Me.TabControlGroupSetup.TabIndex = 0
        '
        'TabPageProg
        '
        Me.TabPageProg.Controls.Add(Me.Rdb_CreateByDalbezoName)
        Me.TabPageProg.Controls.Add(Me.CheckBoxCreateSubProgram)
        Me.TabPageProg.Controls.Add(Me.Rdb_CreateByCutterName)
        Me.TabPageProg.Controls.Add(Me.TextBoxProg)
        Me.TabPageProg.Controls.Add(Me.LabelProg)
        Me.TabPageProg.Location = New System.Drawing.Point(4, 24)
        Me.TabPageProg.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageProg.Name = "TabPageProg"
        Me.TabPageProg.Size = New System.Drawing.Size(370, 112)
        Me.TabPageProg.TabIndex = 0
        Me.TabPageProg.Text = "程序"
        Me.TabPageProg.UseVisualStyleBackColor = True
        '
        'Rdb_CreateByDalbezoName
        '
        Me.Rdb_CreateByDalbezoName.AutoSize = True
        Me.Rdb_CreateByDalbezoName.Checked = True
        Me.Rdb_CreateByDalbezoName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_CreateByDalbezoName.Location = New System.Drawing.Point(2, 78)
        Me.Rdb_CreateByDalbezoName.Margin = New System.Windows.Forms.Padding(0)
        Me.Rdb_CreateByDalbezoName.Name = "Rdb_CreateByDalbezoName"
        Me.Rdb_CreateByDalbezoName.Size = New System.Drawing.Size(202, 16)
        Me.Rdb_CreateByDalbezoName.TabIndex = 7
        Me.Rdb_CreateByDalbezoName.TabStop = True
        Me.Rdb_CreateByDalbezoName.Text = "根据活字槽名称创建(参数化必需)"
        Me.Rdb_CreateByDalbezoName.UseVisualStyleBackColor = True
        '
        'CheckBoxCreateSubProgram
        '
        Me.CheckBoxCreateSubProgram.AutoSize = True
        Me.CheckBoxCreateSubProgram.Checked = True
        Me.CheckBoxCreateSubProgram.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCreateSubProgram.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxCreateSubProgram.Location = New System.Drawing.Point(2, 30)
        Me.CheckBoxCreateSubProgram.Name = "CheckBoxCreateSubProgram"
        Me.CheckBoxCreateSubProgram.Size = New System.Drawing.Size(165, 16)
        Me.CheckBoxCreateSubProgram.TabIndex = 71
        Me.CheckBoxCreateSubProgram.Text = "创建子工序组(参数化必需)"
        Me.CheckBoxCreateSubProgram.UseVisualStyleBackColor = True
        '
        'Rdb_CreateByCutterName
        '
        Me.Rdb_CreateByCutterName.AutoSize = True
        Me.Rdb_CreateByCutterName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_CreateByCutterName.Location = New System.Drawing.Point(2, 54)
        Me.Rdb_CreateByCutterName.Margin = New System.Windows.Forms.Padding(0)
        Me.Rdb_CreateByCutterName.Name = "Rdb_CreateByCutterName"
        Me.Rdb_CreateByCutterName.Size = New System.Drawing.Size(106, 16)
        Me.Rdb_CreateByCutterName.TabIndex = 6
        Me.Rdb_CreateByCutterName.Text = "根据刀具名创建"
        Me.Rdb_CreateByCutterName.UseVisualStyleBackColor = True
        '
        'LabelProg
        '
        Me.LabelProg.BackColor = System.Drawing.SystemColors.Control
        Me.LabelProg.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelProg.Image = My.Resources.Resources.FillDownHS
        Me.LabelProg.Location = New System.Drawing.Point(4, 2)
        Me.LabelProg.Name = "LabelProg"
        Me.LabelProg.Size = New System.Drawing.Size(18, 18)
        Me.LabelProg.TabIndex = 35
        Me.LabelProg.Tag = ""
        Me.LabelProg.Text = " "
        Me.LabelProg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageGeom
        '
        Me.TabPageGeom.Controls.Add(Me.TextBoxSideMoldBackStock)
        Me.TabPageGeom.Controls.Add(Me.Label88)
        Me.TabPageGeom.Controls.Add(Me.Label55)
        Me.TabPageGeom.Controls.Add(Me.TextBoxMcs2)
        Me.TabPageGeom.Controls.Add(Me.TextBoxMcs)
        Me.TabPageGeom.Controls.Add(Me.LabelSide)
        Me.TabPageGeom.Controls.Add(Me.LabelSide2)
        Me.TabPageGeom.Controls.Add(Me.LabelMcs)
        Me.TabPageGeom.Controls.Add(Me.LabelMcs2)
        Me.TabPageGeom.Location = New System.Drawing.Point(4, 24)
        Me.TabPageGeom.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageGeom.Name = "TabPageGeom"
        Me.TabPageGeom.Size = New System.Drawing.Size(370, 112)
        Me.TabPageGeom.TabIndex = 1
        Me.TabPageGeom.Text = "加工几何体"
        Me.TabPageGeom.UseVisualStyleBackColor = True
        '
        'TextBoxSideMoldBackStock
        '
        Me.TextBoxSideMoldBackStock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSideMoldBackStock.Location = New System.Drawing.Point(306, 26)
        Me.TextBoxSideMoldBackStock.Name = "TextBoxSideMoldBackStock"
        Me.TextBoxSideMoldBackStock.Size = New System.Drawing.Size(58, 21)
        Me.TextBoxSideMoldBackStock.TabIndex = 119
        Me.TextBoxSideMoldBackStock.Text = "3.0"
        Me.TextBoxSideMoldBackStock.WordWrap = False
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label88.Location = New System.Drawing.Point(248, 28)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(53, 12)
        Me.Label88.TabIndex = 120
        Me.Label88.Text = "背部余量"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label55.Location = New System.Drawing.Point(4, 70)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(221, 12)
        Me.Label55.TabIndex = 51
        Me.Label55.Text = "注：如果背面坐标系不存在，则自动创建"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMcs
        '
        Me.LabelMcs.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelMcs.Image = My.Resources.Resources.FillDownHS
        Me.LabelMcs.Location = New System.Drawing.Point(38, 2)
        Me.LabelMcs.Name = "LabelMcs"
        Me.LabelMcs.Size = New System.Drawing.Size(18, 18)
        Me.LabelMcs.TabIndex = 39
        Me.LabelMcs.Text = " "
        Me.LabelMcs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMcs2
        '
        Me.LabelMcs2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelMcs2.Image = My.Resources.Resources.FillDownHS
        Me.LabelMcs2.Location = New System.Drawing.Point(38, 26)
        Me.LabelMcs2.Name = "LabelMcs2"
        Me.LabelMcs2.Size = New System.Drawing.Size(18, 18)
        Me.LabelMcs2.TabIndex = 49
        Me.LabelMcs2.Text = " "
        Me.LabelMcs2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageTool
        '
        Me.TabPageTool.Controls.Add(Me.LabelCreateDefaultTool)
        Me.TabPageTool.Controls.Add(Me.TextBoxBaseToolDia)
        Me.TabPageTool.Controls.Add(Me.Label54)
        Me.TabPageTool.Controls.Add(Me.Label26)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_PreDrill)
        Me.TabPageTool.Controls.Add(Me.Label38)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_QC)
        Me.TabPageTool.Controls.Add(Me.Label9)
        Me.TabPageTool.Controls.Add(Me.Label32)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_MillFloor)
        Me.TabPageTool.Controls.Add(Me.Label_R)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_Chf)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_R)
        Me.TabPageTool.Controls.Add(Me.Label7)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_Clear)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_BackDrill)
        Me.TabPageTool.Controls.Add(Me.Label5)
        Me.TabPageTool.Controls.Add(Me.Label1)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_F)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_Hole)
        Me.TabPageTool.Controls.Add(Me.Label3)
        Me.TabPageTool.Controls.Add(Me.LabelTool_PreDrill)
        Me.TabPageTool.Controls.Add(Me.LabelTool_QiCao)
        Me.TabPageTool.Controls.Add(Me.LabelTool_Floor)
        Me.TabPageTool.Controls.Add(Me.LabelTool_BackSink)
        Me.TabPageTool.Controls.Add(Me.LabelTool_R)
        Me.TabPageTool.Controls.Add(Me.LabelTool_BackDill)
        Me.TabPageTool.Controls.Add(Me.LabelTool_C)
        Me.TabPageTool.Controls.Add(Me.LabelTool_Hole)
        Me.TabPageTool.Controls.Add(Me.LabelTool_F)
        Me.TabPageTool.Location = New System.Drawing.Point(4, 24)
        Me.TabPageTool.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageTool.Name = "TabPageTool"
        Me.TabPageTool.Size = New System.Drawing.Size(370, 112)
        Me.TabPageTool.TabIndex = 2
        Me.TabPageTool.Text = "刀具"
        Me.TabPageTool.UseVisualStyleBackColor = True
        '
        'LabelCreateDefaultTool
        '
        Me.LabelCreateDefaultTool.AutoSize = True
        Me.LabelCreateDefaultTool.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCreateDefaultTool.Location = New System.Drawing.Point(188, 94)
        Me.LabelCreateDefaultTool.Name = "LabelCreateDefaultTool"
        Me.LabelCreateDefaultTool.Size = New System.Drawing.Size(77, 12)
        Me.LabelCreateDefaultTool.TabIndex = 136
        Me.LabelCreateDefaultTool.Text = "创建默认刀具"
        Me.ToolTip1.SetToolTip(Me.LabelCreateDefaultTool, "根据主刀直径，以及选择的孔的直径，批量创建刀具。  开粗刀具，建议手动另外指定。")
        '
        'TextBoxBaseToolDia
        '
        Me.TextBoxBaseToolDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBaseToolDia.Location = New System.Drawing.Point(330, 90)
        Me.TextBoxBaseToolDia.MaxLength = 0
        Me.TextBoxBaseToolDia.Name = "TextBoxBaseToolDia"
        Me.TextBoxBaseToolDia.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxBaseToolDia.TabIndex = 133
        Me.TextBoxBaseToolDia.Text = "10"
        Me.TextBoxBaseToolDia.WordWrap = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label54.Location = New System.Drawing.Point(272, 94)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(53, 12)
        Me.Label54.TabIndex = 134
        Me.Label54.Text = "主刀直径"
        Me.ToolTip1.SetToolTip(Me.Label54, "主刀直径，指的是批量创建的铣刀的直径。钻孔刀具根据孔直径创建。")
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label26.Location = New System.Drawing.Point(2, 90)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 12)
        Me.Label26.TabIndex = 130
        Me.Label26.Text = "预钻孔"
        Me.ToolTip1.SetToolTip(Me.Label26, "点击，创建预钻孔刀具")
        '
        'TextBoxTool_PreDrill
        '
        Me.TextBoxTool_PreDrill.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_PreDrill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_PreDrill.Location = New System.Drawing.Point(80, 88)
        Me.TextBoxTool_PreDrill.Name = "TextBoxTool_PreDrill"
        Me.TextBoxTool_PreDrill.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTool_PreDrill.TabIndex = 131
        Me.TextBoxTool_PreDrill.Text = "EM10"
        Me.TextBoxTool_PreDrill.WordWrap = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label38.Location = New System.Drawing.Point(188, 2)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(53, 12)
        Me.Label38.TabIndex = 73
        Me.Label38.Text = "底面气槽"
        Me.ToolTip1.SetToolTip(Me.Label38, "点击，创建铣底面排气槽刀具")
        '
        'TextBoxTool_QC
        '
        Me.TextBoxTool_QC.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_QC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_QC.Location = New System.Drawing.Point(266, 0)
        Me.TextBoxTool_QC.Name = "TextBoxTool_QC"
        Me.TextBoxTool_QC.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTool_QC.TabIndex = 71
        Me.TextBoxTool_QC.Text = "EM10"
        Me.TextBoxTool_QC.WordWrap = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(188, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "后背倒角"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label32.Location = New System.Drawing.Point(2, 68)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 12)
        Me.Label32.TabIndex = 67
        Me.Label32.Text = "精铣底面"
        Me.ToolTip1.SetToolTip(Me.Label32, "点击，创建精铣底面刀具")
        '
        'TextBoxTool_MillFloor
        '
        Me.TextBoxTool_MillFloor.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_MillFloor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_MillFloor.Location = New System.Drawing.Point(80, 66)
        Me.TextBoxTool_MillFloor.Name = "TextBoxTool_MillFloor"
        Me.TextBoxTool_MillFloor.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTool_MillFloor.TabIndex = 68
    End Sub
End Class
