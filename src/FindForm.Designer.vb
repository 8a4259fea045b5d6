<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindForm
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Opt1 = New System.Windows.Forms.RadioButton()
        Me.Opt2 = New System.Windows.Forms.RadioButton()
        Me.Btn4 = New System.Windows.Forms.Button()
        Me.Btn3 = New System.Windows.Forms.Button()
        Me.Btn1 = New System.Windows.Forms.Button()
        Me.Btn5 = New System.Windows.Forms.Button()
        Me.Btn2 = New System.Windows.Forms.Button()
        Me.Chk2 = New System.Windows.Forms.CheckBox()
        Me.Chk1 = New System.Windows.Forms.CheckBox()
        Me.BtnSweptBack_Fore_Color = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "查找内容"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "替 换 为"
        '
        'Text1
        '
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text1.Location = New System.Drawing.Point(64, 2)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(294, 21)
        Me.Text1.TabIndex = 2
        '
        'Text2
        '
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text2.Location = New System.Drawing.Point(64, 24)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(294, 21)
        Me.Text2.TabIndex = 3
        '
        'Opt1
        '
        Me.Opt1.AutoSize = True
        Me.Opt1.Checked = True
        Me.Opt1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Opt1.Location = New System.Drawing.Point(370, 4)
        Me.Opt1.Name = "Opt1"
        Me.Opt1.Size = New System.Drawing.Size(70, 16)
        Me.Opt1.TabIndex = 4
        Me.Opt1.TabStop = True
        Me.Opt1.Text = "向下查找"
        Me.Opt1.UseVisualStyleBackColor = True
        '
        'Opt2
        '
        Me.Opt2.AutoSize = True
        Me.Opt2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Opt2.Location = New System.Drawing.Point(370, 26)
        Me.Opt2.Name = "Opt2"
        Me.Opt2.Size = New System.Drawing.Size(70, 16)
        Me.Opt2.TabIndex = 5
        Me.Opt2.Text = "向上查找"
        Me.Opt2.UseVisualStyleBackColor = True
        '
        'Btn4
        '
        Me.Btn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn4.Location = New System.Drawing.Point(474, 2)
        Me.Btn4.Name = "Btn4"
        Me.Btn4.Size = New System.Drawing.Size(54, 26)
        Me.Btn4.TabIndex = 6
        Me.Btn4.Text = "退出"
        Me.Btn4.UseVisualStyleBackColor = True
        '
        'Btn3
        '
        Me.Btn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn3.Location = New System.Drawing.Point(474, 40)
        Me.Btn3.Name = "Btn3"
        Me.Btn3.Size = New System.Drawing.Size(54, 26)
        Me.Btn3.TabIndex = 7
        Me.Btn3.Text = "替换"
        Me.Btn3.UseVisualStyleBackColor = True
        '
        'Btn1
        '
        Me.Btn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn1.Location = New System.Drawing.Point(474, 68)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Size = New System.Drawing.Size(54, 26)
        Me.Btn1.TabIndex = 8
        Me.Btn1.Text = "查找"
        Me.Btn1.UseVisualStyleBackColor = True
        '
        'Btn5
        '
        Me.Btn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn5.Location = New System.Drawing.Point(396, 68)
        Me.Btn5.Name = "Btn5"
        Me.Btn5.Size = New System.Drawing.Size(75, 26)
        Me.Btn5.TabIndex = 9
        Me.Btn5.Text = "全部替换"
        Me.Btn5.UseVisualStyleBackColor = True
        '
        'Btn2
        '
        Me.Btn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn2.Location = New System.Drawing.Point(318, 68)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Size = New System.Drawing.Size(75, 26)
        Me.Btn2.TabIndex = 10
        Me.Btn2.Text = "重新查找"
        Me.Btn2.UseVisualStyleBackColor = True
        '
        'Chk2
        '
        Me.Chk2.AutoSize = True
        Me.Chk2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk2.Location = New System.Drawing.Point(92, 72)
        Me.Chk2.Name = "Chk2"
        Me.Chk2.Size = New System.Drawing.Size(69, 16)
        Me.Chk2.TabIndex = 11
        Me.Chk2.Text = "全字匹配"
        Me.Chk2.UseVisualStyleBackColor = True
        '
        'Chk1
        '
        Me.Chk1.AutoSize = True
        Me.Chk1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk1.Location = New System.Drawing.Point(4, 72)
        Me.Chk1.Name = "Chk1"
        Me.Chk1.Size = New System.Drawing.Size(81, 16)
        Me.Chk1.TabIndex = 12
        Me.Chk1.Text = "区分大小写"
        Me.Chk1.UseVisualStyleBackColor = True
        '
        'BtnSweptBack_Fore_Color
        '
        Me.BtnSweptBack_Fore_Color.Enabled = False
        Me.BtnSweptBack_Fore_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSweptBack_Fore_Color.Location = New System.Drawing.Point(180, 68)
        Me.BtnSweptBack_Fore_Color.Name = "BtnSweptBack_Fore_Color"
        Me.BtnSweptBack_Fore_Color.Size = New System.Drawing.Size(90, 26)
        Me.BtnSweptBack_Fore_Color.TabIndex = 13
        Me.BtnSweptBack_Fore_Color.Text = "改变字符颜色"
        Me.BtnSweptBack_Fore_Color.UseVisualStyleBackColor = True
        '
        'FindForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 95)
        Me.Controls.Add(Me.BtnSweptBack_Fore_Color)
        Me.Controls.Add(Me.Chk1)
        Me.Controls.Add(Me.Chk2)
        Me.Controls.Add(Me.Btn2)
        Me.Controls.Add(Me.Btn5)
        Me.Controls.Add(Me.Btn1)
        Me.Controls.Add(Me.Btn3)
        Me.Controls.Add(Me.Btn4)
        Me.Controls.Add(Me.Opt2)
        Me.Controls.Add(Me.Opt1)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FindForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "查找与替换"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt2 As System.Windows.Forms.RadioButton
    Friend WithEvents Btn4 As System.Windows.Forms.Button
    Friend WithEvents Btn3 As System.Windows.Forms.Button
    Friend WithEvents Btn1 As System.Windows.Forms.Button
    Friend WithEvents Btn5 As System.Windows.Forms.Button
    Friend WithEvents Btn2 As System.Windows.Forms.Button
    Friend WithEvents Chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSweptBack_Fore_Color As System.Windows.Forms.Button
End Class
