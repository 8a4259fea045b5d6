Partial Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormHZK_PlanMill))
        '
        'TextBoxTool_MillFloor
        '
        Me.TextBoxTool_MillFloor.Text = "EM10"
        Me.TextBoxTool_MillFloor.WordWrap = False
        '
        'LabelTool_PreDrill
        '
        Me.LabelTool_PreDrill.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTool_PreDrill.Image = My.Resources.Resources.FillDownHS
        Me.LabelTool_PreDrill.Location = New System.Drawing.Point(60, 88)
        Me.LabelTool_PreDrill.Name = "LabelTool_PreDrill"
        Me.LabelTool_PreDrill.Size = New System.Drawing.Size(18, 18)
        Me.LabelTool_PreDrill.TabIndex = 132
        Me.LabelTool_PreDrill.Text = " "
        Me.LabelTool_PreDrill.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTool_QiCao
        '
        Me.LabelTool_QiCao.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTool_QiCao.Image = My.Resources.Resources.FillDownHS
        Me.LabelTool_QiCao.Location = New System.Drawing.Point(246, 0)
        Me.LabelTool_QiCao.Name = "LabelTool_QiCao"
        Me.LabelTool_QiCao.Size = New System.Drawing.Size(18, 18)
        Me.LabelTool_QiCao.TabIndex = 72
        Me.LabelTool_QiCao.Text = " "
        Me.LabelTool_QiCao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTool_Floor
        '
        Me.LabelTool_Floor.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTool_Floor.Image = My.Resources.Resources.FillDownHS
        Me.LabelTool_Floor.Location = New System.Drawing.Point(60, 66)
        Me.LabelTool_Floor.Name = "LabelTool_Floor"
        Me.LabelTool_Floor.Size = New System.Drawing.Size(18, 18)
        Me.LabelTool_Floor.TabIndex = 69
        Me.LabelTool_Floor.Text = " "
        Me.LabelTool_Floor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTool_BackSink
        '
        Me.LabelTool_BackSink.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTool_BackSink.Image = My.Resources.Resources.FillDownHS
        Me.LabelTool_BackSink.Location = New System.Drawing.Point(246, 66)
        Me.LabelTool_BackSink.Name = "LabelTool_BackSink"
        Me.LabelTool_BackSink.Size = New System.Drawing.Size(18, 18)
        Me.LabelTool_BackSink.TabIndex = 65
        Me.LabelTool_BackSink.Text = " "
        Me.LabelTool_BackSink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTool_R
        '
        Me.LabelTool_R.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTool_R.Image = My.Resources.Resources.FillDownHS
        Me.LabelTool_R.Location = New System.Drawing.Point(60, 0)
        Me.LabelTool_R.Name = "LabelTool_R"
        Me.LabelTool_R.Size = New System.Drawing.Size(18, 18)
        Me.LabelTool_R.TabIndex = 40
        Me.LabelTool_R.Text = " "
        Me.LabelTool_R.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTool_BackDill
        '
        Me.LabelTool_BackDill.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTool_BackDill.Image = My.Resources.Resources.FillDownHS
        Me.LabelTool_BackDill.Location = New System.Drawing.Point(246, 44)
        Me.LabelTool_BackDill.Name = "LabelTool_BackDill"
        Me.LabelTool_BackDill.Size = New System.Drawing.Size(18, 18)
        Me.LabelTool_BackDill.TabIndex = 62
        Me.LabelTool_BackDill.Text = " "
        Me.LabelTool_BackDill.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTool_C
        '
        Me.LabelTool_C.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTool_C.Image = My.Resources.Resources.FillDownHS
        Me.LabelTool_C.Location = New System.Drawing.Point(60, 22)
        Me.LabelTool_C.Name = "LabelTool_C"
        Me.LabelTool_C.Size = New System.Drawing.Size(18, 18)
        Me.LabelTool_C.TabIndex = 53
        Me.LabelTool_C.Text = " "
        Me.LabelTool_C.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTool_Hole
        '
        Me.LabelTool_Hole.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTool_Hole.Image = My.Resources.Resources.FillDownHS
        Me.LabelTool_Hole.Location = New System.Drawing.Point(246, 22)
        Me.LabelTool_Hole.Name = "LabelTool_Hole"
        Me.LabelTool_Hole.Size = New System.Drawing.Size(18, 18)
        Me.LabelTool_Hole.TabIndex = 59
        Me.LabelTool_Hole.Text = " "
        Me.LabelTool_Hole.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTool_F
        '
        Me.LabelTool_F.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTool_F.Image = My.Resources.Resources.FillDownHS
        Me.LabelTool_F.Location = New System.Drawing.Point(60, 44)
        Me.LabelTool_F.Name = "LabelTool_F"
        Me.LabelTool_F.Size = New System.Drawing.Size(18, 18)
        Me.LabelTool_F.TabIndex = 56
        Me.LabelTool_F.Text = " "
        Me.LabelTool_F.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageMoth
        '
        Me.TabPageMoth.Controls.Add(Me.LabelMth)
        Me.TabPageMoth.Controls.Add(Me.TextBoxMth)
        Me.TabPageMoth.Location = New System.Drawing.Point(4, 24)
        Me.TabPageMoth.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageMoth.Name = "TabPageMoth"
        Me.TabPageMoth.Size = New System.Drawing.Size(370, 112)
        Me.TabPageMoth.TabIndex = 3
        Me.TabPageMoth.Text = "工艺参数"
        Me.TabPageMoth.UseVisualStyleBackColor = True
        '
        'LabelMth
        '
        Me.LabelMth.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelMth.Image = My.Resources.Resources.FillDownHS
        Me.LabelMth.Location = New System.Drawing.Point(4, 2)
        Me.LabelMth.Name = "LabelMth"
        Me.LabelMth.Size = New System.Drawing.Size(18, 18)
        Me.LabelMth.TabIndex = 41
        Me.LabelMth.Text = " "
        Me.LabelMth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageClassTag
        '
        Me.TabPageClassTag.Controls.Add(Me.Label89)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_DC_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label36)
        Me.TabPageClassTag.Controls.Add(Me.Label41)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_DJ_Tag2)
        Me.TabPageClassTag.Controls.Add(Me.LabelSetToDefault)
        Me.TabPageClassTag.Controls.Add(Me.Label35)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_QC_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label33)
        Me.TabPageClassTag.Controls.Add(Me.Label34)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_D_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label37)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_DJ_Tag)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_K_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label39)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_Q_Tag)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_CK_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label43)
        Me.TabPageClassTag.Controls.Add(Me.Label44)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_C_Tag)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_DK_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label47)
        Me.TabPageClassTag.Location = New System.Drawing.Point(4, 24)
        Me.TabPageClassTag.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageClassTag.Name = "TabPageClassTag"
        Me.TabPageClassTag.Size = New System.Drawing.Size(370, 112)
        Me.TabPageClassTag.TabIndex = 4
        Me.TabPageClassTag.Text = "分类标识"
        Me.TabPageClassTag.UseVisualStyleBackColor = True
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label89.Location = New System.Drawing.Point(114, 24)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(53, 12)
        Me.Label89.TabIndex = 100
        Me.Label89.Text = "钻顶出孔"
        '
        'TextBox_DC_Tag
        '
        Me.TextBox_DC_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_DC_Tag.Location = New System.Drawing.Point(172, 22)
        Me.TextBox_DC_Tag.Name = "TextBox_DC_Tag"
        Me.TextBox_DC_Tag.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_DC_Tag.TabIndex = 99
        Me.TextBox_DC_Tag.Text = "_DC"
        Me.TextBox_DC_Tag.WordWrap = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label36.Location = New System.Drawing.Point(228, 2)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(77, 12)
        Me.Label36.TabIndex = 98
        Me.Label36.Text = "预钻孔    _Y"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label41.Location = New System.Drawing.Point(114, 90)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 12)
        Me.Label41.TabIndex = 97
        Me.Label41.Text = "通孔倒角"
        '
        'TextBox_DJ_Tag2
        '
        Me.TextBox_DJ_Tag2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_DJ_Tag2.Location = New System.Drawing.Point(172, 88)
        Me.TextBox_DJ_Tag2.Name = "TextBox_DJ_Tag2"
        Me.TextBox_DJ_Tag2.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_DJ_Tag2.TabIndex = 96
        Me.TextBox_DJ_Tag2.Text = "_DJ2"
        Me.TextBox_DJ_Tag2.WordWrap = False
        '
        'LabelSetToDefault
        '
        Me.LabelSetToDefault.AutoSize = True
        Me.LabelSetToDefault.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSetToDefault.Location = New System.Drawing.Point(308, 90)
        Me.LabelSetToDefault.Name = "LabelSetToDefault"
        Me.LabelSetToDefault.Size = New System.Drawing.Size(53, 12)
        Me.LabelSetToDefault.TabIndex = 95
        Me.LabelSetToDefault.Text = "恢复默认"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label35.Location = New System.Drawing.Point(2, 90)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(53, 12)
        Me.Label35.TabIndex = 93
        Me.Label35.Text = "铣排气槽"
        '
        'TextBox_QC_Tag
        '
        Me.TextBox_QC_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_QC_Tag.Location = New System.Drawing.Point(60, 88)
        Me.TextBox_QC_Tag.Name = "TextBox_QC_Tag"
        Me.TextBox_QC_Tag.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_QC_Tag.TabIndex = 94
        Me.TextBox_QC_Tag.Text = "_P"
        Me.TextBox_QC_Tag.WordWrap = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label33.Location = New System.Drawing.Point(114, 68)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 12)
        Me.Label33.TabIndex = 92
        Me.Label33.Text = "沉孔倒角"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label34.Location = New System.Drawing.Point(2, 68)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 12)
        Me.Label34.TabIndex = 89
        Me.Label34.Text = "底面精铣"
        '
        'TextBox_D_Tag
        '
        Me.TextBox_D_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_D_Tag.Location = New System.Drawing.Point(60, 66)
        Me.TextBox_D_Tag.Name = "TextBox_D_Tag"
        Me.TextBox_D_Tag.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_D_Tag.TabIndex = 90
        Me.TextBox_D_Tag.Text = "_D"
        Me.TextBox_D_Tag.WordWrap = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label37.Location = New System.Drawing.Point(2, 2)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(29, 12)
        Me.Label37.TabIndex = 73
        Me.Label37.Text = "开粗"
        '
        'TextBox_DJ_Tag
        '
        Me.TextBox_DJ_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_DJ_Tag.Location = New System.Drawing.Point(172, 66)
        Me.TextBox_DJ_Tag.Name = "TextBox_DJ_Tag"
        Me.TextBox_DJ_Tag.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_DJ_Tag.TabIndex = 86
        Me.TextBox_DJ_Tag.Text = "_DJ1"
        Me.TextBox_DJ_Tag.WordWrap = False
        '
        'TextBox_K_Tag
        '
        Me.TextBox_K_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_K_Tag.Location = New System.Drawing.Point(60, 0)
        Me.TextBox_K_Tag.Name = "TextBox_K_Tag"
        Me.TextBox_K_Tag.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_K_Tag.TabIndex = 71
        Me.TextBox_K_Tag.Text = "_K"
        Me.TextBox_K_Tag.WordWrap = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label39.Location = New System.Drawing.Point(114, 46)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(53, 12)
        Me.Label39.TabIndex = 85
        Me.Label39.Text = "后背沉孔"
        '
        'TextBox_Q_Tag
        '
        Me.TextBox_Q_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Q_Tag.Location = New System.Drawing.Point(60, 22)
        Me.TextBox_Q_Tag.Name = "TextBox_Q_Tag"
        Me.TextBox_Q_Tag.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_Q_Tag.TabIndex = 74
        Me.TextBox_Q_Tag.Text = "_Q"
        Me.TextBox_Q_Tag.WordWrap = False
        '
        'TextBox_CK_Tag
        '
        Me.TextBox_CK_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CK_Tag.Location = New System.Drawing.Point(172, 44)
        Me.TextBox_CK_Tag.Name = "TextBox_CK_Tag"
        Me.TextBox_CK_Tag.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_CK_Tag.TabIndex = 83
        Me.TextBox_CK_Tag.Text = "_BCK"
        Me.TextBox_CK_Tag.WordWrap = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label43.Location = New System.Drawing.Point(114, 2)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 12)
        Me.Label43.TabIndex = 82
        Me.Label43.Text = "钻连接孔"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label44.Location = New System.Drawing.Point(2, 46)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(53, 12)
        Me.Label44.TabIndex = 76
        Me.Label44.Text = "侧面精铣"
        '
        'TextBox_C_Tag
        '
        Me.TextBox_C_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_C_Tag.Location = New System.Drawing.Point(60, 44)
        Me.TextBox_C_Tag.Name = "TextBox_C_Tag"
        Me.TextBox_C_Tag.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_C_Tag.TabIndex = 77
        Me.TextBox_C_Tag.Text = "_C"
        Me.TextBox_C_Tag.WordWrap = False
        '
        'TextBox_DK_Tag
        '
        Me.TextBox_DK_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_DK_Tag.Location = New System.Drawing.Point(172, 0)
        Me.TextBox_DK_Tag.Name = "TextBox_DK_Tag"
        Me.TextBox_DK_Tag.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_DK_Tag.TabIndex = 80
        Me.TextBox_DK_Tag.Text = "_LJ"
        Me.TextBox_DK_Tag.WordWrap = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label47.Location = New System.Drawing.Point(2, 24)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(53, 12)
        Me.Label47.TabIndex = 79
        Me.Label47.Text = "侧面清根"
        '
        'TabPageOption
        '
        Me.TabPageOption.Controls.Add(Me.LabelCreateToolFromLib)
        Me.TabPageOption.Location = New System.Drawing.Point(4, 24)
        Me.TabPageOption.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageOption.Name = "TabPageOption"
        Me.TabPageOption.Size = New System.Drawing.Size(370, 112)
        Me.TabPageOption.TabIndex = 5
        Me.TabPageOption.Text = "其他选项"
        Me.TabPageOption.UseVisualStyleBackColor = True
        '
        'BtnCreateToolByLib
        '
        Me.BtnCreateToolByLib.BackColor = System.Drawing.Color.White
        Me.BtnCreateToolByLib.BackgroundImage = CType(resources.GetObject("BtnCreateToolByLib.BackgroundImage"), System.Drawing.Image)
        Me.BtnCreateToolByLib.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnCreateToolByLib.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCreateToolByLib.Location = New System.Drawing.Point(2, 15)
        Me.BtnCreateToolByLib.Name = "BtnCreateToolByLib"
        Me.BtnCreateToolByLib.Size = New System.Drawing.Size(22, 22)
        Me.BtnCreateToolByLib.TabIndex = 135
        Me.ToolTip1.SetToolTip(Me.BtnCreateToolByLib, "根据主直径，以及选择的孔的直径，批量创建刀具。  开粗刀具，建议手动另外指定。")
        Me.BtnCreateToolByLib.UseVisualStyleBackColor = False
        Me.BtnCreateToolByLib.Visible = False
        '
        'CheckBoxToolAuto
        '
        Me.CheckBoxToolAuto.AutoSize = True
        Me.CheckBoxToolAuto.Checked = True
        Me.CheckBoxToolAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxToolAuto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxToolAuto.Location = New System.Drawing.Point(35, 19)
        Me.CheckBoxToolAuto.Name = "CheckBoxToolAuto"
        Me.CheckBoxToolAuto.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxToolAuto.TabIndex = 74
        Me.CheckBoxToolAuto.Text = "自动"
        Me.ToolTip1.SetToolTip(Me.CheckBoxToolAuto, "自动模式下，铣刀使用主刀直径、钻孔刀具根据孔直径创建。")
        Me.CheckBoxToolAuto.UseVisualStyleBackColor = True
        Me.CheckBoxToolAuto.Visible = False
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDelete.ImageIndex = 3
        Me.BtnDelete.ImageList = Me.ImageList
        Me.BtnDelete.Location = New System.Drawing.Point(194, 812)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(22, 18)
        Me.BtnDelete.TabIndex = 170
        Me.ToolTip1.SetToolTip(Me.BtnDelete, "删除所有自动创建的活字槽程序")
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'BtnImportDalbezoAttribParam
        '
        Me.BtnImportDalbezoAttribParam.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BtnImportDalbezoAttribParam.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnImportDalbezoAttribParam.Image = My.Resources.Resources.FillDownHS
        Me.BtnImportDalbezoAttribParam.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.BtnImportDalbezoAttribParam.Location = New System.Drawing.Point(302, 2)
        Me.BtnImportDalbezoAttribParam.Name = "BtnImportDalbezoAttribParam"
        Me.BtnImportDalbezoAttribParam.Size = New System.Drawing.Size(24, 22)
        Me.BtnImportDalbezoAttribParam.TabIndex = 138
        Me.ToolTip1.SetToolTip(Me.BtnImportDalbezoAttribParam, "重新修改所选择的活字槽")
        Me.BtnImportDalbezoAttribParam.UseVisualStyleBackColor = False
        '
        'BtnSave
        '
        Me.BtnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnSave.ImageIndex = 1
        Me.BtnSave.ImageList = Me.ImageList_SaveOpen
        Me.BtnSave.Location = New System.Drawing.Point(350, 56)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(24, 24)
        Me.BtnSave.TabIndex = 79
        Me.ToolTip1.SetToolTip(Me.BtnSave, "保存配置文件")
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'ImageList_SaveOpen
        '
        Me.ImageList_SaveOpen.ImageStream = CType(resources.GetObject("ImageList_SaveOpen.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_SaveOpen.TransparentColor = System.Drawing.Color.White
        Me.ImageList_SaveOpen.Images.SetKeyName(0, "openfolderHS.png")
        Me.ImageList_SaveOpen.Images.SetKeyName(1, "saveHS.png")
        '
        'BtnOpen
        '
        Me.BtnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOpen.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnOpen.ImageIndex = 0
        Me.BtnOpen.ImageList = Me.ImageList_SaveOpen
        Me.BtnOpen.Location = New System.Drawing.Point(322, 56)
        Me.BtnOpen.Name = "BtnOpen"
        Me.BtnOpen.Size = New System.Drawing.Size(24, 24)
        Me.BtnOpen.TabIndex = 78
        Me.ToolTip1.SetToolTip(Me.BtnOpen, "打开配置文件")
        Me.BtnOpen.UseVisualStyleBackColor = True
        '
        'BtnSelectTopFace
        '
        Me.BtnSelectTopFace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectTopFace.ImageIndex = 0
        Me.BtnSelectTopFace.ImageList = Me.ImageList4
        Me.BtnSelectTopFace.Location = New System.Drawing.Point(6, 18)
        Me.BtnSelectTopFace.Name = "BtnSelectTopFace"
        Me.BtnSelectTopFace.Size = New System.Drawing.Size(32, 26)
        Me.BtnSelectTopFace.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.BtnSelectTopFace, "选择活字槽曲面")
        Me.BtnSelectTopFace.UseVisualStyleBackColor = True
        '
        'ImageList4
        '
        Me.ImageList4.ImageStream = CType(resources.GetObject("ImageList4.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList4.TransparentColor = System.Drawing.Color.White
        Me.ImageList4.Images.SetKeyName(0, "侧模上表面_没选20.png")
        Me.ImageList4.Images.SetKeyName(1, "侧模下表面_没选20.png")
        Me.ImageList4.Images.SetKeyName(2, "侧模上表面_已选20.png")
        Me.ImageList4.Images.SetKeyName(3, "侧模下表面_已选20.png")
        '
        'BtnSelectBotFace
        '
        Me.BtnSelectBotFace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectBotFace.ImageIndex = 1
        Me.BtnSelectBotFace.ImageList = Me.ImageList4
        Me.BtnSelectBotFace.Location = New System.Drawing.Point(46, 18)
        Me.BtnSelectBotFace.Name = "BtnSelectBotFace"
        Me.BtnSelectBotFace.Size = New System.Drawing.Size(32, 26)
        Me.BtnSelectBotFace.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.BtnSelectBotFace, "选择侧模底面")
        Me.BtnSelectBotFace.UseVisualStyleBackColor = True
        '
        'RdbThick_Max
        '
        Me.RdbThick_Max.AutoSize = True
        Me.RdbThick_Max.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbThick_Max.Location = New System.Drawing.Point(200, 18)
        Me.RdbThick_Max.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbThick_Max.Name = "RdbThick_Max"
        Me.RdbThick_Max.Size = New System.Drawing.Size(46, 16)
        Me.RdbThick_Max.TabIndex = 128
        Me.RdbThick_Max.Text = "深处"
        Me.ToolTip1.SetToolTip(Me.RdbThick_Max, "支持三种深度：中部深度，最浅处的深度，最深处的深度。注意，根据曲面轮廓形状的不同，最浅或最深的位置可能是中间、里圈或外圈！")
        Me.RdbThick_Max.UseVisualStyleBackColor = True
        '
        'RdbThick_Min
        '
        Me.RdbThick_Min.AutoSize = True
        Me.RdbThick_Min.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbThick_Min.Location = New System.Drawing.Point(250, 18)
        Me.RdbThick_Min.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbThick_Min.Name = "RdbThick_Min"
        Me.RdbThick_Min.Size = New System.Drawing.Size(46, 16)
        Me.RdbThick_Min.TabIndex = 127
        Me.RdbThick_Min.Text = "浅处"
        Me.ToolTip1.SetToolTip(Me.RdbThick_Min, "支持三种深度：中部深度，最浅处的深度，最深处的深度。注意，根据曲面轮廓形状的不同，最浅或最深的位置可能是中间、里圈或外圈！")
        Me.RdbThick_Min.UseVisualStyleBackColor = True
        '
        'RdbThick_Mid
        '
        Me.RdbThick_Mid.AutoSize = True
        Me.RdbThick_Mid.Checked = True
        Me.RdbThick_Mid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbThick_Mid.Location = New System.Drawing.Point(150, 18)
        Me.RdbThick_Mid.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbThick_Mid.Name = "RdbThick_Mid"
        Me.RdbThick_Mid.Size = New System.Drawing.Size(46, 16)
        Me.RdbThick_Mid.TabIndex = 126
        Me.RdbThick_Mid.TabStop = True
        Me.RdbThick_Mid.Text = "中部"
        Me.ToolTip1.SetToolTip(Me.RdbThick_Mid, "支持三种深度：中部深度，最浅处的深度，最深处的深度。注意，根据曲面轮廓形状的不同，最浅或最深的位置可能是中间、里圈或外圈！")
        Me.RdbThick_Mid.UseVisualStyleBackColor = True
        '
        'LabelCheck
        '
        Me.LabelCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelCheck.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCheck.ImageIndex = 2
        Me.LabelCheck.ImageList = Me.ImageList
        Me.LabelCheck.Location = New System.Drawing.Point(86, 810)
        Me.LabelCheck.Name = "LabelCheck"
        Me.LabelCheck.Size = New System.Drawing.Size(18, 18)
        Me.LabelCheck.TabIndex = 154
        Me.LabelCheck.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelCheck, "选中活字块剖面关键曲线，显示剖面数据")
        '
        'RdbThick_Inside
        '
        Me.RdbThick_Inside.AutoSize = True
        Me.RdbThick_Inside.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbThick_Inside.Location = New System.Drawing.Point(300, 18)
        Me.RdbThick_Inside.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbThick_Inside.Name = "RdbThick_Inside"
        Me.RdbThick_Inside.Size = New System.Drawing.Size(34, 16)
        Me.RdbThick_Inside.TabIndex = 137
        Me.RdbThick_Inside.Text = "里"
        Me.ToolTip1.SetToolTip(Me.RdbThick_Inside, "支持三种深度：中部深度，最浅处的深度，最深处的深度。注意，根据曲面轮廓形状的不同，最浅或最深的位置可能是中间、里圈或外圈！")
        Me.RdbThick_Inside.UseVisualStyleBackColor = True
        '
        'RdbThick_OutSide
        '
        Me.RdbThick_OutSide.AutoSize = True
        Me.RdbThick_OutSide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbThick_OutSide.Location = New System.Drawing.Point(340, 18)
        Me.RdbThick_OutSide.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbThick_OutSide.Name = "RdbThick_OutSide"
        Me.RdbThick_OutSide.Size = New System.Drawing.Size(34, 16)
        Me.RdbThick_OutSide.TabIndex = 138
        Me.RdbThick_OutSide.Text = "外"
        Me.ToolTip1.SetToolTip(Me.RdbThick_OutSide, "支持三种深度：中部深度，最浅处的深度，最深处的深度。注意，根据曲面轮廓形状的不同，最浅或最深的位置可能是中间、里圈或外圈！")
        Me.RdbThick_OutSide.UseVisualStyleBackColor = True
        '
        'TextBoxToolLenChangeAddressNum
        '
        Me.TextBoxToolLenChangeAddressNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolLenChangeAddressNum.Location = New System.Drawing.Point(130, 128)
        Me.TextBoxToolLenChangeAddressNum.Name = "TextBoxToolLenChangeAddressNum"
        Me.TextBoxToolLenChangeAddressNum.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxToolLenChangeAddressNum.TabIndex = 161
        Me.TextBoxToolLenChangeAddressNum.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBoxToolLenChangeAddressNum, "输入负值，表示关闭补偿")
        Me.TextBoxToolLenChangeAddressNum.WordWrap = False
        '
        'TextBoxSideWidth
        '
        Me.TextBoxSideWidth.BackColor = System.Drawing.Color.LightYellow
        Me.TextBoxSideWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSideWidth.Location = New System.Drawing.Point(338, 42)
        Me.TextBoxSideWidth.MaxLength = 0
        Me.TextBoxSideWidth.Name = "TextBoxSideWidth"
        Me.TextBoxSideWidth.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxSideWidth.TabIndex = 130
        Me.TextBoxSideWidth.Text = "6"
        Me.ToolTip1.SetToolTip(Me.TextBoxSideWidth, "这个宽度是除去刀具半径后的净宽度")
        Me.TextBoxSideWidth.WordWrap = False
        '
        'LabelLoadDefaultConfig
        '
        Me.LabelLoadDefaultConfig.AutoSize = True
        Me.LabelLoadDefaultConfig.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelLoadDefaultConfig.Location = New System.Drawing.Point(322, 34)
        Me.LabelLoadDefaultConfig.Name = "LabelLoadDefaultConfig"
        Me.LabelLoadDefaultConfig.Size = New System.Drawing.Size(53, 12)
        Me.LabelLoadDefaultConfig.TabIndex = 171
        Me.LabelLoadDefaultConfig.Text = "默认配置"
        Me.LabelLoadDefaultConfig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelLoadDefaultConfig, "导入默认的铣活字槽的参数配置")
        '
        'TextBoxClampAngle
        '
        Me.TextBoxClampAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxClampAngle.Location = New System.Drawing.Point(86, 176)
        Me.TextBoxClampAngle.MaxLength = 0
        Me.TextBoxClampAngle.Name = "TextBoxClampAngle"
        Me.TextBoxClampAngle.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxClampAngle.TabIndex = 86
        Me.TextBoxClampAngle.Text = "3.0"
        Me.ToolTip1.SetToolTip(Me.TextBoxClampAngle, "垂直开粗打开后，这个角度根据下面的切削层深度，自动计算")
        Me.TextBoxClampAngle.WordWrap = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "删除活字块程序.bmp")
        '
        'TextBoxZvalue
        '
        Me.TextBoxZvalue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxZvalue.Location = New System.Drawing.Point(298, 0)
        Me.TextBoxZvalue.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TextBoxZvalue.Name = "TextBoxZvalue"
        Me.TextBoxZvalue.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxZvalue.TabIndex = 69
        Me.TextBoxZvalue.Text = "0.0"
        Me.TextBoxZvalue.WordWrap = False
        '
        'TextBoxRelative
        '
        Me.TextBoxRelative.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRelative.Location = New System.Drawing.Point(144, 0)
        Me.TextBoxRelative.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TextBoxRelative.Name = "TextBoxRelative"
        Me.TextBoxRelative.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxRelative.TabIndex = 68
        Me.TextBoxRelative.Text = "100.0"
        Me.TextBoxRelative.WordWrap = False
        '
        'Rdb_Zvalue
        '
        Me.Rdb_Zvalue.AutoSize = True
        Me.Rdb_Zvalue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_Zvalue.Location = New System.Drawing.Point(196, 0)
        Me.Rdb_Zvalue.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.Rdb_Zvalue.Name = "Rdb_Zvalue"
        Me.Rdb_Zvalue.Size = New System.Drawing.Size(100, 16)
        Me.Rdb_Zvalue.TabIndex = 5
        Me.Rdb_Zvalue.Text = "安全平面Z坐标"
        Me.Rdb_Zvalue.UseVisualStyleBackColor = True
        '
        'RdbRelative
        '
        Me.RdbRelative.AutoSize = True
        Me.RdbRelative.Checked = True
        Me.RdbRelative.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbRelative.Location = New System.Drawing.Point(0, 0)
        Me.RdbRelative.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbRelative.Name = "RdbRelative"
        Me.RdbRelative.Size = New System.Drawing.Size(142, 16)
        Me.RdbRelative.TabIndex = 4
        Me.RdbRelative.TabStop = True
        Me.RdbRelative.Text = "安全平面从最高点偏置"
        Me.RdbRelative.UseVisualStyleBackColor = True
        '
        'CheckBoxEngOnShape
        '
        Me.CheckBoxEngOnShape.AutoSize = True
        Me.CheckBoxEngOnShape.Checked = True
        Me.CheckBoxEngOnShape.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEngOnShape.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxEngOnShape.Location = New System.Drawing.Point(2, 86)
        Me.CheckBoxEngOnShape.Name = "CheckBoxEngOnShape"
        Me.CheckBoxEngOnShape.Size = New System.Drawing.Size(105, 16)
        Me.CheckBoxEngOnShape.TabIndex = 70
        Me.CheckBoxEngOnShape.Text = "沿外形轮廓进刀"
        Me.CheckBoxEngOnShape.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(196, 138)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 12)
        Me.Label8.TabIndex = 89
        Me.Label8.Text = "孔加工最小安全距离"
        '
        'TextBoxEngSafeDist
        '
        Me.TextBoxEngSafeDist.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxEngSafeDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxEngSafeDist.Location = New System.Drawing.Point(314, 136)
        Me.TextBoxEngSafeDist.Name = "TextBoxEngSafeDist"
        Me.TextBoxEngSafeDist.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxEngSafeDist.TabIndex = 88
        Me.TextBoxEngSafeDist.Text = "24"
        Me.TextBoxEngSafeDist.WordWrap = False
        '
        'GroupBoxWorkFace
        '
        Me.GroupBoxWorkFace.Controls.Add(Me.BtnSelectTopFace)
        Me.GroupBoxWorkFace.Controls.Add(Me.BtnSelectBotFace)
        Me.GroupBoxWorkFace.Location = New System.Drawing.Point(2, 32)
        Me.GroupBoxWorkFace.Name = "GroupBoxWorkFace"
        Me.GroupBoxWorkFace.Size = New System.Drawing.Size(86, 50)
        Me.GroupBoxWorkFace.TabIndex = 76
        Me.GroupBoxWorkFace.TabStop = False
        Me.GroupBoxWorkFace.Text = "表面及底面"
        '
        'BtnCreateSection
        '
        Me.BtnCreateSection.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCreateSection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCreateSection.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCreateSection.Location = New System.Drawing.Point(4, 806)
        Me.BtnCreateSection.Name = "BtnCreateSection"
        Me.BtnCreateSection.Size = New System.Drawing.Size(76, 24)
        Me.BtnCreateSection.TabIndex = 77
        Me.BtnCreateSection.Text = "创建横截面"
        Me.BtnCreateSection.UseVisualStyleBackColor = True
        '
        'CheckBoxHilight
        '
        Me.CheckBoxHilight.AutoSize = True
        Me.CheckBoxHilight.Checked = True
        Me.CheckBoxHilight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxHilight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxHilight.Location = New System.Drawing.Point(332, 4)
        Me.CheckBoxHilight.Name = "CheckBoxHilight"
        Me.CheckBoxHilight.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxHilight.TabIndex = 43
        Me.CheckBoxHilight.Text = "亮显"
        Me.CheckBoxHilight.UseVisualStyleBackColor = True
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RdbThick_OutSide)
        Me.GroupBox1.Controls.Add(Me.RdbThick_Inside)
        Me.GroupBox1.Controls.Add(Me.TextBoxSideWidth)
        Me.GroupBox1.Controls.Add(Me.Label68)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.RdbThick_Max)
        Me.GroupBox1.Controls.Add(Me.RdbThick_Min)
        Me.GroupBox1.Controls.Add(Me.RdbThick_Mid)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.TextBoxBottomGroveDepth)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.TextBoxDepth)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.TextBoxHoleDepth)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 520)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(380, 68)
        Me.GroupBox1.TabIndex = 126
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "活字槽几何参数"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label68.Location = New System.Drawing.Point(244, 44)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(89, 12)
        Me.Label68.TabIndex = 131
        Me.Label68.Text = "底部定位边宽度"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label20.Location = New System.Drawing.Point(116, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 12)
        Me.Label20.TabIndex = 129
        Me.Label20.Text = "位置"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelWarning
        '
        Me.LabelWarning.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelWarning.AutoSize = True
        Me.LabelWarning.BackColor = System.Drawing.SystemColors.Control
        Me.LabelWarning.Font = New System.Drawing.Font("新宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelWarning.Location = New System.Drawing.Point(130, 814)
        Me.LabelWarning.Name = "LabelWarning"
        Me.LabelWarning.Size = New System.Drawing.Size(53, 12)
        Me.LabelWarning.TabIndex = 135
        Me.LabelWarning.Text = "重要说明"
        Me.LabelWarning.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TabControlCutMove)
        Me.Panel1.Location = New System.Drawing.Point(2, 232)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(380, 282)
        Me.Panel1.TabIndex = 136
        '
        'TabControlCutMove
        '
        Me.TabControlCutMove.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControlCutMove.Controls.Add(Me.TabPageNoneCutting)
        Me.TabControlCutMove.Controls.Add(Me.TabPageCuttingParam)
        Me.TabControlCutMove.Controls.Add(Me.TabPageFeedrat)
        Me.TabControlCutMove.Controls.Add(Me.TabPageToolRadComp)
        Me.TabControlCutMove.Controls.Add(Me.TabPageTemplateFile)
        Me.TabControlCutMove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlCutMove.ItemSize = New System.Drawing.Size(62, 22)
        Me.TabControlCutMove.Location = New System.Drawing.Point(0, 2)
        Me.TabControlCutMove.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlCutMove.Name = "TabControlCutMove"
        Me.TabControlCutMove.Padding = New System.Drawing.Point(0, 0)
        Me.TabControlCutMove.SelectedIndex = 0
        Me.TabControlCutMove.Size = New System.Drawing.Size(378, 278)
        Me.TabControlCutMove.TabIndex = 0
        '
        'TabPageNoneCutting
        '
        Me.TabPageNoneCutting.Controls.Add(Me.Label93)
        Me.TabPageNoneCutting.Controls.Add(Me.Label92)
        Me.TabPageNoneCutting.Controls.Add(Me.Label91)
        Me.TabPageNoneCutting.Controls.Add(Me.Label90)
        Me.TabPageNoneCutting.Controls.Add(Me.TextBoxInitialEnageZValue)
        Me.TabPageNoneCutting.Controls.Add(Me.Label69)
        Me.TabPageNoneCutting.Controls.Add(Me.FlowLayoutPanel3)
        Me.TabPageNoneCutting.Controls.Add(Me.FlowLayoutPanel2)
        Me.TabPageNoneCutting.Controls.Add(Me.Panel3)
        Me.TabPageNoneCutting.Controls.Add(Me.FlowLayoutPanel1)
        Me.TabPageNoneCutting.Controls.Add(Me.Label8)
        Me.TabPageNoneCutting.Controls.Add(Me.TextBoxEngSafeDist)
        Me.TabPageNoneCutting.Controls.Add(Me.CheckBoxEngOnShape)
        Me.TabPageNoneCutting.Location = New System.Drawing.Point(4, 26)
        Me.TabPageNoneCutting.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageNoneCutting.Name = "TabPageNoneCutting"
        Me.TabPageNoneCutting.Size = New System.Drawing.Size(370, 248)
        Me.TabPageNoneCutting.TabIndex = 1
        Me.TabPageNoneCutting.Text = "非切削参数"
        Me.TabPageNoneCutting.UseVisualStyleBackColor = True
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.Color.DarkBlue
        Me.Label93.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label93.Location = New System.Drawing.Point(0, 162)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(374, 1)
        Me.Label93.TabIndex = 181
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.DarkBlue
        Me.Label92.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label92.Location = New System.Drawing.Point(0, 130)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(374, 1)
        Me.Label92.TabIndex = 180
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.DarkBlue
        Me.Label91.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label91.Location = New System.Drawing.Point(0, 80)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(374, 1)
        Me.Label91.TabIndex = 179
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.DarkBlue
        Me.Label90.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label90.Location = New System.Drawing.Point(0, 26)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(374, 1)
        Me.Label90.TabIndex = 178
        '
        'TextBoxInitialEnageZValue
        '
        Me.TextBoxInitialEnageZValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxInitialEnageZValue.Location = New System.Drawing.Point(90, 136)
        Me.TextBoxInitialEnageZValue.MaxLength = 0
        Me.TextBoxInitialEnageZValue.Name = "TextBoxInitialEnageZValue"
        Me.TextBoxInitialEnageZValue.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxInitialEnageZValue.TabIndex = 177
        Me.TextBoxInitialEnageZValue.Text = "10.0"
        Me.TextBoxInitialEnageZValue.WordWrap = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label69.Location = New System.Drawing.Point(0, 138)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(83, 12)
        Me.Label69.TabIndex = 176
        Me.Label69.Text = "初始进刀Z高度"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.AutoSize = True
        Me.FlowLayoutPanel3.Controls.Add(Me.RdbRelative)
        Me.FlowLayoutPanel3.Controls.Add(Me.TextBoxRelative)
        Me.FlowLayoutPanel3.Controls.Add(Me.Rdb_Zvalue)
        Me.FlowLayoutPanel3.Controls.Add(Me.TextBoxZvalue)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(0, 2)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(344, 21)
        Me.FlowLayoutPanel3.TabIndex = 171
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.Label81)
        Me.FlowLayoutPanel2.Controls.Add(Me.Rdb_EnageLoc_OutArc)
        Me.FlowLayoutPanel2.Controls.Add(Me.Rdb_EnageLoc_InsArc)
        Me.FlowLayoutPanel2.Controls.Add(Me.Rdb_EnageLoc_Line)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(0, 108)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(279, 16)
        Me.FlowLayoutPanel2.TabIndex = 175
        '
        'Label81
        '
        Me.Label81.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label81.Location = New System.Drawing.Point(0, 2)
        Me.Label81.Margin = New System.Windows.Forms.Padding(0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(53, 12)
        Me.Label81.TabIndex = 143
        Me.Label81.Text = "起刀位置"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Rdb_EnageLoc_OutArc
        '
        Me.Rdb_EnageLoc_OutArc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Rdb_EnageLoc_OutArc.AutoSize = True
        Me.Rdb_EnageLoc_OutArc.Checked = True
        Me.Rdb_EnageLoc_OutArc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_EnageLoc_OutArc.Location = New System.Drawing.Point(57, 0)
        Me.Rdb_EnageLoc_OutArc.Margin = New System.Windows.Forms.Padding(4, 0, 2, 0)
        Me.Rdb_EnageLoc_OutArc.Name = "Rdb_EnageLoc_OutArc"
        Me.Rdb_EnageLoc_OutArc.Size = New System.Drawing.Size(70, 16)
        Me.Rdb_EnageLoc_OutArc.TabIndex = 140
        Me.Rdb_EnageLoc_OutArc.TabStop = True
        Me.Rdb_EnageLoc_OutArc.Text = "外圈中部"
        Me.Rdb_EnageLoc_OutArc.UseVisualStyleBackColor = True
        '
        'Rdb_EnageLoc_InsArc
        '
        Me.Rdb_EnageLoc_InsArc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Rdb_EnageLoc_InsArc.AutoSize = True
        Me.Rdb_EnageLoc_InsArc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_EnageLoc_InsArc.Location = New System.Drawing.Point(133, 0)
        Me.Rdb_EnageLoc_InsArc.Margin = New System.Windows.Forms.Padding(4, 0, 2, 0)
        Me.Rdb_EnageLoc_InsArc.Name = "Rdb_EnageLoc_InsArc"
        Me.Rdb_EnageLoc_InsArc.Size = New System.Drawing.Size(70, 16)
        Me.Rdb_EnageLoc_InsArc.TabIndex = 141
        Me.Rdb_EnageLoc_InsArc.Text = "里圈中部"
        Me.Rdb_EnageLoc_InsArc.UseVisualStyleBackColor = True
        '
        'Rdb_EnageLoc_Line
        '
        Me.Rdb_EnageLoc_Line.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Rdb_EnageLoc_Line.AutoSize = True
        Me.Rdb_EnageLoc_Line.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_EnageLoc_Line.Location = New System.Drawing.Point(209, 0)
        Me.Rdb_EnageLoc_Line.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_EnageLoc_Line.Name = "Rdb_EnageLoc_Line"
        Me.Rdb_EnageLoc_Line.Size = New System.Drawing.Size(70, 16)
        Me.Rdb_EnageLoc_Line.TabIndex = 142
        Me.Rdb_EnageLoc_Line.Text = "默认位置"
        Me.Rdb_EnageLoc_Line.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.Controls.Add(Me.TextBoxEnageRectArcAngle)
        Me.Panel3.Controls.Add(Me.Label77)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.RdbToolDiaPercent)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.TextBoxToolDiaPercen)
        Me.Panel3.Controls.Add(Me.TextBoxOverLapLen)
        Me.Panel3.Controls.Add(Me.RdbCircleDia)
        Me.Panel3.Controls.Add(Me.TextBoxCircleDia)
        Me.Panel3.Location = New System.Drawing.Point(0, 32)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(368, 45)
        Me.Panel3.TabIndex = 172
        '
        'TextBoxEnageRectArcAngle
        '
        Me.TextBoxEnageRectArcAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxEnageRectArcAngle.Location = New System.Drawing.Point(272, 24)
        Me.TextBoxEnageRectArcAngle.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxEnageRectArcAngle.Name = "TextBoxEnageRectArcAngle"
        Me.TextBoxEnageRectArcAngle.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxEnageRectArcAngle.TabIndex = 145
        Me.TextBoxEnageRectArcAngle.Text = "3.0"
        Me.TextBoxEnageRectArcAngle.WordWrap = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label77.Location = New System.Drawing.Point(214, 26)
        Me.Label77.Margin = New System.Windows.Forms.Padding(0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(53, 12)
        Me.Label77.TabIndex = 146
        Me.Label77.Text = "圆弧角度"
        '
        'RdbToolDiaPercent
        '
        Me.RdbToolDiaPercent.AutoSize = True
        Me.RdbToolDiaPercent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbToolDiaPercent.Location = New System.Drawing.Point(96, 0)
        Me.RdbToolDiaPercent.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbToolDiaPercent.Name = "RdbToolDiaPercent"
        Me.RdbToolDiaPercent.Size = New System.Drawing.Size(106, 16)
        Me.RdbToolDiaPercent.TabIndex = 142
        Me.RdbToolDiaPercent.Text = "刀具直径百分比"
        Me.RdbToolDiaPercent.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(0, 26)
        Me.Label16.Margin = New System.Windows.Forms.Padding(0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(161, 12)
        Me.Label16.TabIndex = 138
        Me.Label16.Text = "进退刀重合长度(仅侧面精铣)"
        '
        'TextBoxOverLapLen
        '
        Me.TextBoxOverLapLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxOverLapLen.Location = New System.Drawing.Point(166, 24)
        Me.TextBoxOverLapLen.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxOverLapLen.Name = "TextBoxOverLapLen"
        Me.TextBoxOverLapLen.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxOverLapLen.TabIndex = 137
        Me.TextBoxOverLapLen.Text = "2.0"
        Me.TextBoxOverLapLen.WordWrap = False
        '
        'RdbCircleDia
        '
        Me.RdbCircleDia.AutoSize = True
        Me.RdbCircleDia.Checked = True
        Me.RdbCircleDia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbCircleDia.Location = New System.Drawing.Point(252, 0)
        Me.RdbCircleDia.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.RdbCircleDia.Name = "RdbCircleDia"
        Me.RdbCircleDia.Size = New System.Drawing.Size(70, 16)
        Me.RdbCircleDia.TabIndex = 143
        Me.RdbCircleDia.TabStop = True
        Me.RdbCircleDia.Text = "圆弧半径"
        Me.RdbCircleDia.UseVisualStyleBackColor = True
        '
        'TextBoxCircleDia
        '
        Me.TextBoxCircleDia.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxCircleDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCircleDia.Location = New System.Drawing.Point(326, 0)
        Me.TextBoxCircleDia.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxCircleDia.MaxLength = 0
        Me.TextBoxCircleDia.Name = "TextBoxCircleDia"
        Me.TextBoxCircleDia.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxCircleDia.TabIndex = 144
        Me.TextBoxCircleDia.Text = "30"
        Me.TextBoxCircleDia.WordWrap = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxPreDrill)
        Me.FlowLayoutPanel1.Controls.Add(Me.Rdb_PreDrillCen)
        Me.FlowLayoutPanel1.Controls.Add(Me.Rdb_PreDrillDef)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelSelectPrePoint)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label46)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBoxPreDrillDepthOffset)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 168)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(347, 21)
        Me.FlowLayoutPanel1.TabIndex = 140
        '
        'CheckBoxPreDrill
        '
        Me.CheckBoxPreDrill.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxPreDrill.AutoSize = True
        Me.CheckBoxPreDrill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxPreDrill.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxPreDrill.Location = New System.Drawing.Point(2, 2)
        Me.CheckBoxPreDrill.Margin = New System.Windows.Forms.Padding(2, 0, 4, 0)
        Me.CheckBoxPreDrill.Name = "CheckBoxPreDrill"
        Me.CheckBoxPreDrill.Size = New System.Drawing.Size(74, 16)
        Me.CheckBoxPreDrill.TabIndex = 139
        Me.CheckBoxPreDrill.Text = "0 预钻孔"
        Me.CheckBoxPreDrill.UseVisualStyleBackColor = True
        '
        'Rdb_PreDrillCen
        '
        Me.Rdb_PreDrillCen.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Rdb_PreDrillCen.AutoSize = True
        Me.Rdb_PreDrillCen.Checked = True
        Me.Rdb_PreDrillCen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_PreDrillCen.Location = New System.Drawing.Point(84, 2)
        Me.Rdb_PreDrillCen.Margin = New System.Windows.Forms.Padding(4, 0, 2, 0)
        Me.Rdb_PreDrillCen.Name = "Rdb_PreDrillCen"
        Me.Rdb_PreDrillCen.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_PreDrillCen.TabIndex = 140
        Me.Rdb_PreDrillCen.TabStop = True
        Me.Rdb_PreDrillCen.Text = "槽中心"
        Me.Rdb_PreDrillCen.UseVisualStyleBackColor = True
        '
        'Rdb_PreDrillDef
        '
        Me.Rdb_PreDrillDef.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Rdb_PreDrillDef.AutoSize = True
        Me.Rdb_PreDrillDef.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_PreDrillDef.Location = New System.Drawing.Point(148, 2)
        Me.Rdb_PreDrillDef.Margin = New System.Windows.Forms.Padding(4, 0, 2, 0)
        Me.Rdb_PreDrillDef.Name = "Rdb_PreDrillDef"
        Me.Rdb_PreDrillDef.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_PreDrillDef.TabIndex = 141
        Me.Rdb_PreDrillDef.Text = "自定义"
        Me.Rdb_PreDrillDef.UseVisualStyleBackColor = True
        '
        'LabelSelectPrePoint
        '
        Me.LabelSelectPrePoint.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSelectPrePoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSelectPrePoint.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectPrePoint.Image = CType(resources.GetObject("LabelSelectPrePoint.Image"), System.Drawing.Image)
    End Sub

End Class
