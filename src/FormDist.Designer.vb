<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormDist
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TextBoxLineDist = New System.Windows.Forms.TextBox()
        Me.LabelDistance = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxCharDist = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBoxLineDist
        '
        Me.TextBoxLineDist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxLineDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLineDist.Location = New System.Drawing.Point(153, 24)
        Me.TextBoxLineDist.Margin = New System.Windows.Forms.Padding(4, 2, 2, 2)
        Me.TextBoxLineDist.Name = "TextBoxLineDist"
        Me.TextBoxLineDist.Size = New System.Drawing.Size(48, 21)
        Me.TextBoxLineDist.TabIndex = 31
        Me.TextBoxLineDist.Text = "10"
        '
        'LabelDistance
        '
        Me.LabelDistance.AutoSize = True
        Me.LabelDistance.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDistance.Location = New System.Drawing.Point(106, 26)
        Me.LabelDistance.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelDistance.Name = "LabelDistance"
        Me.LabelDistance.Size = New System.Drawing.Size(41, 12)
        Me.LabelDistance.TabIndex = 167
        Me.LabelDistance.Text = "行间距"
        Me.LabelDistance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 26)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 169
        Me.Label1.Text = "字间距"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCharDist
        '
        Me.TextBoxCharDist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxCharDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCharDist.Location = New System.Drawing.Point(50, 24)
        Me.TextBoxCharDist.Margin = New System.Windows.Forms.Padding(4, 2, 2, 2)
        Me.TextBoxCharDist.Name = "TextBoxCharDist"
        Me.TextBoxCharDist.Size = New System.Drawing.Size(48, 21)
        Me.TextBoxCharDist.TabIndex = 168
        Me.TextBoxCharDist.Text = "6"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 4)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 12)
        Me.Label2.TabIndex = 170
        Me.Label2.Text = "导入外部字库时，字间距与行间距"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(206, 21)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(42, 24)
        Me.BtnOk.TabIndex = 171
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'FormDist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(250, 47)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxCharDist)
        Me.Controls.Add(Me.LabelDistance)
        Me.Controls.Add(Me.TextBoxLineDist)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDist"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "字间距与行间距"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxLineDist As TextBox
    Friend WithEvents LabelDistance As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxCharDist As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents BtnOk As Button
End Class
