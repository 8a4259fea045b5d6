<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormInputCombChar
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
        Me.TextBoxNewCombString = New System.Windows.Forms.TextBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxNewCombChar = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ButtonCreatNewComb = New System.Windows.Forms.Button()
        Me.ComboBoxCombCharLength = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TextBoxNewCombString
        '
        Me.TextBoxNewCombString.Font = New System.Drawing.Font("新宋体", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxNewCombString.Location = New System.Drawing.Point(2, 2)
        Me.TextBoxNewCombString.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxNewCombString.MaxLength = 0
        Me.TextBoxNewCombString.Multiline = True
        Me.TextBoxNewCombString.Name = "TextBoxNewCombString"
        Me.TextBoxNewCombString.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxNewCombString.Size = New System.Drawing.Size(186, 490)
        Me.TextBoxNewCombString.TabIndex = 0
        Me.TextBoxNewCombString.Text = "AAA=1"
        Me.TextBoxNewCombString.WordWrap = False
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(212, 466)
        Me.BtnCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(68, 26)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(286, 466)
        Me.BtnOk.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(68, 26)
        Me.BtnOk.TabIndex = 2
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(198, 356)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 28)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "格式： 原始字符组合 = 新字符"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("新宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(198, 396)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "示例：ABC=1"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(198, 6)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "组合中的字符数量"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxNewCombChar
        '
        Me.TextBoxNewCombChar.Location = New System.Drawing.Point(306, 28)
        Me.TextBoxNewCombChar.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxNewCombChar.MaxLength = 1
        Me.TextBoxNewCombChar.Name = "TextBoxNewCombChar"
        Me.TextBoxNewCombChar.Size = New System.Drawing.Size(48, 21)
        Me.TextBoxNewCombChar.TabIndex = 12
        Me.TextBoxNewCombChar.Text = "A"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(198, 30)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "新组合起始字符"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonCreatNewComb
        '
        Me.ButtonCreatNewComb.Image = My.Resources.Resources.List_NumberedHS
        Me.ButtonCreatNewComb.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonCreatNewComb.Location = New System.Drawing.Point(212, 436)
        Me.ButtonCreatNewComb.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonCreatNewComb.Name = "ButtonCreatNewComb"
        Me.ButtonCreatNewComb.Size = New System.Drawing.Size(142, 26)
        Me.ButtonCreatNewComb.TabIndex = 13
        Me.ButtonCreatNewComb.Text = " 创建字符组合"
        Me.ButtonCreatNewComb.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonCreatNewComb.UseVisualStyleBackColor = True
        '
        'ComboBoxCombCharLength
        '
        Me.ComboBoxCombCharLength.FormattingEnabled = True
        Me.ComboBoxCombCharLength.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.ComboBoxCombCharLength.Location = New System.Drawing.Point(306, 4)
        Me.ComboBoxCombCharLength.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxCombCharLength.Name = "ComboBoxCombCharLength"
        Me.ComboBoxCombCharLength.Size = New System.Drawing.Size(48, 20)
        Me.ComboBoxCombCharLength.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("新宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(198, 322)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(132, 28)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "注意：字符组合中不能包含空格"
        '
        'FormInputCombChar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(358, 495)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBoxCombCharLength)
        Me.Controls.Add(Me.ButtonCreatNewComb)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.TextBoxNewCombChar)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TextBoxNewCombString)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormInputCombChar"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "创建字符组合(创建到第三区)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBoxNewCombString As TextBox
    Friend WithEvents BtnCancel As Button
    Friend WithEvents BtnOk As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxNewCombChar As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ButtonCreatNewComb As Button
    Friend WithEvents ComboBoxCombCharLength As ComboBox
    Friend WithEvents Label5 As Label
End Class
