<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUpdateCondition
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
        Me.LabelUpdate = New System.Windows.Forms.Label()
        Me.TextBoxUpdateNum = New System.Windows.Forms.TextBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.TextBoxInfo = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'LabelUpdate
        '
        Me.LabelUpdate.AutoSize = True
        Me.LabelUpdate.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelUpdate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelUpdate.Location = New System.Drawing.Point(4, 6)
        Me.LabelUpdate.Name = "LabelUpdate"
        Me.LabelUpdate.Size = New System.Drawing.Size(77, 12)
        Me.LabelUpdate.TabIndex = 137
        Me.LabelUpdate.Text = "此次更新编号"
        Me.LabelUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxUpdateNum
        '
        Me.TextBoxUpdateNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxUpdateNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxUpdateNum.Location = New System.Drawing.Point(88, 4)
        Me.TextBoxUpdateNum.Name = "TextBoxUpdateNum"
        Me.TextBoxUpdateNum.ReadOnly = True
        Me.TextBoxUpdateNum.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxUpdateNum.TabIndex = 136
        Me.TextBoxUpdateNum.Text = "1"
        '
        'BtnOk
        '
        Me.BtnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOk.Location = New System.Drawing.Point(416, 2)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(42, 24)
        Me.BtnOk.TabIndex = 138
        Me.BtnOk.Text = "更新"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.Location = New System.Drawing.Point(460, 2)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(42, 24)
        Me.BtnCancel.TabIndex = 139
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'TextBoxInfo
        '
        Me.TextBoxInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBoxInfo.Location = New System.Drawing.Point(0, 31)
        Me.TextBoxInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxInfo.MaxLength = 0
        Me.TextBoxInfo.Multiline = True
        Me.TextBoxInfo.Name = "TextBoxInfo"
        Me.TextBoxInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxInfo.Size = New System.Drawing.Size(504, 250)
        Me.TextBoxInfo.TabIndex = 140
        Me.TextBoxInfo.WordWrap = False
        '
        'FormUpdateCondition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 281)
        Me.Controls.Add(Me.TextBoxInfo)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.LabelUpdate)
        Me.Controls.Add(Me.TextBoxUpdateNum)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormUpdateCondition"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "按编号更新"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelUpdate As Label
    Friend WithEvents TextBoxUpdateNum As TextBox
    Friend WithEvents BtnOk As Button
    Friend WithEvents BtnCancel As Button
    Friend WithEvents TextBoxInfo As TextBox
End Class
