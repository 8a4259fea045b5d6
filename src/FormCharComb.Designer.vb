<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCharComb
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.CheckBoxUseVarSpaceChar = New System.Windows.Forms.CheckBox()
        Me.CheckBoxUseFontScale = New System.Windows.Forms.CheckBox()
        Me.CheckBox_0W1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_0W2 = New System.Windows.Forms.CheckBox()
        Me.BtnTable = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "字符对："
        '
        'Text1
        '
        Me.Text1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text1.Location = New System.Drawing.Point(72, 10)
        Me.Text1.MaxLength = 1
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(30, 26)
        Me.Text1.TabIndex = 1
        Me.Text1.Text = "A"
        Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text2
        '
        Me.Text2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text2.Location = New System.Drawing.Point(104, 10)
        Me.Text2.MaxLength = 1
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(30, 26)
        Me.Text2.TabIndex = 2
        Me.Text2.Text = "B"
        Me.Text2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(146, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "间距："
        '
        'Text3
        '
        Me.Text3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text3.Location = New System.Drawing.Point(190, 10)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(100, 26)
        Me.Text3.TabIndex = 4
        Me.Text3.Text = "0"
        '
        'CheckBoxUseVarSpaceChar
        '
        Me.CheckBoxUseVarSpaceChar.AutoSize = True
        Me.CheckBoxUseVarSpaceChar.Location = New System.Drawing.Point(12, 48)
        Me.CheckBoxUseVarSpaceChar.Name = "CheckBoxUseVarSpaceChar"
        Me.CheckBoxUseVarSpaceChar.Size = New System.Drawing.Size(93, 16)
        Me.CheckBoxUseVarSpaceChar.TabIndex = 5
        Me.CheckBoxUseVarSpaceChar.Text = "启用空格组合"
        Me.CheckBoxUseVarSpaceChar.UseVisualStyleBackColor = True
        '
        'CheckBoxUseFontScale
        '
        Me.CheckBoxUseFontScale.AutoSize = True
        Me.CheckBoxUseFontScale.Location = New System.Drawing.Point(140, 48)
        Me.CheckBoxUseFontScale.Name = "CheckBoxUseFontScale"
        Me.CheckBoxUseFontScale.Size = New System.Drawing.Size(153, 16)
        Me.CheckBoxUseFontScale.TabIndex = 6
        Me.CheckBoxUseFontScale.Text = "间距随字体宽度系数变化"
        Me.CheckBoxUseFontScale.UseVisualStyleBackColor = True
        '
        'CheckBox_0W1
        '
        Me.CheckBox_0W1.AutoSize = True
        Me.CheckBox_0W1.Location = New System.Drawing.Point(12, 72)
        Me.CheckBox_0W1.Name = "CheckBox_0W1"
        Me.CheckBox_0W1.Size = New System.Drawing.Size(141, 16)
        Me.CheckBox_0W1.TabIndex = 7
        Me.CheckBox_0W1.Text = "一类字间距以中心为准"
        Me.CheckBox_0W1.UseVisualStyleBackColor = True
        '
        'CheckBox_0W2
        '
        Me.CheckBox_0W2.AutoSize = True
        Me.CheckBox_0W2.Location = New System.Drawing.Point(12, 96)
        Me.CheckBox_0W2.Name = "CheckBox_0W2"
        Me.CheckBox_0W2.Size = New System.Drawing.Size(141, 16)
        Me.CheckBox_0W2.TabIndex = 8
        Me.CheckBox_0W2.Text = "二类字间距以中心为准"
        Me.CheckBox_0W2.UseVisualStyleBackColor = True
        '
        'BtnTable
        '
        Me.BtnTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTable.Location = New System.Drawing.Point(190, 80)
        Me.BtnTable.Name = "BtnTable"
        Me.BtnTable.Size = New System.Drawing.Size(100, 24)
        Me.BtnTable.TabIndex = 9
        Me.BtnTable.Text = "以图表方式设置"
        Me.BtnTable.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.Location = New System.Drawing.Point(122, 124)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(52, 24)
        Me.BtnOk.TabIndex = 10
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnApply
        '
        Me.BtnApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnApply.Location = New System.Drawing.Point(180, 124)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(52, 24)
        Me.BtnApply.TabIndex = 11
        Me.BtnApply.Text = "应用"
        Me.BtnApply.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Location = New System.Drawing.Point(238, 124)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(52, 24)
        Me.BtnCancel.TabIndex = 12
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FormCharComb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(302, 160)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnApply)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnTable)
        Me.Controls.Add(Me.CheckBox_0W2)
        Me.Controls.Add(Me.CheckBox_0W1)
        Me.Controls.Add(Me.CheckBoxUseFontScale)
        Me.Controls.Add(Me.CheckBoxUseVarSpaceChar)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCharComb"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "字间距高级设置"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxUseVarSpaceChar As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxUseFontScale As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_0W1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_0W2 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnTable As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnApply As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
