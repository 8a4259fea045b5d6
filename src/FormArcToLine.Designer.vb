<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormArcToLine
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BtnSelectArcText = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.RdbNoChange = New System.Windows.Forms.RadioButton()
        Me.RdbChange = New System.Windows.Forms.RadioButton()
        Me.ChkLineChange = New System.Windows.Forms.CheckBox()
        Me.Panel_Font1 = New System.Windows.Forms.Panel()
        Me.LabelHorLine = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelPoint = New System.Windows.Forms.Label()
        Me.TextBox_FontZ = New System.Windows.Forms.TextBox()
        Me.TextBox_FontY = New System.Windows.Forms.TextBox()
        Me.TextBox_FontX = New System.Windows.Forms.TextBox()
        Me.RdbFontManu = New System.Windows.Forms.RadioButton()
        Me.RdbFontAuto = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelSelectStPt = New System.Windows.Forms.Label()
        Me.LabelSelectcPt = New System.Windows.Forms.Label()
        Me.LabelGetArcCenAndRad = New System.Windows.Forms.Label()
        Me.TextBox_sPtX = New System.Windows.Forms.TextBox()
        Me.TextBox_sPtY = New System.Windows.Forms.TextBox()
        Me.TextBox_sPtZ = New System.Windows.Forms.TextBox()
        Me.TextBoxCpt_Z = New System.Windows.Forms.TextBox()
        Me.TextBoxCpt_Y = New System.Windows.Forms.TextBox()
        Me.TextBoxCpt_X = New System.Windows.Forms.TextBox()
        Me.TextBoxR = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBoxFontType = New System.Windows.Forms.GroupBox()
        Me.Panel_Font1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxFontType.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnSelectArcText
        '
        Me.BtnSelectArcText.Image = My.Resources.Resources.POINT_curve
        Me.BtnSelectArcText.Location = New System.Drawing.Point(252, 226)
        Me.BtnSelectArcText.Name = "BtnSelectArcText"
        Me.BtnSelectArcText.Size = New System.Drawing.Size(26, 22)
        Me.BtnSelectArcText.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.BtnSelectArcText, "选择要展开的文字")
        Me.BtnSelectArcText.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(282, 226)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(44, 22)
        Me.BtnExit.TabIndex = 30
        Me.BtnExit.Text = "返回"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'RdbNoChange
        '
        Me.RdbNoChange.AutoSize = True
        Me.RdbNoChange.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdbNoChange.Location = New System.Drawing.Point(4, 44)
        Me.RdbNoChange.Name = "RdbNoChange"
        Me.RdbNoChange.Size = New System.Drawing.Size(200, 16)
        Me.RdbNoChange.TabIndex = 31
        Me.RdbNoChange.Text = "字体没有变形 - 单字连续选择"
        Me.RdbNoChange.UseVisualStyleBackColor = True
        '
        'RdbChange
        '
        Me.RdbChange.AutoSize = True
        Me.RdbChange.Checked = True
        Me.RdbChange.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdbChange.Location = New System.Drawing.Point(4, 18)
        Me.RdbChange.Name = "RdbChange"
        Me.RdbChange.Size = New System.Drawing.Size(213, 16)
        Me.RdbChange.TabIndex = 32
        Me.RdbChange.TabStop = True
        Me.RdbChange.Text = "字体已圆弧化变形 - 需整行选择"
        Me.RdbChange.UseVisualStyleBackColor = True
        '
        'ChkLineChange
        '
        Me.ChkLineChange.AutoSize = True
        Me.ChkLineChange.Checked = True
        Me.ChkLineChange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkLineChange.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkLineChange.Location = New System.Drawing.Point(226, 18)
        Me.ChkLineChange.Name = "ChkLineChange"
        Me.ChkLineChange.Size = New System.Drawing.Size(81, 16)
        Me.ChkLineChange.TabIndex = 33
        Me.ChkLineChange.Text = "斜直线不变"
        Me.ChkLineChange.UseVisualStyleBackColor = True
        '
        'Panel_Font1
        '
        Me.Panel_Font1.AutoScroll = True
        Me.Panel_Font1.Controls.Add(Me.LabelHorLine)
        Me.Panel_Font1.Controls.Add(Me.Label5)
        Me.Panel_Font1.Controls.Add(Me.LabelPoint)
        Me.Panel_Font1.Controls.Add(Me.TextBox_FontZ)
        Me.Panel_Font1.Controls.Add(Me.TextBox_FontY)
        Me.Panel_Font1.Controls.Add(Me.TextBox_FontX)
        Me.Panel_Font1.Controls.Add(Me.RdbFontManu)
        Me.Panel_Font1.Controls.Add(Me.RdbFontAuto)
        Me.Panel_Font1.Location = New System.Drawing.Point(0, 66)
        Me.Panel_Font1.Name = "Panel_Font1"
        Me.Panel_Font1.Size = New System.Drawing.Size(324, 78)
        Me.Panel_Font1.TabIndex = 34
        '
        'LabelHorLine
        '
        Me.LabelHorLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelHorLine.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelHorLine.Image = My.Resources.Resources.ARW05RT
        Me.LabelHorLine.Location = New System.Drawing.Point(180, 28)
        Me.LabelHorLine.Name = "LabelHorLine"
        Me.LabelHorLine.Size = New System.Drawing.Size(20, 20)
        Me.LabelHorLine.TabIndex = 39
        Me.LabelHorLine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelHorLine, "指定字体水平参考线 - 推荐")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(290, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "说明"
        '
        'LabelPoint
        '
        Me.LabelPoint.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPoint.Location = New System.Drawing.Point(206, 28)
        Me.LabelPoint.Name = "LabelPoint"
        Me.LabelPoint.Size = New System.Drawing.Size(20, 20)
        Me.LabelPoint.TabIndex = 37
        Me.LabelPoint.Text = "*"
        Me.LabelPoint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPoint, "指定字体中心点坐标")
        '
        'TextBox_FontZ
        '
        Me.TextBox_FontZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_FontZ.Location = New System.Drawing.Point(216, 52)
        Me.TextBox_FontZ.Name = "TextBox_FontZ"
        Me.TextBox_FontZ.ReadOnly = True
        Me.TextBox_FontZ.Size = New System.Drawing.Size(104, 21)
        Me.TextBox_FontZ.TabIndex = 36
        Me.TextBox_FontZ.Text = "0"
        '
        'TextBox_FontY
        '
        Me.TextBox_FontY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_FontY.Location = New System.Drawing.Point(110, 52)
        Me.TextBox_FontY.Name = "TextBox_FontY"
        Me.TextBox_FontY.ReadOnly = True
        Me.TextBox_FontY.Size = New System.Drawing.Size(104, 21)
        Me.TextBox_FontY.TabIndex = 35
        Me.TextBox_FontY.Text = "0"
        '
        'TextBox_FontX
        '
        Me.TextBox_FontX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_FontX.Location = New System.Drawing.Point(4, 52)
        Me.TextBox_FontX.Name = "TextBox_FontX"
        Me.TextBox_FontX.ReadOnly = True
        Me.TextBox_FontX.Size = New System.Drawing.Size(104, 21)
        Me.TextBox_FontX.TabIndex = 34
        Me.TextBox_FontX.Text = "0"
        '
        'RdbFontManu
        '
        Me.RdbFontManu.AutoSize = True
        Me.RdbFontManu.Checked = True
        Me.RdbFontManu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbFontManu.Location = New System.Drawing.Point(2, 28)
        Me.RdbFontManu.Name = "RdbFontManu"
        Me.RdbFontManu.Size = New System.Drawing.Size(160, 16)
        Me.RdbFontManu.TabIndex = 33
        Me.RdbFontManu.TabStop = True
        Me.RdbFontManu.Text = "手动逐字指定中心 - 推荐"
        Me.RdbFontManu.UseVisualStyleBackColor = True
        '
        'RdbFontAuto
        '
        Me.RdbFontAuto.AutoSize = True
        Me.RdbFontAuto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbFontAuto.Location = New System.Drawing.Point(2, 4)
        Me.RdbFontAuto.Name = "RdbFontAuto"
        Me.RdbFontAuto.Size = New System.Drawing.Size(118, 16)
        Me.RdbFontAuto.TabIndex = 32
        Me.RdbFontAuto.Text = "自动寻找字体中心"
        Me.ToolTip1.SetToolTip(Me.RdbFontAuto, "没有变形的字体，不推荐自动寻找中心")
        Me.RdbFontAuto.UseVisualStyleBackColor = True
        '
        'LabelSelectStPt
        '
        Me.LabelSelectStPt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSelectStPt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectStPt.Location = New System.Drawing.Point(172, 90)
        Me.LabelSelectStPt.Name = "LabelSelectStPt"
        Me.LabelSelectStPt.Size = New System.Drawing.Size(20, 20)
        Me.LabelSelectStPt.TabIndex = 8
        Me.LabelSelectStPt.Text = "*"
        Me.LabelSelectStPt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSelectStPt, "指定展开后水平文字的排布起点坐标")
        '
        'LabelSelectcPt
        '
        Me.LabelSelectcPt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSelectcPt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectcPt.Location = New System.Drawing.Point(114, 40)
        Me.LabelSelectcPt.Name = "LabelSelectcPt"
        Me.LabelSelectcPt.Size = New System.Drawing.Size(20, 20)
        Me.LabelSelectcPt.TabIndex = 7
        Me.LabelSelectcPt.Text = "*"
        Me.LabelSelectcPt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSelectcPt, "指定排布圆弧中心点坐标")
        '
        'LabelGetArcCenAndRad
        '
        Me.LabelGetArcCenAndRad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelGetArcCenAndRad.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelGetArcCenAndRad.Image = My.Resources.Resources.clickOne
        Me.LabelGetArcCenAndRad.Location = New System.Drawing.Point(114, 16)
        Me.LabelGetArcCenAndRad.Name = "LabelGetArcCenAndRad"
        Me.LabelGetArcCenAndRad.Size = New System.Drawing.Size(20, 20)
        Me.LabelGetArcCenAndRad.TabIndex = 7
        Me.LabelGetArcCenAndRad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelGetArcCenAndRad, "选取字体排布中心圆弧，获取半径以及排布中心点坐标")
        '
        'TextBox_sPtX
        '
        Me.TextBox_sPtX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_sPtX.Location = New System.Drawing.Point(6, 114)
        Me.TextBox_sPtX.Name = "TextBox_sPtX"
        Me.TextBox_sPtX.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_sPtX.TabIndex = 9
        Me.TextBox_sPtX.Text = "0"
        '
        'TextBox_sPtY
        '
        Me.TextBox_sPtY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_sPtY.Location = New System.Drawing.Point(88, 114)
        Me.TextBox_sPtY.Name = "TextBox_sPtY"
        Me.TextBox_sPtY.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_sPtY.TabIndex = 10
        Me.TextBox_sPtY.Text = "0"
        '
        'TextBox_sPtZ
        '
        Me.TextBox_sPtZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_sPtZ.Location = New System.Drawing.Point(170, 114)
        Me.TextBox_sPtZ.Name = "TextBox_sPtZ"
        Me.TextBox_sPtZ.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_sPtZ.TabIndex = 11
        Me.TextBox_sPtZ.Text = "0"
        '
        'TextBoxCpt_Z
        '
        Me.TextBoxCpt_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCpt_Z.Location = New System.Drawing.Point(262, 40)
        Me.TextBoxCpt_Z.Name = "TextBoxCpt_Z"
        Me.TextBoxCpt_Z.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxCpt_Z.TabIndex = 6
        Me.TextBoxCpt_Z.Text = "0"
        '
        'TextBoxCpt_Y
        '
        Me.TextBoxCpt_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCpt_Y.Location = New System.Drawing.Point(200, 40)
        Me.TextBoxCpt_Y.Name = "TextBoxCpt_Y"
        Me.TextBoxCpt_Y.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxCpt_Y.TabIndex = 5
        Me.TextBoxCpt_Y.Text = "0"
        '
        'TextBoxCpt_X
        '
        Me.TextBoxCpt_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCpt_X.Location = New System.Drawing.Point(138, 40)
        Me.TextBoxCpt_X.Name = "TextBoxCpt_X"
        Me.TextBoxCpt_X.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxCpt_X.TabIndex = 4
        Me.TextBoxCpt_X.Text = "0"
        '
        'TextBoxR
        '
        Me.TextBoxR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxR.Location = New System.Drawing.Point(138, 16)
        Me.TextBoxR.Name = "TextBoxR"
        Me.TextBoxR.Size = New System.Drawing.Size(122, 21)
        Me.TextBoxR.TabIndex = 3
        Me.TextBoxR.Text = "235"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "展开后的水平文字排布起点"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "圆弧文字排布中心"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "圆弧文字排布半径"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBoxR)
        Me.GroupBox1.Controls.Add(Me.TextBoxCpt_X)
        Me.GroupBox1.Controls.Add(Me.TextBoxCpt_Y)
        Me.GroupBox1.Controls.Add(Me.TextBoxCpt_Z)
        Me.GroupBox1.Controls.Add(Me.TextBox_sPtZ)
        Me.GroupBox1.Controls.Add(Me.LabelGetArcCenAndRad)
        Me.GroupBox1.Controls.Add(Me.LabelSelectcPt)
        Me.GroupBox1.Controls.Add(Me.TextBox_sPtY)
        Me.GroupBox1.Controls.Add(Me.LabelSelectStPt)
        Me.GroupBox1.Controls.Add(Me.TextBox_sPtX)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(328, 68)
        Me.GroupBox1.TabIndex = 35
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基本设置"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(290, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "说明"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 228)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 12)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "重要说明"
        '
        'GroupBoxFontType
        '
        Me.GroupBoxFontType.Controls.Add(Me.RdbNoChange)
        Me.GroupBoxFontType.Controls.Add(Me.RdbChange)
        Me.GroupBoxFontType.Controls.Add(Me.ChkLineChange)
        Me.GroupBoxFontType.Controls.Add(Me.Panel_Font1)
        Me.GroupBoxFontType.Location = New System.Drawing.Point(2, 76)
        Me.GroupBoxFontType.Name = "GroupBoxFontType"
        Me.GroupBoxFontType.Size = New System.Drawing.Size(328, 148)
        Me.GroupBoxFontType.TabIndex = 40
        Me.GroupBoxFontType.TabStop = False
        Me.GroupBoxFontType.Text = "选择被展开字体类型"
        '
        'FormArcToLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(332, 251)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBoxFontType)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnSelectArcText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormArcToLine"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "字体展开对话框"
        Me.Panel_Font1.ResumeLayout(False)
        Me.Panel_Font1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxFontType.ResumeLayout(False)
        Me.GroupBoxFontType.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents BtnSelectArcText As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents RdbNoChange As System.Windows.Forms.RadioButton
    Friend WithEvents RdbChange As System.Windows.Forms.RadioButton
    Friend WithEvents ChkLineChange As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_Font1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox_FontZ As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_FontY As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_FontX As System.Windows.Forms.TextBox
    Friend WithEvents RdbFontManu As System.Windows.Forms.RadioButton
    Friend WithEvents RdbFontAuto As System.Windows.Forms.RadioButton
    Friend WithEvents LabelPoint As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBox_sPtX As System.Windows.Forms.TextBox
    Friend WithEvents LabelSelectStPt As System.Windows.Forms.Label
    Friend WithEvents TextBox_sPtY As System.Windows.Forms.TextBox
    Friend WithEvents LabelSelectcPt As System.Windows.Forms.Label
    Friend WithEvents TextBox_sPtZ As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCpt_Z As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCpt_Y As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCpt_X As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxR As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelGetArcCenAndRad As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxFontType As System.Windows.Forms.GroupBox
    Friend WithEvents LabelHorLine As System.Windows.Forms.Label
End Class
