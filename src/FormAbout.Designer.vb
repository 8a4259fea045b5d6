<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAbout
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
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.LabelCopyRight = New System.Windows.Forms.Label()
        Me.LinkLabelCopyright = New System.Windows.Forms.LinkLabel()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelVersion.Location = New System.Drawing.Point(20, 20)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(49, 14)
        Me.LabelVersion.TabIndex = 0
        Me.LabelVersion.Text = "版本："
        '
        'LabelCopyRight
        '
        Me.LabelCopyRight.AutoSize = True
        Me.LabelCopyRight.Location = New System.Drawing.Point(20, 50)
        Me.LabelCopyRight.Name = "LabelCopyRight"
        Me.LabelCopyRight.Size = New System.Drawing.Size(41, 12)
        Me.LabelCopyRight.TabIndex = 1
        Me.LabelCopyRight.Text = "时间："
        '
        'LinkLabelCopyright
        '
        Me.LinkLabelCopyright.AutoSize = True
        Me.LinkLabelCopyright.Location = New System.Drawing.Point(20, 80)
        Me.LinkLabelCopyright.Name = "LinkLabelCopyright"
        Me.LinkLabelCopyright.Size = New System.Drawing.Size(89, 12)
        Me.LinkLabelCopyright.TabIndex = 2
        Me.LinkLabelCopyright.TabStop = True
        Me.LinkLabelCopyright.Text = "著作权登记证书"
        '
        'BtnOk
        '
        Me.BtnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.Location = New System.Drawing.Point(226, 108)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(64, 24)
        Me.BtnOk.TabIndex = 3
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'FormAbout
        '
        Me.AcceptButton = Me.BtnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(302, 144)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.LinkLabelCopyright)
        Me.Controls.Add(Me.LabelCopyRight)
        Me.Controls.Add(Me.LabelVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAbout"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "关于本程序"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelCopyRight As System.Windows.Forms.Label
    Friend WithEvents LinkLabelCopyright As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnOk As System.Windows.Forms.Button
End Class
