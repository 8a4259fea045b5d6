<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormArcAlignPosition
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
        Me.RdbLeftPt = New System.Windows.Forms.RadioButton()
        Me.RdbMidPt = New System.Windows.Forms.RadioButton()
        Me.RdbRightPt = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxOffsetDist = New System.Windows.Forms.TextBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RdbMidRad = New System.Windows.Forms.RadioButton()
        Me.RdbInsideRad = New System.Windows.Forms.RadioButton()
        Me.RdbOutRad = New System.Windows.Forms.RadioButton()
        Me.TextBoxRadOffsetDist = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_Z_Offset = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RdbLeftPt
        '
        Me.RdbLeftPt.AutoSize = True
        Me.RdbLeftPt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbLeftPt.Location = New System.Drawing.Point(4, 18)
        Me.RdbLeftPt.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbLeftPt.Name = "RdbLeftPt"
        Me.RdbLeftPt.Size = New System.Drawing.Size(118, 16)
        Me.RdbLeftPt.TabIndex = 129
        Me.RdbLeftPt.Text = "以圆弧首端为零点"
        Me.RdbLeftPt.UseVisualStyleBackColor = True
        '
        'RdbMidPt
        '
        Me.RdbMidPt.AutoSize = True
        Me.RdbMidPt.Checked = True
        Me.RdbMidPt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbMidPt.Location = New System.Drawing.Point(132, 18)
        Me.RdbMidPt.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbMidPt.Name = "RdbMidPt"
        Me.RdbMidPt.Size = New System.Drawing.Size(118, 16)
        Me.RdbMidPt.TabIndex = 130
        Me.RdbMidPt.TabStop = True
        Me.RdbMidPt.Text = "以圆弧中部为零点"
        Me.RdbMidPt.UseVisualStyleBackColor = True
        '
        'RdbRightPt
        '
        Me.RdbRightPt.AutoSize = True
        Me.RdbRightPt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbRightPt.Location = New System.Drawing.Point(260, 18)
        Me.RdbRightPt.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbRightPt.Name = "RdbRightPt"
        Me.RdbRightPt.Size = New System.Drawing.Size(118, 16)
        Me.RdbRightPt.TabIndex = 131
        Me.RdbRightPt.Text = "以圆弧尾端为零点"
        Me.RdbRightPt.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 12)
        Me.Label2.TabIndex = 132
        Me.Label2.Text = "再顺时针偏移距离"
        '
        'TextBoxOffsetDist
        '
        Me.TextBoxOffsetDist.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxOffsetDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxOffsetDist.ForeColor = System.Drawing.Color.White
        Me.TextBoxOffsetDist.Location = New System.Drawing.Point(4, 66)
        Me.TextBoxOffsetDist.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.TextBoxOffsetDist.Name = "TextBoxOffsetDist"
        Me.TextBoxOffsetDist.Size = New System.Drawing.Size(380, 21)
        Me.TextBoxOffsetDist.TabIndex = 133
        Me.TextBoxOffsetDist.Text = "0.0"
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(342, 204)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(42, 26)
        Me.BtnOk.TabIndex = 134
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(298, 204)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(42, 26)
        Me.BtnCancel.TabIndex = 135
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RdbLeftPt)
        Me.GroupBox1.Controls.Add(Me.RdbMidPt)
        Me.GroupBox1.Controls.Add(Me.RdbRightPt)
        Me.GroupBox1.Controls.Add(Me.TextBoxOffsetDist)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(390, 94)
        Me.GroupBox1.TabIndex = 136
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "第一区文字的周向位置"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RdbMidRad)
        Me.GroupBox2.Controls.Add(Me.RdbInsideRad)
        Me.GroupBox2.Controls.Add(Me.RdbOutRad)
        Me.GroupBox2.Controls.Add(Me.TextBoxRadOffsetDist)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(2, 106)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(390, 94)
        Me.GroupBox2.TabIndex = 137
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "第一区文字的径向位置"
        '
        'RdbMidRad
        '
        Me.RdbMidRad.AutoSize = True
        Me.RdbMidRad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbMidRad.Location = New System.Drawing.Point(4, 18)
        Me.RdbMidRad.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbMidRad.Name = "RdbMidRad"
        Me.RdbMidRad.Size = New System.Drawing.Size(118, 16)
        Me.RdbMidRad.TabIndex = 129
        Me.RdbMidRad.Text = "一区中径对齐圆弧"
        Me.RdbMidRad.UseVisualStyleBackColor = True
        '
        'RdbInsideRad
        '
        Me.RdbInsideRad.AutoSize = True
        Me.RdbInsideRad.Checked = True
        Me.RdbInsideRad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbInsideRad.Location = New System.Drawing.Point(132, 18)
        Me.RdbInsideRad.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbInsideRad.Name = "RdbInsideRad"
        Me.RdbInsideRad.Size = New System.Drawing.Size(118, 16)
        Me.RdbInsideRad.TabIndex = 130
        Me.RdbInsideRad.TabStop = True
        Me.RdbInsideRad.Text = "一区内径对齐圆弧"
        Me.RdbInsideRad.UseVisualStyleBackColor = True
        '
        'RdbOutRad
        '
        Me.RdbOutRad.AutoSize = True
        Me.RdbOutRad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbOutRad.Location = New System.Drawing.Point(260, 18)
        Me.RdbOutRad.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbOutRad.Name = "RdbOutRad"
        Me.RdbOutRad.Size = New System.Drawing.Size(118, 16)
        Me.RdbOutRad.TabIndex = 131
        Me.RdbOutRad.Text = "一区外径对齐圆弧"
        Me.RdbOutRad.UseVisualStyleBackColor = True
        '
        'TextBoxRadOffsetDist
        '
        Me.TextBoxRadOffsetDist.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxRadOffsetDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRadOffsetDist.ForeColor = System.Drawing.Color.White
        Me.TextBoxRadOffsetDist.Location = New System.Drawing.Point(4, 66)
        Me.TextBoxRadOffsetDist.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.TextBoxRadOffsetDist.Name = "TextBoxRadOffsetDist"
        Me.TextBoxRadOffsetDist.Size = New System.Drawing.Size(380, 21)
        Me.TextBoxRadOffsetDist.TabIndex = 133
        Me.TextBoxRadOffsetDist.Text = "0.0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 132
        Me.Label1.Text = "再径向偏移距离"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 206)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 12)
        Me.Label3.TabIndex = 138
        Me.Label3.Text = "文字Z向偏移距离"
        '
        'TextBox_Z_Offset
        '
        Me.TextBox_Z_Offset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Z_Offset.Location = New System.Drawing.Point(106, 204)
        Me.TextBox_Z_Offset.Name = "TextBox_Z_Offset"
        Me.TextBox_Z_Offset.Size = New System.Drawing.Size(72, 21)
        Me.TextBox_Z_Offset.TabIndex = 139
        Me.TextBox_Z_Offset.Text = "235"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(246, 210)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "注意！"
        '
        'FormArcAlignPosition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 231)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox_Z_Offset)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormArcAlignPosition"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "第一区文字与圆弧的对齐位置"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RdbLeftPt As System.Windows.Forms.RadioButton
    Friend WithEvents RdbMidPt As System.Windows.Forms.RadioButton
    Friend WithEvents RdbRightPt As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxOffsetDist As System.Windows.Forms.TextBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RdbMidRad As System.Windows.Forms.RadioButton
    Friend WithEvents RdbInsideRad As System.Windows.Forms.RadioButton
    Friend WithEvents RdbOutRad As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxRadOffsetDist As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Z_Offset As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
