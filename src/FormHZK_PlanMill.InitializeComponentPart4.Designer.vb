Partial Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form
#Region " Windows 窗体设计器生成的代码 "
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()

        '
        'LabelSelectPrePoint
        '
        Me.LabelSelectPrePoint.Location = New System.Drawing.Point(210, 0)
        Me.LabelSelectPrePoint.Margin = New System.Windows.Forms.Padding(2, 0, 4, 0)
        Me.LabelSelectPrePoint.Name = "LabelSelectPrePoint"
        Me.LabelSelectPrePoint.Size = New System.Drawing.Size(20, 20)
        Me.LabelSelectPrePoint.TabIndex = 142
        Me.LabelSelectPrePoint.Tag = ""
        Me.LabelSelectPrePoint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label46.Location = New System.Drawing.Point(240, 4)
        Me.Label46.Margin = New System.Windows.Forms.Padding(6, 0, 1, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(53, 12)
        Me.Label46.TabIndex = 144
        Me.Label46.Text = "深度增量"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxPreDrillDepthOffset
        '
        Me.TextBoxPreDrillDepthOffset.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxPreDrillDepthOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxPreDrillDepthOffset.Location = New System.Drawing.Point(295, 0)
        Me.TextBoxPreDrillDepthOffset.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TextBoxPreDrillDepthOffset.MaxLength = 0
        Me.TextBoxPreDrillDepthOffset.Name = "TextBoxPreDrillDepthOffset"
        Me.TextBoxPreDrillDepthOffset.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxPreDrillDepthOffset.TabIndex = 143
        Me.TextBoxPreDrillDepthOffset.Text = "1.0"
        Me.TextBoxPreDrillDepthOffset.WordWrap = False
        '
        'TabPageCuttingParam
        '
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxMillMinDistB_F2)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxMillMinDistB_F1)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxMillMinDistB_C)
        Me.TabPageCuttingParam.Controls.Add(Me.Label80)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxMillMinDistB_R)
        Me.TabPageCuttingParam.Controls.Add(Me.Label6)
        Me.TabPageCuttingParam.Controls.Add(Me.Label82)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxFloorClampAngle)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxMillMinDist_F2)
        Me.TabPageCuttingParam.Controls.Add(Me.Label_K)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxMillMinDist_F1)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxCommonDepth_R)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxQiCaoClampAngle)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxMillMinDist_C)
        Me.TabPageCuttingParam.Controls.Add(Me.Label11)
        Me.TabPageCuttingParam.Controls.Add(Me.Label40)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxCommonDepth_C)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxMillMinDist_R)
        Me.TabPageCuttingParam.Controls.Add(Me.Label13)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxRetractHeight_F2)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxClampAngle)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxCommonDepth_F)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxRetractHeight_F1)
        Me.TabPageCuttingParam.Controls.Add(Me.Label14)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxRetractHeight_C)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxPartStock_R)
        Me.TabPageCuttingParam.Controls.Add(Me.Label27)
        Me.TabPageCuttingParam.Controls.Add(Me.Label24)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxRetractHeight_R)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxPartStock_C)
        Me.TabPageCuttingParam.Controls.Add(Me.Panel2)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxPartStock_F)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxCommonNum_F2)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxFloorStock_R)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxCommonNum_F)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxFloorStock_C)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxCommonNum_C)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxFloorStock_F)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxCommonNum_R)
        Me.TabPageCuttingParam.Controls.Add(Me.Label23)
        Me.TabPageCuttingParam.Controls.Add(Me.ComboBox_F2)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxPartStock_F2)
        Me.TabPageCuttingParam.Controls.Add(Me.ComboBox_F)
        Me.TabPageCuttingParam.Controls.Add(Me.Label21)
        Me.TabPageCuttingParam.Controls.Add(Me.ComboBox_C)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxCommonDepth_F2)
        Me.TabPageCuttingParam.Controls.Add(Me.ComboBox_R)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxFloorStock_F2)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxEnageHeight_F2)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxStepOver_R)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxEnageHeight_F1)
        Me.TabPageCuttingParam.Controls.Add(Me.Label22)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxEnageHeight_C)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxStepOver_C)
        Me.TabPageCuttingParam.Controls.Add(Me.Label31)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxStepOver_F)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxEnageHeight_R)
        Me.TabPageCuttingParam.Controls.Add(Me.TextBoxStepOver_F2)
        Me.TabPageCuttingParam.Location = New System.Drawing.Point(4, 26)
        Me.TabPageCuttingParam.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageCuttingParam.Name = "TabPageCuttingParam"
        Me.TabPageCuttingParam.Size = New System.Drawing.Size(370, 248)
        Me.TabPageCuttingParam.TabIndex = 0
        Me.TabPageCuttingParam.Text = "切削参数"
        Me.TabPageCuttingParam.UseVisualStyleBackColor = True
        '
        'TextBoxMillMinDistB_F2
        '
        Me.TextBoxMillMinDistB_F2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMillMinDistB_F2.Location = New System.Drawing.Point(296, 154)
        Me.TextBoxMillMinDistB_F2.Name = "TextBoxMillMinDistB_F2"
        Me.TextBoxMillMinDistB_F2.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxMillMinDistB_F2.TabIndex = 182
        Me.TextBoxMillMinDistB_F2.Text = "2"
        Me.TextBoxMillMinDistB_F2.WordWrap = False
        '
        'TextBoxMillMinDistB_F1
        '
        Me.TextBoxMillMinDistB_F1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMillMinDistB_F1.Location = New System.Drawing.Point(226, 154)
        Me.TextBoxMillMinDistB_F1.Name = "TextBoxMillMinDistB_F1"
        Me.TextBoxMillMinDistB_F1.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxMillMinDistB_F1.TabIndex = 181
        Me.TextBoxMillMinDistB_F1.Text = "2"
        Me.TextBoxMillMinDistB_F1.WordWrap = False
        '
        'TextBoxMillMinDistB_C
        '
        Me.TextBoxMillMinDistB_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMillMinDistB_C.Location = New System.Drawing.Point(156, 154)
        Me.TextBoxMillMinDistB_C.Name = "TextBoxMillMinDistB_C"
        Me.TextBoxMillMinDistB_C.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxMillMinDistB_C.TabIndex = 180
        Me.TextBoxMillMinDistB_C.Text = "2"
        Me.TextBoxMillMinDistB_C.WordWrap = False
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label80.Location = New System.Drawing.Point(2, 156)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(77, 12)
        Me.Label80.TabIndex = 179
        Me.Label80.Text = "退刀安全距离"
        '
        'TextBoxMillMinDistB_R
        '
        Me.TextBoxMillMinDistB_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMillMinDistB_R.Location = New System.Drawing.Point(86, 154)
        Me.TextBoxMillMinDistB_R.Name = "TextBoxMillMinDistB_R"
        Me.TextBoxMillMinDistB_R.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxMillMinDistB_R.TabIndex = 178
        Me.TextBoxMillMinDistB_R.Text = "2"
        Me.TextBoxMillMinDistB_R.WordWrap = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(166, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 177
        Me.Label6.Text = "排气槽"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label82.Location = New System.Drawing.Point(2, 178)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(77, 12)
        Me.Label82.TabIndex = 176
        Me.Label82.Text = "进刀斜坡角度"
        '
        'TextBoxFloorClampAngle
        '
        Me.TextBoxFloorClampAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFloorClampAngle.Location = New System.Drawing.Point(296, 176)
        Me.TextBoxFloorClampAngle.MaxLength = 0
        Me.TextBoxFloorClampAngle.Name = "TextBoxFloorClampAngle"
        Me.TextBoxFloorClampAngle.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxFloorClampAngle.TabIndex = 174
        Me.TextBoxFloorClampAngle.Text = "3.0"
        Me.TextBoxFloorClampAngle.WordWrap = False
        '
        'TextBoxQiCaoClampAngle
        '
        Me.TextBoxQiCaoClampAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxQiCaoClampAngle.Location = New System.Drawing.Point(212, 176)
        Me.TextBoxQiCaoClampAngle.MaxLength = 0
        Me.TextBoxQiCaoClampAngle.Name = "TextBoxQiCaoClampAngle"
        Me.TextBoxQiCaoClampAngle.Size = New System.Drawing.Size(56, 21)
        Me.TextBoxQiCaoClampAngle.TabIndex = 173
        Me.TextBoxQiCaoClampAngle.Text = "3.0"
        Me.TextBoxQiCaoClampAngle.WordWrap = False
        '
        'TabPageFeedrat
        '
        Me.TabPageFeedrat.Controls.Add(Me.Label12)
        Me.TabPageFeedrat.Controls.Add(Me.Label67)
        Me.TabPageFeedrat.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPageFeedrat.Controls.Add(Me.CheckBoxOnlyOnSideMill)
        Me.TabPageFeedrat.Controls.Add(Me.TextBoxMaxAngle)
        Me.TabPageFeedrat.Controls.Add(Me.Label52)
        Me.TabPageFeedrat.Controls.Add(Me.TextBoxMinAngle)
        Me.TabPageFeedrat.Controls.Add(Me.Label53)
        Me.TabPageFeedrat.Controls.Add(Me.TextBoxStepNum)
        Me.TabPageFeedrat.Controls.Add(Me.Label51)
        Me.TabPageFeedrat.Controls.Add(Me.TextBoxSpeedSlowToPer)
        Me.TabPageFeedrat.Controls.Add(Me.Label50)
        Me.TabPageFeedrat.Controls.Add(Me.TextBoxToolDiaPer)
        Me.TabPageFeedrat.Controls.Add(Me.Label49)
        Me.TabPageFeedrat.Controls.Add(Me.CheckBoxConerSpeedControl)
        Me.TabPageFeedrat.Controls.Add(Me.CheckBoxArcSpeedControl)
        Me.TabPageFeedrat.Controls.Add(Me.TextBoxArcMaxScale)
        Me.TabPageFeedrat.Controls.Add(Me.Label48)
        Me.TabPageFeedrat.Controls.Add(Me.TextBoxArcMinScale)
        Me.TabPageFeedrat.Controls.Add(Me.Label42)
        Me.TabPageFeedrat.Location = New System.Drawing.Point(4, 26)
        Me.TabPageFeedrat.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageFeedrat.Name = "TabPageFeedrat"
        Me.TabPageFeedrat.Size = New System.Drawing.Size(370, 248)
        Me.TabPageFeedrat.TabIndex = 2
        Me.TabPageFeedrat.Text = "进给速率"
        Me.TabPageFeedrat.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.DarkBlue
        Me.Label12.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label12.Location = New System.Drawing.Point(2, 146)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(374, 1)
        Me.Label12.TabIndex = 157
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label67.Location = New System.Drawing.Point(2, 154)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(125, 12)
        Me.Label67.TabIndex = 137
        Me.Label67.Text = "进给速度与主轴转速："
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 9
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Spindle_D, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Spindle_C, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Spindle_Q, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Spindle_K, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Spindle_DK, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Spindle_QC, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label56, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label57, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label58, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label59, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label60, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label61, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label62, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label63, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label64, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label65, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Feadrate_K, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Feadrate_Q, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Feadrate_C, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Feadrate_D, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Feadrate_QC, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Feadrate_DK, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Feadrate_CK, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Feadrate_DJ, 8, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox9, 8, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Spindle_CK, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label66, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 172)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(369, 78)
        Me.TableLayoutPanel1.TabIndex = 136
        '
        'TextBox_Spindle_D
        '
        Me.TextBox_Spindle_D.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Spindle_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Spindle_D.Location = New System.Drawing.Point(160, 56)
        Me.TextBox_Spindle_D.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Spindle_D.Name = "TextBox_Spindle_D"
        Me.TextBox_Spindle_D.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Spindle_D.TabIndex = 147
        Me.TextBox_Spindle_D.Text = "4000"
        Me.TextBox_Spindle_D.WordWrap = False
        '
        'TextBox_Spindle_C
        '
        Me.TextBox_Spindle_C.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Spindle_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Spindle_C.Location = New System.Drawing.Point(118, 56)
        Me.TextBox_Spindle_C.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Spindle_C.Name = "TextBox_Spindle_C"
        Me.TextBox_Spindle_C.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Spindle_C.TabIndex = 146
        Me.TextBox_Spindle_C.Text = "4000"
        Me.TextBox_Spindle_C.WordWrap = False
        '
        'TextBox_Spindle_Q
        '
        Me.TextBox_Spindle_Q.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Spindle_Q.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Spindle_Q.Location = New System.Drawing.Point(76, 56)
        Me.TextBox_Spindle_Q.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Spindle_Q.Name = "TextBox_Spindle_Q"
        Me.TextBox_Spindle_Q.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Spindle_Q.TabIndex = 145
        Me.TextBox_Spindle_Q.Text = "4000"
        Me.TextBox_Spindle_Q.WordWrap = False
        '
        'TextBox_Spindle_K
        '
        Me.TextBox_Spindle_K.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Spindle_K.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Spindle_K.Location = New System.Drawing.Point(34, 56)
        Me.TextBox_Spindle_K.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Spindle_K.Name = "TextBox_Spindle_K"
        Me.TextBox_Spindle_K.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Spindle_K.TabIndex = 143
        Me.TextBox_Spindle_K.Text = "3000"
        Me.TextBox_Spindle_K.WordWrap = False
        '
        'TextBox_Spindle_DK
        '
        Me.TextBox_Spindle_DK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Spindle_DK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Spindle_DK.Location = New System.Drawing.Point(244, 56)
        Me.TextBox_Spindle_DK.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Spindle_DK.Name = "TextBox_Spindle_DK"
        Me.TextBox_Spindle_DK.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Spindle_DK.TabIndex = 142
        Me.TextBox_Spindle_DK.Text = "800"
        Me.TextBox_Spindle_DK.WordWrap = False
        '
        'TextBox_Spindle_QC
        '
        Me.TextBox_Spindle_QC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Spindle_QC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Spindle_QC.Location = New System.Drawing.Point(202, 56)
        Me.TextBox_Spindle_QC.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Spindle_QC.Name = "TextBox_Spindle_QC"
        Me.TextBox_Spindle_QC.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Spindle_QC.TabIndex = 141
        Me.TextBox_Spindle_QC.Text = "4000"
        Me.TextBox_Spindle_QC.WordWrap = False
        '
        'Label56
        '
        Me.Label56.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label56.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label56.Location = New System.Drawing.Point(2, 2)
        Me.Label56.Margin = New System.Windows.Forms.Padding(2)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(29, 28)
        Me.Label56.TabIndex = 121
        Me.Label56.Text = "项目"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label57.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label57.Location = New System.Drawing.Point(36, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(36, 32)
        Me.Label57.TabIndex = 122
        Me.Label57.Text = "开粗"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label58
        '
        Me.Label58.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label58.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label58.Location = New System.Drawing.Point(78, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(36, 32)
        Me.Label58.TabIndex = 123
        Me.Label58.Text = "清根"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label59
        '
        Me.Label59.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label59.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label59.Location = New System.Drawing.Point(119, 2)
        Me.Label59.Margin = New System.Windows.Forms.Padding(2)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(38, 28)
        Me.Label59.TabIndex = 124
        Me.Label59.Text = "侧面精铣"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label60
        '
        Me.Label60.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label60.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label60.Location = New System.Drawing.Point(162, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(36, 32)
        Me.Label60.TabIndex = 125
        Me.Label60.Text = "底面精铣"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label61
        '
        Me.Label61.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label61.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label61.Location = New System.Drawing.Point(204, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(36, 32)
        Me.Label61.TabIndex = 126
        Me.Label61.Text = "铣排气槽"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label62
        '
        Me.Label62.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label62.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label62.Location = New System.Drawing.Point(246, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(36, 32)
        Me.Label62.TabIndex = 127
        Me.Label62.Text = "钻孔"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label63
        '
        Me.Label63.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label63.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label63.Location = New System.Drawing.Point(288, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(36, 32)
        Me.Label63.TabIndex = 128
        Me.Label63.Text = "后背沉孔"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label64.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label64.Location = New System.Drawing.Point(329, 2)
        Me.Label64.Margin = New System.Windows.Forms.Padding(2)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(38, 28)
        Me.Label64.TabIndex = 129
        Me.Label64.Text = "孔倒角"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label65
        '
        Me.Label65.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label65.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label65.Location = New System.Drawing.Point(2, 33)
        Me.Label65.Margin = New System.Windows.Forms.Padding(0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(29, 21)
        Me.Label65.TabIndex = 130
        Me.Label65.Text = "进给"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Feadrate_K
        '
        Me.TextBox_Feadrate_K.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Feadrate_K.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Feadrate_K.Location = New System.Drawing.Point(34, 33)
        Me.TextBox_Feadrate_K.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Feadrate_K.Name = "TextBox_Feadrate_K"
        Me.TextBox_Feadrate_K.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Feadrate_K.TabIndex = 132
        Me.TextBox_Feadrate_K.Text = "2000"
        Me.TextBox_Feadrate_K.WordWrap = False
        '
        'TextBox_Feadrate_Q
        '
        Me.TextBox_Feadrate_Q.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Feadrate_Q.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Feadrate_Q.Location = New System.Drawing.Point(76, 33)
        Me.TextBox_Feadrate_Q.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Feadrate_Q.Name = "TextBox_Feadrate_Q"
        Me.TextBox_Feadrate_Q.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Feadrate_Q.TabIndex = 133
        Me.TextBox_Feadrate_Q.Text = "2000"
        Me.TextBox_Feadrate_Q.WordWrap = False
        '
        'TextBox_Feadrate_C
        '
        Me.TextBox_Feadrate_C.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Feadrate_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Feadrate_C.Location = New System.Drawing.Point(118, 33)
        Me.TextBox_Feadrate_C.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Feadrate_C.Name = "TextBox_Feadrate_C"
        Me.TextBox_Feadrate_C.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Feadrate_C.TabIndex = 134
        Me.TextBox_Feadrate_C.Text = "2000"
        Me.TextBox_Feadrate_C.WordWrap = False
        '
        'TextBox_Feadrate_D
        '
        Me.TextBox_Feadrate_D.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Feadrate_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Feadrate_D.Location = New System.Drawing.Point(160, 33)
        Me.TextBox_Feadrate_D.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Feadrate_D.Name = "TextBox_Feadrate_D"
        Me.TextBox_Feadrate_D.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Feadrate_D.TabIndex = 135
        Me.TextBox_Feadrate_D.Text = "2000"
        Me.TextBox_Feadrate_D.WordWrap = False
        '
        'TextBox_Feadrate_QC
        '
        Me.TextBox_Feadrate_QC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Feadrate_QC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Feadrate_QC.Location = New System.Drawing.Point(202, 33)
        Me.TextBox_Feadrate_QC.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Feadrate_QC.Name = "TextBox_Feadrate_QC"
        Me.TextBox_Feadrate_QC.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Feadrate_QC.TabIndex = 136
        Me.TextBox_Feadrate_QC.Text = "2000"
        Me.TextBox_Feadrate_QC.WordWrap = False
        '
        'TextBox_Feadrate_DK
        '
        Me.TextBox_Feadrate_DK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Feadrate_DK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Feadrate_DK.Location = New System.Drawing.Point(244, 33)
        Me.TextBox_Feadrate_DK.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Feadrate_DK.Name = "TextBox_Feadrate_DK"
        Me.TextBox_Feadrate_DK.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Feadrate_DK.TabIndex = 137
        Me.TextBox_Feadrate_DK.Text = "120"
        Me.TextBox_Feadrate_DK.WordWrap = False
        '
        'TextBox_Feadrate_CK
        '
        Me.TextBox_Feadrate_CK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Feadrate_CK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Feadrate_CK.Location = New System.Drawing.Point(286, 33)
        Me.TextBox_Feadrate_CK.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Feadrate_CK.Name = "TextBox_Feadrate_CK"
        Me.TextBox_Feadrate_CK.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Feadrate_CK.TabIndex = 138
        Me.TextBox_Feadrate_CK.Text = "120"
        Me.TextBox_Feadrate_CK.WordWrap = False
        '
        'TextBox_Feadrate_DJ
        '
        Me.TextBox_Feadrate_DJ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Feadrate_DJ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Feadrate_DJ.Location = New System.Drawing.Point(328, 33)
        Me.TextBox_Feadrate_DJ.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Feadrate_DJ.Name = "TextBox_Feadrate_DJ"
        Me.TextBox_Feadrate_DJ.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Feadrate_DJ.TabIndex = 139
        Me.TextBox_Feadrate_DJ.Text = "120"
        Me.TextBox_Feadrate_DJ.WordWrap = False
        '
        'TextBox9
        '
        Me.TextBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox9.Location = New System.Drawing.Point(328, 56)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(40, 21)
        Me.TextBox9.TabIndex = 140
        Me.TextBox9.Text = "800"
        Me.TextBox9.WordWrap = False
        '
        'TextBox_Spindle_CK
        '
        Me.TextBox_Spindle_CK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Spindle_CK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Spindle_CK.Location = New System.Drawing.Point(286, 56)
        Me.TextBox_Spindle_CK.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Spindle_CK.Name = "TextBox_Spindle_CK"
        Me.TextBox_Spindle_CK.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_Spindle_CK.TabIndex = 144
        Me.TextBox_Spindle_CK.Text = "800"
        Me.TextBox_Spindle_CK.WordWrap = False
        '
        'Label66
        '
        Me.Label66.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label66.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label66.Location = New System.Drawing.Point(2, 56)
        Me.Label66.Margin = New System.Windows.Forms.Padding(0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(29, 20)
        Me.Label66.TabIndex = 131
        Me.Label66.Text = "主轴"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxOnlyOnSideMill
        '
        Me.CheckBoxOnlyOnSideMill.AutoSize = True
        Me.CheckBoxOnlyOnSideMill.Checked = True
        Me.CheckBoxOnlyOnSideMill.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxOnlyOnSideMill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxOnlyOnSideMill.Location = New System.Drawing.Point(254, 78)
        Me.CheckBoxOnlyOnSideMill.Name = "CheckBoxOnlyOnSideMill"
        Me.CheckBoxOnlyOnSideMill.Size = New System.Drawing.Size(105, 16)
        Me.CheckBoxOnlyOnSideMill.TabIndex = 135
        Me.CheckBoxOnlyOnSideMill.Text = "仅精铣侧面有效"
        Me.CheckBoxOnlyOnSideMill.UseVisualStyleBackColor = True
        '
        'TextBoxMaxAngle
        '
        Me.TextBoxMaxAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMaxAngle.Location = New System.Drawing.Point(194, 76)
        Me.TextBoxMaxAngle.Name = "TextBoxMaxAngle"
        Me.TextBoxMaxAngle.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxMaxAngle.TabIndex = 133
        Me.TextBoxMaxAngle.Text = "175"
        Me.TextBoxMaxAngle.WordWrap = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label52.Location = New System.Drawing.Point(126, 78)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(65, 12)
        Me.Label52.TabIndex = 134
        Me.Label52.Text = "最大调速角"
        '
        'TextBoxMinAngle
        '
        Me.TextBoxMinAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMinAngle.Location = New System.Drawing.Point(74, 76)
        Me.TextBoxMinAngle.Name = "TextBoxMinAngle"
        Me.TextBoxMinAngle.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxMinAngle.TabIndex = 131
        Me.TextBoxMinAngle.Text = "0.05"
        Me.TextBoxMinAngle.WordWrap = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label53.Location = New System.Drawing.Point(4, 78)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(65, 12)
        Me.Label53.TabIndex = 132
        Me.Label53.Text = "最小调速角"
        '
        'TextBoxStepNum
        '
        Me.TextBoxStepNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStepNum.Location = New System.Drawing.Point(316, 52)
        Me.TextBoxStepNum.Name = "TextBoxStepNum"
        Me.TextBoxStepNum.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxStepNum.TabIndex = 129
        Me.TextBoxStepNum.Text = "1"
        Me.TextBoxStepNum.WordWrap = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label51.Location = New System.Drawing.Point(258, 54)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(53, 12)
        Me.Label51.TabIndex = 130
        Me.Label51.Text = "调速步数"
        '
        'TextBoxSpeedSlowToPer
        '
        Me.TextBoxSpeedSlowToPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSpeedSlowToPer.Location = New System.Drawing.Point(146, 52)
        Me.TextBoxSpeedSlowToPer.Name = "TextBoxSpeedSlowToPer"
        Me.TextBoxSpeedSlowToPer.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxSpeedSlowToPer.TabIndex = 127
        Me.TextBoxSpeedSlowToPer.Text = "20"
        Me.TextBoxSpeedSlowToPer.WordWrap = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label50.Location = New System.Drawing.Point(4, 54)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(137, 12)
        Me.Label50.TabIndex = 128
        Me.Label50.Text = "速度调整到原来的百分之"
        '
        'TextBoxToolDiaPer
        '
        Me.TextBoxToolDiaPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolDiaPer.Location = New System.Drawing.Point(316, 28)
        Me.TextBoxToolDiaPer.Name = "TextBoxToolDiaPer"
        Me.TextBoxToolDiaPer.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxToolDiaPer.TabIndex = 125
        Me.TextBoxToolDiaPer.Text = "50"
        Me.TextBoxToolDiaPer.WordWrap = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label49.Location = New System.Drawing.Point(122, 30)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(185, 12)
        Me.Label49.TabIndex = 126
        Me.Label49.Text = "调速距离为当前刀具直径的百分之"
        '
        'CheckBoxConerSpeedControl
        '
        Me.CheckBoxConerSpeedControl.AutoSize = True
        Me.CheckBoxConerSpeedControl.Checked = True
        Me.CheckBoxConerSpeedControl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxConerSpeedControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxConerSpeedControl.Location = New System.Drawing.Point(4, 28)
        Me.CheckBoxConerSpeedControl.Name = "CheckBoxConerSpeedControl"
        Me.CheckBoxConerSpeedControl.Size = New System.Drawing.Size(93, 16)
        Me.CheckBoxConerSpeedControl.TabIndex = 124
        Me.CheckBoxConerSpeedControl.Text = "拐角速度调整"
        Me.CheckBoxConerSpeedControl.UseVisualStyleBackColor = True
        '
        'CheckBoxArcSpeedControl
        '
        Me.CheckBoxArcSpeedControl.AutoSize = True
        Me.CheckBoxArcSpeedControl.Checked = True
        Me.CheckBoxArcSpeedControl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxArcSpeedControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxArcSpeedControl.Location = New System.Drawing.Point(4, 4)
        Me.CheckBoxArcSpeedControl.Name = "CheckBoxArcSpeedControl"
        Me.CheckBoxArcSpeedControl.Size = New System.Drawing.Size(93, 16)
        Me.CheckBoxArcSpeedControl.TabIndex = 123
        Me.CheckBoxArcSpeedControl.Text = "圆弧速度调整"
        Me.CheckBoxArcSpeedControl.UseVisualStyleBackColor = True
        '
        'TextBoxArcMaxScale
        '
        Me.TextBoxArcMaxScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxArcMaxScale.Location = New System.Drawing.Point(316, 4)
        Me.TextBoxArcMaxScale.Name = "TextBoxArcMaxScale"
        Me.TextBoxArcMaxScale.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxArcMaxScale.TabIndex = 121
        Me.TextBoxArcMaxScale.Text = "1.0"
        Me.TextBoxArcMaxScale.WordWrap = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label48.Location = New System.Drawing.Point(258, 6)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(53, 12)
        Me.Label48.TabIndex = 122
        Me.Label48.Text = "最大系数"
        '
        'TextBoxArcMinScale
        '
        Me.TextBoxArcMinScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxArcMinScale.Location = New System.Drawing.Point(180, 4)
        Me.TextBoxArcMinScale.Name = "TextBoxArcMinScale"
        Me.TextBoxArcMinScale.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxArcMinScale.TabIndex = 119
        Me.TextBoxArcMinScale.Text = "0.05"
        Me.TextBoxArcMinScale.WordWrap = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label42.Location = New System.Drawing.Point(122, 6)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(53, 12)
        Me.Label42.TabIndex = 120
        Me.Label42.Text = "最小系数"
        '
        'TabPageToolRadComp
        '
        Me.TabPageToolRadComp.Controls.Add(Me.Label79)
        Me.TabPageToolRadComp.Controls.Add(Me.TextBoxToolLenChangeAddressNum)
        Me.TabPageToolRadComp.Controls.Add(Me.Label74)
        Me.TabPageToolRadComp.Controls.Add(Me.Label73)
        Me.TabPageToolRadComp.Controls.Add(Me.TextBoxToolCompAddressNum)
        Me.TabPageToolRadComp.Controls.Add(Me.CheckBoxToolCompOutContactData)
        Me.TabPageToolRadComp.Controls.Add(Me.CheckBoxToolCompOutPlan)
        Me.TabPageToolRadComp.Controls.Add(Me.CheckBoxToolCompSuppresIfMindist)
        Me.TabPageToolRadComp.Controls.Add(Me.Label72)
        Me.TabPageToolRadComp.Controls.Add(Me.TextBoxToolCompMinAngle)
        Me.TabPageToolRadComp.Controls.Add(Me.ComboBoxToolCompUnit)
        Me.TabPageToolRadComp.Controls.Add(Me.Label71)
        Me.TabPageToolRadComp.Controls.Add(Me.TextBoxToolCompMinDist)
        Me.TabPageToolRadComp.Controls.Add(Me.ComboBoxToolCompPosition)
        Me.TabPageToolRadComp.Controls.Add(Me.Label70)
        Me.TabPageToolRadComp.Location = New System.Drawing.Point(4, 26)
        Me.TabPageToolRadComp.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageToolRadComp.Name = "TabPageToolRadComp"
        Me.TabPageToolRadComp.Size = New System.Drawing.Size(370, 248)
        Me.TabPageToolRadComp.TabIndex = 3
        Me.TabPageToolRadComp.Text = "刀具补偿"
        Me.TabPageToolRadComp.UseVisualStyleBackColor = True
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label79.Location = New System.Drawing.Point(2, 130)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(125, 12)
        Me.Label79.TabIndex = 162
        Me.Label79.Text = "刀具长度补偿寄存器号"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label74.Location = New System.Drawing.Point(2, 102)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(245, 12)
        Me.Label74.TabIndex = 159
        Me.Label74.Text = "注意：刀具半径补偿只在精铣配合面时起作用"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label73.Location = New System.Drawing.Point(262, 4)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(53, 12)
        Me.Label73.TabIndex = 145
        Me.Label73.Text = "寄存器号"
        '
        'TextBoxToolCompAddressNum
        '
        Me.TextBoxToolCompAddressNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolCompAddressNum.Location = New System.Drawing.Point(320, 2)
        Me.TextBoxToolCompAddressNum.Name = "TextBoxToolCompAddressNum"
        Me.TextBoxToolCompAddressNum.Size = New System.Drawing.Size(48, 21)
        Me.TextBoxToolCompAddressNum.TabIndex = 144
        Me.TextBoxToolCompAddressNum.Text = "0"
        Me.TextBoxToolCompAddressNum.WordWrap = False
        '
        'CheckBoxToolCompOutContactData
        '
        Me.CheckBoxToolCompOutContactData.AutoSize = True
        Me.CheckBoxToolCompOutContactData.Checked = True
        Me.CheckBoxToolCompOutContactData.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxToolCompOutContactData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxToolCompOutContactData.Location = New System.Drawing.Point(2, 76)
        Me.CheckBoxToolCompOutContactData.Name = "CheckBoxToolCompOutContactData"
        Me.CheckBoxToolCompOutContactData.Size = New System.Drawing.Size(123, 16)
        Me.CheckBoxToolCompOutContactData.TabIndex = 143
        Me.CheckBoxToolCompOutContactData.Text = "输出接触/跟踪数据"
        Me.CheckBoxToolCompOutContactData.UseVisualStyleBackColor = True
        '
        'CheckBoxToolCompOutPlan
        '
        Me.CheckBoxToolCompOutPlan.AutoSize = True
        Me.CheckBoxToolCompOutPlan.Checked = True
    End Sub
#End Region

End Class
