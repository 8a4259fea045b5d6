<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormShowWrap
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
        Me.components = New System.ComponentModel.Container()
        Me.LabelWrapMessage = New System.Windows.Forms.Label()
        Me.LabelPercent = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBarThis = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_TotalProgress = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelWrapMessage
        '
        Me.LabelWrapMessage.AutoSize = True
        Me.LabelWrapMessage.Location = New System.Drawing.Point(6, 6)
        Me.LabelWrapMessage.Name = "LabelWrapMessage"
        Me.LabelWrapMessage.Size = New System.Drawing.Size(29, 12)
        Me.LabelWrapMessage.TabIndex = 0
        Me.LabelWrapMessage.Text = "进度"
        Me.LabelWrapMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPercent
        '
        Me.LabelPercent.AutoSize = True
        Me.LabelPercent.Location = New System.Drawing.Point(438, 6)
        Me.LabelPercent.Name = "LabelPercent"
        Me.LabelPercent.Size = New System.Drawing.Size(29, 12)
        Me.LabelPercent.TabIndex = 1
        Me.LabelPercent.Text = "100%"
        Me.LabelPercent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBarThis
        '
        Me.ProgressBarThis.Location = New System.Drawing.Point(2, 28)
        Me.ProgressBarThis.MarqueeAnimationSpeed = 1
        Me.ProgressBarThis.Maximum = 1000
        Me.ProgressBarThis.Name = "ProgressBarThis"
        Me.ProgressBarThis.Size = New System.Drawing.Size(500, 22)
        Me.ProgressBarThis.TabIndex = 2
        Me.ProgressBarThis.Value = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(518, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "总体进度"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_TotalProgress
        '
        Me.Label_TotalProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_TotalProgress.Location = New System.Drawing.Point(506, 28)
        Me.Label_TotalProgress.Name = "Label_TotalProgress"
        Me.Label_TotalProgress.Size = New System.Drawing.Size(78, 22)
        Me.Label_TotalProgress.TabIndex = 4
        Me.Label_TotalProgress.Text = "0000/0000"
        Me.Label_TotalProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormShowWrap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 53)
        Me.Controls.Add(Me.Label_TotalProgress)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBarThis)
        Me.Controls.Add(Me.LabelPercent)
        Me.Controls.Add(Me.LabelWrapMessage)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormShowWrap"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "当前进度"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelWrapMessage As System.Windows.Forms.Label
    Friend WithEvents LabelPercent As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBarThis As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As Label
    Friend WithEvents Label_TotalProgress As Label
End Class
