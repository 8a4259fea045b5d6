<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormIniTextParam
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.RdbBeltScale = New System.Windows.Forms.RadioButton()
        Me.CheckBox_ScaleRadiusUseCharHeight = New System.Windows.Forms.CheckBox()
        Me.TextBox_RadScale = New System.Windows.Forms.TextBox()
        Me.RdbBeltWidth = New System.Windows.Forms.RadioButton()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBox_RadBeltWidth = New System.Windows.Forms.TextBox()
        Me.CheckBoxRadScale = New System.Windows.Forms.CheckBox()
        Me.LabelSelectScaleDia = New System.Windows.Forms.Label()
        Me.TextBox_ScaleDia = New System.Windows.Forms.TextBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RdbBeltScale
        '
        Me.RdbBeltScale.AutoSize = True
        Me.RdbBeltScale.Checked = True
        Me.RdbBeltScale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbBeltScale.ForeColor = System.Drawing.Color.Maroon
        Me.RdbBeltScale.Location = New System.Drawing.Point(4, 30)
        Me.RdbBeltScale.Margin = New System.Windows.Forms.Padding(2, 4, 0, 4)
        Me.RdbBeltScale.Name = "RdbBeltScale"
        Me.RdbBeltScale.Size = New System.Drawing.Size(70, 16)
        Me.RdbBeltScale.TabIndex = 149
        Me.RdbBeltScale.TabStop = True
        Me.RdbBeltScale.Text = "缩放系数"
        Me.RdbBeltScale.UseVisualStyleBackColor = True
        '
        'CheckBox_ScaleRadiusUseCharHeight
        '
        Me.CheckBox_ScaleRadiusUseCharHeight.AutoSize = True
        Me.CheckBox_ScaleRadiusUseCharHeight.Checked = True
        Me.CheckBox_ScaleRadiusUseCharHeight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_ScaleRadiusUseCharHeight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_ScaleRadiusUseCharHeight.ForeColor = System.Drawing.Color.Maroon
        Me.CheckBox_ScaleRadiusUseCharHeight.Location = New System.Drawing.Point(4, 82)
        Me.CheckBox_ScaleRadiusUseCharHeight.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.CheckBox_ScaleRadiusUseCharHeight.Name = "CheckBox_ScaleRadiusUseCharHeight"
        Me.CheckBox_ScaleRadiusUseCharHeight.Size = New System.Drawing.Size(225, 16)
        Me.CheckBox_ScaleRadiusUseCharHeight.TabIndex = 148
        Me.CheckBox_ScaleRadiusUseCharHeight.Text = "以公称直径作为缩放基准圆直径(推荐)"
        Me.CheckBox_ScaleRadiusUseCharHeight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox_ScaleRadiusUseCharHeight.UseVisualStyleBackColor = True
        '
        'TextBox_RadScale
        '
        Me.TextBox_RadScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_RadScale.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox_RadScale.Location = New System.Drawing.Point(90, 30)
        Me.TextBox_RadScale.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_RadScale.Name = "TextBox_RadScale"
        Me.TextBox_RadScale.Size = New System.Drawing.Size(200, 21)
        Me.TextBox_RadScale.TabIndex = 146
        Me.TextBox_RadScale.Text = "1.0"
        Me.TextBox_RadScale.WordWrap = False
        '
        'RdbBeltWidth
        '
        Me.RdbBeltWidth.AutoSize = True
        Me.RdbBeltWidth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbBeltWidth.ForeColor = System.Drawing.Color.Maroon
        Me.RdbBeltWidth.Location = New System.Drawing.Point(4, 54)
        Me.RdbBeltWidth.Margin = New System.Windows.Forms.Padding(2, 4, 0, 4)
        Me.RdbBeltWidth.Name = "RdbBeltWidth"
        Me.RdbBeltWidth.Size = New System.Drawing.Size(82, 16)
        Me.RdbBeltWidth.TabIndex = 150
        Me.RdbBeltWidth.Text = "缩放到宽度"
        Me.RdbBeltWidth.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Enabled = False
        Me.Label38.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Maroon
        Me.Label38.Location = New System.Drawing.Point(242, 84)
        Me.Label38.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(89, 12)
        Me.Label38.TabIndex = 147
        Me.Label38.Text = "缩放基准圆直径"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_RadBeltWidth
        '
        Me.TextBox_RadBeltWidth.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBox_RadBeltWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_RadBeltWidth.ForeColor = System.Drawing.Color.White
        Me.TextBox_RadBeltWidth.Location = New System.Drawing.Point(90, 54)
        Me.TextBox_RadBeltWidth.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_RadBeltWidth.Name = "TextBox_RadBeltWidth"
        Me.TextBox_RadBeltWidth.Size = New System.Drawing.Size(322, 21)
        Me.TextBox_RadBeltWidth.TabIndex = 151
        Me.TextBox_RadBeltWidth.Text = "60"
        Me.TextBox_RadBeltWidth.WordWrap = False
        '
        'CheckBoxRadScale
        '
        Me.CheckBoxRadScale.AutoSize = True
        Me.CheckBoxRadScale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxRadScale.ForeColor = System.Drawing.Color.Maroon
        Me.CheckBoxRadScale.Location = New System.Drawing.Point(4, 6)
        Me.CheckBoxRadScale.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.CheckBoxRadScale.Name = "CheckBoxRadScale"
        Me.CheckBoxRadScale.Size = New System.Drawing.Size(93, 16)
        Me.CheckBoxRadScale.TabIndex = 143
        Me.CheckBoxRadScale.Text = "打开径向缩放"
        Me.CheckBoxRadScale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxRadScale.UseVisualStyleBackColor = True
        '
        'LabelSelectScaleDia
        '
        Me.LabelSelectScaleDia.AutoSize = True
        Me.LabelSelectScaleDia.Enabled = False
        Me.LabelSelectScaleDia.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectScaleDia.ForeColor = System.Drawing.Color.Maroon
        Me.LabelSelectScaleDia.Location = New System.Drawing.Point(342, 84)
        Me.LabelSelectScaleDia.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelSelectScaleDia.Name = "LabelSelectScaleDia"
        Me.LabelSelectScaleDia.Size = New System.Drawing.Size(11, 12)
        Me.LabelSelectScaleDia.TabIndex = 144
        Me.LabelSelectScaleDia.Text = "*"
        Me.LabelSelectScaleDia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_ScaleDia
        '
        Me.TextBox_ScaleDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_ScaleDia.Enabled = False
        Me.TextBox_ScaleDia.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox_ScaleDia.Location = New System.Drawing.Point(360, 82)
        Me.TextBox_ScaleDia.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_ScaleDia.Name = "TextBox_ScaleDia"
        Me.TextBox_ScaleDia.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_ScaleDia.TabIndex = 145
        Me.TextBox_ScaleDia.Text = "235"
        Me.TextBox_ScaleDia.WordWrap = False
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(368, 6)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(44, 24)
        Me.BtnOk.TabIndex = 152
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(322, 6)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(44, 24)
        Me.BtnCancel.TabIndex = 153
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FormIniTextParam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 107)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.RdbBeltScale)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.CheckBox_ScaleRadiusUseCharHeight)
        Me.Controls.Add(Me.TextBox_RadScale)
        Me.Controls.Add(Me.CheckBoxRadScale)
        Me.Controls.Add(Me.RdbBeltWidth)
        Me.Controls.Add(Me.TextBox_ScaleDia)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.LabelSelectScaleDia)
        Me.Controls.Add(Me.TextBox_RadBeltWidth)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormIniTextParam"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "径向缩放-以圆弧为基准线 (仅水平排布时有效，用于排布整圈图案)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RdbBeltScale As RadioButton
    Friend WithEvents CheckBox_ScaleRadiusUseCharHeight As CheckBox
    Friend WithEvents TextBox_RadScale As TextBox
    Friend WithEvents RdbBeltWidth As RadioButton
    Friend WithEvents Label38 As Label
    Friend WithEvents TextBox_RadBeltWidth As TextBox
    Friend WithEvents CheckBoxRadScale As CheckBox
    Friend WithEvents LabelSelectScaleDia As Label
    Friend WithEvents TextBox_ScaleDia As TextBox
    Friend WithEvents BtnOk As Button
    Friend WithEvents BtnCancel As Button
End Class
