<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CharForm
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Opt_0 = New System.Windows.Forms.RadioButton()
        Me.Opt_1 = New System.Windows.Forms.RadioButton()
        Me.Opt_2 = New System.Windows.Forms.RadioButton()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Opt_0
        '
        Me.Opt_0.AutoSize = True
        Me.Opt_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Opt_0.Location = New System.Drawing.Point(4, 4)
        Me.Opt_0.Name = "Opt_0"
        Me.Opt_0.Size = New System.Drawing.Size(82, 16)
        Me.Opt_0.TabIndex = 0
        Me.Opt_0.Text = "小写转大写"
        Me.Opt_0.UseVisualStyleBackColor = True
        '
        'Opt_1
        '
        Me.Opt_1.AutoSize = True
        Me.Opt_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Opt_1.Location = New System.Drawing.Point(96, 4)
        Me.Opt_1.Name = "Opt_1"
        Me.Opt_1.Size = New System.Drawing.Size(82, 16)
        Me.Opt_1.TabIndex = 1
        Me.Opt_1.Text = "大写转小写"
        Me.Opt_1.UseVisualStyleBackColor = True
        '
        'Opt_2
        '
        Me.Opt_2.AutoSize = True
        Me.Opt_2.Checked = True
        Me.Opt_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Opt_2.Location = New System.Drawing.Point(194, 4)
        Me.Opt_2.Name = "Opt_2"
        Me.Opt_2.Size = New System.Drawing.Size(58, 16)
        Me.Opt_2.TabIndex = 2
        Me.Opt_2.TabStop = True
        Me.Opt_2.Text = "不转换"
        Me.Opt_2.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.Location = New System.Drawing.Point(206, 30)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(48, 24)
        Me.BtnOk.TabIndex = 3
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Location = New System.Drawing.Point(156, 30)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(48, 24)
        Me.BtnCancel.TabIndex = 4
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'CharForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(256, 57)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.Opt_2)
        Me.Controls.Add(Me.Opt_1)
        Me.Controls.Add(Me.Opt_0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CharForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "大小写转换"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Opt_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_2 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
