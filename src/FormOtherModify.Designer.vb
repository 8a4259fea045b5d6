<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOtherModify
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOtherModify))
        Me.TextBoxRemStr = New System.Windows.Forms.TextBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxFacePadHeight = New System.Windows.Forms.TextBox()
        Me.CombFaceLocation = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxCurveWidth = New System.Windows.Forms.TextBox()
        Me.ComboBoxCloseOpen = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxTopRadius = New System.Windows.Forms.TextBox()
        Me.TextBoxBottomRadius = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxSingleCurveOut = New System.Windows.Forms.CheckBox()
        Me.TextBoxCurveSideAngle = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBoxTextWidth = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxCurveDepth = New System.Windows.Forms.TextBox()
        Me.CheckGrooveParam = New System.Windows.Forms.CheckBox()
        Me.TextBoxTextSideAngle = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxDepth = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBoxRemStr
        '
        Me.TextBoxRemStr.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxRemStr.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxRemStr.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxRemStr.MaxLength = 0
        Me.TextBoxRemStr.Multiline = True
        Me.TextBoxRemStr.Name = "TextBoxRemStr"
        Me.TextBoxRemStr.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxRemStr.Size = New System.Drawing.Size(451, 172)
        Me.TextBoxRemStr.TabIndex = 0
        Me.TextBoxRemStr.WordWrap = False
        '
        'BtnOk
        '
        Me.BtnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOk.Location = New System.Drawing.Point(409, 330)
        Me.BtnOk.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnOk.Size = New System.Drawing.Size(42, 26)
        Me.BtnOk.TabIndex = 1
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.Location = New System.Drawing.Point(409, 302)
        Me.BtnCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(42, 26)
        Me.BtnCancel.TabIndex = 2
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "曲面位置"
        '
        'TextBoxFacePadHeight
        '
        Me.TextBoxFacePadHeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFacePadHeight.Location = New System.Drawing.Point(210, 44)
        Me.TextBoxFacePadHeight.Name = "TextBoxFacePadHeight"
        Me.TextBoxFacePadHeight.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxFacePadHeight.TabIndex = 4
        Me.TextBoxFacePadHeight.Text = "0.5"
        '
        'CombFaceLocation
        '
        Me.CombFaceLocation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CombFaceLocation.FormattingEnabled = True
        Me.CombFaceLocation.Items.AddRange(New Object() {"原始曲面", "台阶曲面"})
        Me.CombFaceLocation.Location = New System.Drawing.Point(64, 44)
        Me.CombFaceLocation.Name = "CombFaceLocation"
        Me.CombFaceLocation.Size = New System.Drawing.Size(80, 20)
        Me.CombFaceLocation.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "轮廓类型"
        '
        'TextBoxCurveWidth
        '
        Me.TextBoxCurveWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCurveWidth.Location = New System.Drawing.Point(200, 98)
        Me.TextBoxCurveWidth.Name = "TextBoxCurveWidth"
        Me.TextBoxCurveWidth.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxCurveWidth.TabIndex = 9
        Me.TextBoxCurveWidth.Text = "0.2"
        '
        'ComboBoxCloseOpen
        '
        Me.ComboBoxCloseOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxCloseOpen.FormattingEnabled = True
        Me.ComboBoxCloseOpen.Items.AddRange(New Object() {"开放单线", "实心轮廓", "空心轮廓", "实心凸字"})
        Me.ComboBoxCloseOpen.Location = New System.Drawing.Point(64, 72)
        Me.ComboBoxCloseOpen.Name = "ComboBoxCloseOpen"
        Me.ComboBoxCloseOpen.Size = New System.Drawing.Size(80, 20)
        Me.ComboBoxCloseOpen.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 12)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "表面轮廓倒角R"
        '
        'TextBoxTopRadius
        '
        Me.TextBoxTopRadius.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTopRadius.Location = New System.Drawing.Point(118, 150)
        Me.TextBoxTopRadius.Name = "TextBoxTopRadius"
        Me.TextBoxTopRadius.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxTopRadius.TabIndex = 12
        Me.TextBoxTopRadius.Text = "0.0"
        '
        'TextBoxBottomRadius
        '
        Me.TextBoxBottomRadius.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBottomRadius.Location = New System.Drawing.Point(280, 150)
        Me.TextBoxBottomRadius.Name = "TextBoxBottomRadius"
        Me.TextBoxBottomRadius.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxBottomRadius.TabIndex = 14
        Me.TextBoxBottomRadius.Text = "0.0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(192, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "底部轮廓倒角R"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(152, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "台阶高度"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(166, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "宽度"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBoxSingleCurveOut)
        Me.GroupBox1.Controls.Add(Me.TextBoxCurveSideAngle)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.TextBoxTextWidth)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TextBoxCurveDepth)
        Me.GroupBox1.Controls.Add(Me.CheckGrooveParam)
        Me.GroupBox1.Controls.Add(Me.TextBoxTextSideAngle)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TextBoxDepth)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBoxBottomRadius)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBoxFacePadHeight)
        Me.GroupBox1.Controls.Add(Me.TextBoxTopRadius)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CombFaceLocation)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBoxCurveWidth)
        Me.GroupBox1.Controls.Add(Me.ComboBoxCloseOpen)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 180)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(324, 176)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "字体其他参数"
        '
        'CheckBoxSingleCurveOut
        '
        Me.CheckBoxSingleCurveOut.AutoSize = True
        Me.CheckBoxSingleCurveOut.Checked = True
        Me.CheckBoxSingleCurveOut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSingleCurveOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSingleCurveOut.Location = New System.Drawing.Point(152, 72)
        Me.CheckBoxSingleCurveOut.Name = "CheckBoxSingleCurveOut"
        Me.CheckBoxSingleCurveOut.Size = New System.Drawing.Size(93, 16)
        Me.CheckBoxSingleCurveOut.TabIndex = 30
        Me.CheckBoxSingleCurveOut.Text = "输出单线尺寸"
        Me.CheckBoxSingleCurveOut.UseVisualStyleBackColor = True
        '
        'TextBoxCurveSideAngle
        '
        Me.TextBoxCurveSideAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCurveSideAngle.Location = New System.Drawing.Point(118, 98)
        Me.TextBoxCurveSideAngle.Name = "TextBoxCurveSideAngle"
        Me.TextBoxCurveSideAngle.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxCurveSideAngle.TabIndex = 29
        Me.TextBoxCurveSideAngle.Text = "10"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(60, 100)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "单侧斜度"
        '
        'TextBoxTextWidth
        '
        Me.TextBoxTextWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTextWidth.Location = New System.Drawing.Point(200, 120)
        Me.TextBoxTextWidth.Name = "TextBoxTextWidth"
        Me.TextBoxTextWidth.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxTextWidth.TabIndex = 27
        Me.TextBoxTextWidth.Text = "0.6"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(166, 122)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "宽度"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 122)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "轮廓尺寸"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "单线尺寸"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(246, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "深度"
        '
        'TextBoxCurveDepth
        '
        Me.TextBoxCurveDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCurveDepth.Location = New System.Drawing.Point(280, 98)
        Me.TextBoxCurveDepth.Name = "TextBoxCurveDepth"
        Me.TextBoxCurveDepth.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxCurveDepth.TabIndex = 22
        Me.TextBoxCurveDepth.Text = "0.2"
        '
        'CheckGrooveParam
        '
        Me.CheckGrooveParam.AutoSize = True
        Me.CheckGrooveParam.Checked = True
        Me.CheckGrooveParam.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckGrooveParam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckGrooveParam.Location = New System.Drawing.Point(4, 18)
        Me.CheckGrooveParam.Name = "CheckGrooveParam"
        Me.CheckGrooveParam.Size = New System.Drawing.Size(93, 16)
        Me.CheckGrooveParam.TabIndex = 21
        Me.CheckGrooveParam.Text = "标注下列内容"
        Me.CheckGrooveParam.UseVisualStyleBackColor = True
        '
        'TextBoxTextSideAngle
        '
        Me.TextBoxTextSideAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTextSideAngle.Location = New System.Drawing.Point(118, 120)
        Me.TextBoxTextSideAngle.Name = "TextBoxTextSideAngle"
        Me.TextBoxTextSideAngle.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxTextSideAngle.TabIndex = 20
        Me.TextBoxTextSideAngle.Text = "10"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(60, 122)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "单侧斜度"
        '
        'TextBoxDepth
        '
        Me.TextBoxDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDepth.Location = New System.Drawing.Point(280, 120)
        Me.TextBoxDepth.Name = "TextBoxDepth"
        Me.TextBoxDepth.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxDepth.TabIndex = 18
        Me.TextBoxDepth.Text = "0.6"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(246, 122)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "深度"
        '
        'FormOtherModify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(451, 357)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.TextBoxRemStr)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOtherModify"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "写注释"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBoxRemStr As System.Windows.Forms.TextBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFacePadHeight As System.Windows.Forms.TextBox
    Friend WithEvents CombFaceLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCurveWidth As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxCloseOpen As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTopRadius As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBottomRadius As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxTextSideAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDepth As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckGrooveParam As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCurveDepth As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTextWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCurveSideAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSingleCurveOut As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
