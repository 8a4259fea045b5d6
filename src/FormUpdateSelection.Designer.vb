<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUpdateSelection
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
        Me.BtnUpdateAll = New System.Windows.Forms.Button()
        Me.BtnUpdateSelected = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BtnUpdateAll
        '
        Me.BtnUpdateAll.Location = New System.Drawing.Point(4, 6)
        Me.BtnUpdateAll.Name = "BtnUpdateAll"
        Me.BtnUpdateAll.Size = New System.Drawing.Size(70, 26)
        Me.BtnUpdateAll.TabIndex = 0
        Me.BtnUpdateAll.Text = "全部更新"
        Me.BtnUpdateAll.UseVisualStyleBackColor = True
        '
        'BtnUpdateSelected
        '
        Me.BtnUpdateSelected.Location = New System.Drawing.Point(80, 6)
        Me.BtnUpdateSelected.Name = "BtnUpdateSelected"
        Me.BtnUpdateSelected.Size = New System.Drawing.Size(70, 26)
        Me.BtnUpdateSelected.TabIndex = 1
        Me.BtnUpdateSelected.Text = "选择更新"
        Me.BtnUpdateSelected.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(160, 6)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(40, 26)
        Me.BtnCancel.TabIndex = 2
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FormUpdateSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(204, 35)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnUpdateSelected)
        Me.Controls.Add(Me.BtnUpdateAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormUpdateSelection"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "批量更新选择"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BtnUpdateAll As Button
    Friend WithEvents BtnUpdateSelected As Button
    Friend WithEvents BtnCancel As Button
End Class
