<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMoveAlongRadial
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMoveAlongRadial))
        Me.TextBoxDelat = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.TextBox_TotalNum = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnCopy = New System.Windows.Forms.Button()
        Me.BtnCopy_Rev = New System.Windows.Forms.Button()
        Me.BtnApply_Rev = New System.Windows.Forms.Button()
        Me.Btn_Back = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxFirstDist = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TextBoxDelat
        '
        Me.TextBoxDelat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDelat.Location = New System.Drawing.Point(88, 28)
        Me.TextBoxDelat.Name = "TextBoxDelat"
        Me.TextBoxDelat.Size = New System.Drawing.Size(70, 21)
        Me.TextBoxDelat.TabIndex = 0
        Me.TextBoxDelat.Text = "10"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "大致间隔距离"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label51.Location = New System.Drawing.Point(166, 30)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(17, 12)
        Me.Label51.TabIndex = 99
        Me.Label51.Text = "**"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(148, 136)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(42, 24)
        Me.BtnCancel.TabIndex = 100
        Me.BtnCancel.Text = "返回"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnApply
        '
        Me.BtnApply.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnApply.Location = New System.Drawing.Point(100, 80)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(90, 24)
        Me.BtnApply.TabIndex = 101
        Me.BtnApply.Text = "移动 - 向外"
        Me.BtnApply.UseVisualStyleBackColor = True
        '
        'TextBox_TotalNum
        '
        Me.TextBox_TotalNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_TotalNum.Location = New System.Drawing.Point(88, 52)
        Me.TextBox_TotalNum.Name = "TextBox_TotalNum"
        Me.TextBox_TotalNum.Size = New System.Drawing.Size(70, 21)
        Me.TextBox_TotalNum.TabIndex = 103
        Me.TextBox_TotalNum.Text = "2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "总数量"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnCopy
        '
        Me.BtnCopy.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCopy.Location = New System.Drawing.Point(4, 80)
        Me.BtnCopy.Name = "BtnCopy"
        Me.BtnCopy.Size = New System.Drawing.Size(90, 24)
        Me.BtnCopy.TabIndex = 106
        Me.BtnCopy.Text = "复制 - 向外"
        Me.BtnCopy.UseVisualStyleBackColor = True
        '
        'BtnCopy_Rev
        '
        Me.BtnCopy_Rev.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCopy_Rev.Location = New System.Drawing.Point(4, 106)
        Me.BtnCopy_Rev.Name = "BtnCopy_Rev"
        Me.BtnCopy_Rev.Size = New System.Drawing.Size(90, 24)
        Me.BtnCopy_Rev.TabIndex = 107
        Me.BtnCopy_Rev.Text = "复制 - 向里"
        Me.BtnCopy_Rev.UseVisualStyleBackColor = True
        '
        'BtnApply_Rev
        '
        Me.BtnApply_Rev.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnApply_Rev.Location = New System.Drawing.Point(100, 106)
        Me.BtnApply_Rev.Name = "BtnApply_Rev"
        Me.BtnApply_Rev.Size = New System.Drawing.Size(90, 24)
        Me.BtnApply_Rev.TabIndex = 108
        Me.BtnApply_Rev.Text = "移动 - 向里"
        Me.BtnApply_Rev.UseVisualStyleBackColor = True
        '
        'Btn_Back
        '
        Me.Btn_Back.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn_Back.Location = New System.Drawing.Point(102, 136)
        Me.Btn_Back.Name = "Btn_Back"
        Me.Btn_Back.Size = New System.Drawing.Size(42, 24)
        Me.Btn_Back.TabIndex = 109
        Me.Btn_Back.Text = "回退"
        Me.Btn_Back.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "起始距离"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFirstDist
        '
        Me.TextBoxFirstDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFirstDist.Location = New System.Drawing.Point(88, 4)
        Me.TextBoxFirstDist.Name = "TextBoxFirstDist"
        Me.TextBoxFirstDist.Size = New System.Drawing.Size(70, 21)
        Me.TextBoxFirstDist.TabIndex = 110
        Me.TextBoxFirstDist.Text = "30"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(166, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 112
        Me.Label4.Text = "**"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FormMoveAlongRadial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(192, 161)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxFirstDist)
        Me.Controls.Add(Me.Btn_Back)
        Me.Controls.Add(Me.BtnApply_Rev)
        Me.Controls.Add(Me.BtnCopy_Rev)
        Me.Controls.Add(Me.BtnCopy)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_TotalNum)
        Me.Controls.Add(Me.BtnApply)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxDelat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMoveAlongRadial"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "沿半径方向平移"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxDelat As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnApply As System.Windows.Forms.Button
    Friend WithEvents TextBox_TotalNum As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnCopy As System.Windows.Forms.Button
    Friend WithEvents BtnCopy_Rev As System.Windows.Forms.Button
    Friend WithEvents BtnApply_Rev As System.Windows.Forms.Button
    Friend WithEvents Btn_Back As System.Windows.Forms.Button
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxFirstDist As TextBox
    Friend WithEvents Label4 As Label
End Class
