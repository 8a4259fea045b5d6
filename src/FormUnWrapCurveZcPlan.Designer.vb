<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUnWrapCurveZcPlan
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
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.TextBox_XC = New System.Windows.Forms.TextBox()
        Me.Label_PickSpt = New System.Windows.Forms.Label()
        Me.Label_X = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_YC = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_ZC = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'BtnOk
        '
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.Location = New System.Drawing.Point(110, 98)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(42, 22)
        Me.BtnOk.TabIndex = 10
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'TextBox_XC
        '
        Me.TextBox_XC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_XC.Location = New System.Drawing.Point(32, 26)
        Me.TextBox_XC.Name = "TextBox_XC"
        Me.TextBox_XC.ReadOnly = True
        Me.TextBox_XC.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_XC.TabIndex = 9
        Me.TextBox_XC.Text = "0.0"
        Me.TextBox_XC.WordWrap = False
        '
        'Label_PickSpt
        '
        Me.Label_PickSpt.AutoSize = True
        Me.Label_PickSpt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_PickSpt.Location = New System.Drawing.Point(2, 6)
        Me.Label_PickSpt.Name = "Label_PickSpt"
        Me.Label_PickSpt.Size = New System.Drawing.Size(143, 12)
        Me.Label_PickSpt.TabIndex = 8
        Me.Label_PickSpt.Text = "展开后的平面位置(WCS内)"
        '
        'Label_X
        '
        Me.Label_X.AutoSize = True
        Me.Label_X.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_X.Location = New System.Drawing.Point(2, 28)
        Me.Label_X.Name = "Label_X"
        Me.Label_X.Size = New System.Drawing.Size(23, 12)
        Me.Label_X.TabIndex = 11
        Me.Label_X.Text = "XC="
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 12)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "YC="
        '
        'TextBox_YC
        '
        Me.TextBox_YC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_YC.Location = New System.Drawing.Point(32, 48)
        Me.TextBox_YC.Name = "TextBox_YC"
        Me.TextBox_YC.ReadOnly = True
        Me.TextBox_YC.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_YC.TabIndex = 12
        Me.TextBox_YC.Text = "0.0"
        Me.TextBox_YC.WordWrap = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 12)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "ZC="
        '
        'TextBox_ZC
        '
        Me.TextBox_ZC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_ZC.Location = New System.Drawing.Point(32, 70)
        Me.TextBox_ZC.Name = "TextBox_ZC"
        Me.TextBox_ZC.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_ZC.TabIndex = 14
        Me.TextBox_ZC.Text = "0.0"
        Me.TextBox_ZC.WordWrap = False
        '
        'FormUnWrapCurveZcPlan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(154, 121)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_ZC)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_YC)
        Me.Controls.Add(Me.Label_X)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.TextBox_XC)
        Me.Controls.Add(Me.Label_PickSpt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormUnWrapCurveZcPlan"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "设置展开平面"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BtnOk As Button
    Friend WithEvents TextBox_XC As TextBox
    Friend WithEvents Label_PickSpt As Label
    Friend WithEvents Label_X As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_YC As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_ZC As TextBox
End Class
