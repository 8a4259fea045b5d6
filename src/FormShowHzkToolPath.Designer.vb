<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormShowHzkToolPath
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
        Me.Label_ToolDia = New System.Windows.Forms.Label()
        Me.Label_A = New System.Windows.Forms.Label()
        Me.Label_B = New System.Windows.Forms.Label()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_ToolDia
        '
        Me.Label_ToolDia.AutoSize = True
        Me.Label_ToolDia.Location = New System.Drawing.Point(1108, 490)
        Me.Label_ToolDia.Name = "Label_ToolDia"
        Me.Label_ToolDia.Size = New System.Drawing.Size(41, 12)
        Me.Label_ToolDia.TabIndex = 2
        Me.Label_ToolDia.Text = "Label1"
        '
        'Label_A
        '
        Me.Label_A.AutoSize = True
        Me.Label_A.Location = New System.Drawing.Point(1108, 510)
        Me.Label_A.Name = "Label_A"
        Me.Label_A.Size = New System.Drawing.Size(41, 12)
        Me.Label_A.TabIndex = 3
        Me.Label_A.Text = "Label1"
        '
        'Label_B
        '
        Me.Label_B.AutoSize = True
        Me.Label_B.Location = New System.Drawing.Point(1108, 530)
        Me.Label_B.Name = "Label_B"
        Me.Label_B.Size = New System.Drawing.Size(41, 12)
        Me.Label_B.TabIndex = 4
        Me.Label_B.Text = "Label1"
        '
        'BtnBack
        '
        Me.BtnBack.Location = New System.Drawing.Point(1262, 574)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(42, 26)
        Me.BtnBack.TabIndex = 5
        Me.BtnBack.Text = "返回"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(1106, 0)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(200, 480)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1100, 600)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'FormShowHzkToolPath
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1306, 601)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.Label_B)
        Me.Controls.Add(Me.Label_A)
        Me.Controls.Add(Me.Label_ToolDia)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormShowHzkToolPath"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "显示刀具路径以及刀具参数"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label_ToolDia As System.Windows.Forms.Label
    Friend WithEvents Label_A As System.Windows.Forms.Label
    Friend WithEvents Label_B As System.Windows.Forms.Label
    Friend WithEvents BtnBack As System.Windows.Forms.Button
End Class
