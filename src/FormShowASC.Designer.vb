<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormShowASC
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
        Me.TextBoxShow = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TextBoxShow
        '
        Me.TextBoxShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxShow.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxShow.MaxLength = 0
        Me.TextBoxShow.Multiline = True
        Me.TextBoxShow.Name = "TextBoxShow"
        Me.TextBoxShow.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxShow.Size = New System.Drawing.Size(292, 519)
        Me.TextBoxShow.TabIndex = 0
        Me.TextBoxShow.WordWrap = False
        '
        'FormShowASC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 519)
        Me.Controls.Add(Me.TextBoxShow)
        Me.MinimizeBox = False
        Me.Name = "FormShowASC"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "常用ASC码"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxShow As System.Windows.Forms.TextBox

End Class
