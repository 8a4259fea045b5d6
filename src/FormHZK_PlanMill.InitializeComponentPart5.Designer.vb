Partial Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  '
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'CheckBoxToolCompOutPlan
        '
        Me.CheckBoxToolCompOutPlan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxToolCompOutPlan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxToolCompOutPlan.Location = New System.Drawing.Point(232, 54)
        Me.CheckBoxToolCompOutPlan.Name = "CheckBoxToolCompOutPlan"
        Me.CheckBoxToolCompOutPlan.Size = New System.Drawing.Size(117, 16)
        Me.CheckBoxToolCompOutPlan.TabIndex = 142
        Me.CheckBoxToolCompOutPlan.Text = "输出半径补偿平面"
        Me.CheckBoxToolCompOutPlan.UseVisualStyleBackColor = True
        '
        'CheckBoxToolCompSuppresIfMindist
        '
        Me.CheckBoxToolCompSuppresIfMindist.AutoSize = True
        Me.CheckBoxToolCompSuppresIfMindist.Checked = True
        Me.CheckBoxToolCompSuppresIfMindist.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxToolCompSuppresIfMindist.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxToolCompSuppresIfMindist.Location = New System.Drawing.Point(2, 54)
        Me.CheckBoxToolCompSuppresIfMindist.Name = "CheckBoxToolCompSuppresIfMindist"
        Me.CheckBoxToolCompSuppresIfMindist.Size = New System.Drawing.Size(225, 16)
        Me.CheckBoxToolCompSuppresIfMindist.TabIndex = 141
        Me.CheckBoxToolCompSuppresIfMindist.Text = "如果小于最小值，则抑制刀具半径补偿"
        Me.CheckBoxToolCompSuppresIfMindist.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label72.Location = New System.Drawing.Point(238, 28)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(53, 12)
        Me.Label72.TabIndex = 140
        Me.Label72.Text = "最小角度"
        '
        'TextBoxToolCompMinAngle
        '
        Me.TextBoxToolCompMinAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolCompMinAngle.Location = New System.Drawing.Point(296, 26)
        Me.TextBoxToolCompMinAngle.Name = "TextBoxToolCompMinAngle"
        Me.TextBoxToolCompMinAngle.Size = New System.Drawing.Size(72, 21)
        Me.TextBoxToolCompMinAngle.TabIndex = 139
        Me.TextBoxToolCompMinAngle.Text = "0.0"
        Me.TextBoxToolCompMinAngle.WordWrap = False
        '
        'ComboBoxToolCompUnit
        '
        Me.ComboBoxToolCompUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxToolCompUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxToolCompUnit.FormattingEnabled = True
        Me.ComboBoxToolCompUnit.Items.AddRange(New Object() {"mm", "刀具直径%"})
        Me.ComboBoxToolCompUnit.Location = New System.Drawing.Point(136, 26)
        Me.ComboBoxToolCompUnit.Name = "ComboBoxToolCompUnit"
        Me.ComboBoxToolCompUnit.Size = New System.Drawing.Size(96, 20)
        Me.ComboBoxToolCompUnit.TabIndex = 138
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label71.Location = New System.Drawing.Point(2, 28)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(53, 12)
        Me.Label71.TabIndex = 137
        Me.Label71.Text = "最小移动"
        '
        'TextBoxToolCompMinDist
        '
        Me.TextBoxToolCompMinDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolCompMinDist.Location = New System.Drawing.Point(61, 26)
        Me.TextBoxToolCompMinDist.Name = "TextBoxToolCompMinDist"
        Me.TextBoxToolCompMinDist.Size = New System.Drawing.Size(72, 21)
        Me.TextBoxToolCompMinDist.TabIndex = 136
        Me.TextBoxToolCompMinDist.Text = "0.0"
        Me.TextBoxToolCompMinDist.WordWrap = False
        '
        'ComboBoxToolCompPosition
        '
        Me.ComboBoxToolCompPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxToolCompPosition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxToolCompPosition.FormattingEnabled = True
        Me.ComboBoxToolCompPosition.Items.AddRange(New Object() {"无", "所有精加工刀路", "最终精加工刀路"})
        Me.ComboBoxToolCompPosition.Location = New System.Drawing.Point(108, 2)
        Me.ComboBoxToolCompPosition.Name = "ComboBoxToolCompPosition"
        Me.ComboBoxToolCompPosition.Size = New System.Drawing.Size(146, 20)
        Me.ComboBoxToolCompPosition.TabIndex = 132
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label70.Location = New System.Drawing.Point(2, 4)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(101, 12)
        Me.Label70.TabIndex = 130
        Me.Label70.Text = "刀具半径补偿位置"
        '
        'TabPageTemplateFile
        '
        Me.TabPageTemplateFile.Controls.Add(Me.TextBox3)
        Me.TabPageTemplateFile.Controls.Add(Me.Label85)
        Me.TabPageTemplateFile.Controls.Add(Me.Label86)
        Me.TabPageTemplateFile.Controls.Add(Me.LabelOpenTemplatePath)
        Me.TabPageTemplateFile.Controls.Add(Me.TextBox2)
        Me.TabPageTemplateFile.Controls.Add(Me.Label84)
        Me.TabPageTemplateFile.Controls.Add(Me.Label83)
        Me.TabPageTemplateFile.Controls.Add(Me.TextBox1)
        Me.TabPageTemplateFile.Controls.Add(Me.Label87)
        Me.TabPageTemplateFile.Location = New System.Drawing.Point(4, 26)
        Me.TabPageTemplateFile.Name = "TabPageTemplateFile"
        Me.TabPageTemplateFile.Size = New System.Drawing.Size(370, 248)
        Me.TabPageTemplateFile.TabIndex = 4
        Me.TabPageTemplateFile.Text = "模板文件"
        Me.TabPageTemplateFile.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Location = New System.Drawing.Point(134, 78)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(232, 21)
        Me.TextBox3.TabIndex = 182
        Me.TextBox3.Text = "drill_dalbezo.prt"
        Me.TextBox3.WordWrap = False
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label85.Location = New System.Drawing.Point(4, 80)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(125, 12)
        Me.Label85.TabIndex = 183
        Me.Label85.Text = "钻孔攻丝操作模板文件"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label86.Location = New System.Drawing.Point(179, 114)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(101, 12)
        Me.Label86.TabIndex = 181
        Me.Label86.Text = "模板文件使用说明"
        '
        'LabelOpenTemplatePath
        '
        Me.LabelOpenTemplatePath.AutoSize = True
        Me.LabelOpenTemplatePath.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelOpenTemplatePath.Location = New System.Drawing.Point(4, 114)
        Me.LabelOpenTemplatePath.Name = "LabelOpenTemplatePath"
        Me.LabelOpenTemplatePath.Size = New System.Drawing.Size(149, 12)
        Me.LabelOpenTemplatePath.TabIndex = 180
        Me.LabelOpenTemplatePath.Text = "打开模板文件所在的文件夹"
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Location = New System.Drawing.Point(134, 54)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(232, 21)
        Me.TextBox2.TabIndex = 178
        Me.TextBox2.Text = "mill_planar_DALBEZO.prt"
        Me.TextBox2.WordWrap = False
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label84.Location = New System.Drawing.Point(4, 56)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(113, 12)
        Me.Label84.TabIndex = 179
        Me.Label84.Text = "平面铣操作模板文件"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label83.Location = New System.Drawing.Point(4, 8)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(245, 12)
        Me.Label83.TabIndex = 177
        Me.Label83.Text = "界面上没有的参数，可以在模板文件中设置："
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(134, 30)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(232, 21)
        Me.TextBox1.TabIndex = 175
        Me.TextBox1.Text = "BoundaryOpen.prt"
        Me.TextBox1.WordWrap = False
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label87.Location = New System.Drawing.Point(4, 32)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(113, 12)
        Me.Label87.TabIndex = 176
        Me.Label87.Text = "固定轴操作模板文件"
        '
        'LabelDalbezoName
        '
        Me.LabelDalbezoName.BackColor = System.Drawing.SystemColors.Control
        Me.LabelDalbezoName.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDalbezoName.Image = My.Resources.Resources.FillDownHS
        Me.LabelDalbezoName.Location = New System.Drawing.Point(75, 1)
        Me.LabelDalbezoName.Name = "LabelDalbezoName"
        Me.LabelDalbezoName.Size = New System.Drawing.Size(18, 18)
        Me.LabelDalbezoName.TabIndex = 137
        Me.LabelDalbezoName.Tag = ""
        Me.LabelDalbezoName.Text = " "
        Me.LabelDalbezoName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormHZK_PlanMill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 833)
        Me.Controls.Add(Me.LabelLoadDefaultConfig)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnCreateToolByLib)
        Me.Controls.Add(Me.LabelCheck)
        Me.Controls.Add(Me.BtnImportDalbezoAttribParam)
        Me.Controls.Add(Me.LabelDalbezoName)
        Me.Controls.Add(Me.CheckBoxToolAuto)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LabelWarning)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnOpen)
        Me.Controls.Add(Me.CheckBoxHilight)
        Me.Controls.Add(Me.BtnCreateSection)
        Me.Controls.Add(Me.GroupBoxWorkFace)
        Me.Controls.Add(Me.PanelGroupSetup)
        Me.Controls.Add(Me.GroupBoxOperSet)
        Me.Controls.Add(Me.GroupBoxBoundary)
        Me.Controls.Add(Me.TextBoxOperName)
        Me.Controls.Add(Me.LabelOperName)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnGreateOper)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormHZK_PlanMill"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "轮胎模具侧模 - 加工活字块槽"
        Me.Panel2.ResumeLayout(False)
        Me.GroupBoxBoundary.ResumeLayout(False)
        Me.GroupBoxOperSet.ResumeLayout(False)
        Me.GroupBoxOperSet.PerformLayout()
        Me.PanelGroupSetup.ResumeLayout(False)
        Me.TabControlGroupSetup.ResumeLayout(False)
        Me.TabPageProg.ResumeLayout(False)
        Me.TabPageProg.PerformLayout()
        Me.TabPageGeom.ResumeLayout(False)
        Me.TabPageGeom.PerformLayout()
        Me.TabPageTool.ResumeLayout(False)
        Me.TabPageTool.PerformLayout()
        Me.TabPageMoth.ResumeLayout(False)
        Me.TabPageMoth.PerformLayout()
        Me.TabPageClassTag.ResumeLayout(False)
        Me.TabPageClassTag.PerformLayout()
        Me.TabPageOption.ResumeLayout(False)
        Me.TabPageOption.PerformLayout()
        Me.GroupBoxWorkFace.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControlCutMove.ResumeLayout(False)
        Me.TabPageNoneCutting.ResumeLayout(False)
        Me.TabPageNoneCutting.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TabPageCuttingParam.ResumeLayout(False)
        Me.TabPageCuttingParam.PerformLayout()
        Me.TabPageFeedrat.ResumeLayout(False)
        Me.TabPageFeedrat.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPageToolRadComp.ResumeLayout(False)
        Me.TabPageToolRadComp.PerformLayout()
        Me.TabPageTemplateFile.ResumeLayout(False)
        Me.TabPageTemplateFile.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
