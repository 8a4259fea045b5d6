<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTransScaleCurve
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RdbFace = New System.Windows.Forms.RadioButton()
        Me.RdbPlan = New System.Windows.Forms.RadioButton()
        Me.BtnSelectFace = New System.Windows.Forms.Button()
        Me.LabelFaceNum = New System.Windows.Forms.Label()
        Me.BtnSelectCurve = New System.Windows.Forms.Button()
        Me.LabelCurveNum = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxBaseRadius = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxIniRadius = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxScaleFac = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxRotAngle = New System.Windows.Forms.TextBox()
        Me.CheckBox2D = New System.Windows.Forms.CheckBox()
        Me.TextBoxZ = New System.Windows.Forms.TextBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RdbFace)
        Me.GroupBox1.Controls.Add(Me.RdbPlan)
        Me.GroupBox1.Controls.Add(Me.BtnSelectFace)
        Me.GroupBox1.Controls.Add(Me.LabelFaceNum)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(314, 72)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "贴合对象"
        '
        'RdbFace
        '
        Me.RdbFace.AutoSize = True
        Me.RdbFace.Checked = True
        Me.RdbFace.TabStop = True
        Me.RdbFace.Location = New System.Drawing.Point(10, 20)
        Me.RdbFace.Name = "RdbFace"
        Me.RdbFace.TabIndex = 1
        Me.RdbFace.Text = "贴合到曲面"
        Me.RdbFace.UseVisualStyleBackColor = True
        '
        'RdbPlan
        '
        Me.RdbPlan.AutoSize = True
        Me.RdbPlan.Location = New System.Drawing.Point(10, 46)
        Me.RdbPlan.Name = "RdbPlan"
        Me.RdbPlan.TabIndex = 2
        Me.RdbPlan.Text = "平面（仅改变半径和角度）"
        Me.RdbPlan.UseVisualStyleBackColor = True
        '
        'BtnSelectFace
        '
        Me.BtnSelectFace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectFace.Location = New System.Drawing.Point(186, 16)
        Me.BtnSelectFace.Name = "BtnSelectFace"
        Me.BtnSelectFace.Size = New System.Drawing.Size(120, 24)
        Me.BtnSelectFace.TabIndex = 3
        Me.BtnSelectFace.Text = "选择轮胎曲面"
        Me.BtnSelectFace.UseVisualStyleBackColor = True
        '
        'LabelFaceNum
        '
        Me.LabelFaceNum.AutoSize = True
        Me.LabelFaceNum.Location = New System.Drawing.Point(186, 48)
        Me.LabelFaceNum.Name = "LabelFaceNum"
        Me.LabelFaceNum.TabIndex = 4
        Me.LabelFaceNum.Text = "已选曲面：0"
        '
        'BtnSelectCurve
        '
        Me.BtnSelectCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectCurve.Location = New System.Drawing.Point(194, 86)
        Me.BtnSelectCurve.Name = "BtnSelectCurve"
        Me.BtnSelectCurve.Size = New System.Drawing.Size(120, 24)
        Me.BtnSelectCurve.TabIndex = 5
        Me.BtnSelectCurve.Text = "选择曲线"
        Me.BtnSelectCurve.UseVisualStyleBackColor = True
        '
        'LabelCurveNum
        '
        Me.LabelCurveNum.AutoSize = True
        Me.LabelCurveNum.Location = New System.Drawing.Point(16, 92)
        Me.LabelCurveNum.Name = "LabelCurveNum"
        Me.LabelCurveNum.TabIndex = 6
        Me.LabelCurveNum.Text = "已选曲线：0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "基准半径："
        '
        'TextBoxBaseRadius
        '
        Me.TextBoxBaseRadius.Location = New System.Drawing.Point(90, 120)
        Me.TextBoxBaseRadius.Name = "TextBoxBaseRadius"
        Me.TextBoxBaseRadius.Size = New System.Drawing.Size(70, 21)
        Me.TextBoxBaseRadius.TabIndex = 8
        Me.TextBoxBaseRadius.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(170, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "原始半径："
        '
        'TextBoxIniRadius
        '
        Me.TextBoxIniRadius.Location = New System.Drawing.Point(244, 120)
        Me.TextBoxIniRadius.Name = "TextBoxIniRadius"
        Me.TextBoxIniRadius.Size = New System.Drawing.Size(70, 21)
        Me.TextBoxIniRadius.TabIndex = 10
        Me.TextBoxIniRadius.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "比例系数："
        '
        'TextBoxScaleFac
        '
        Me.TextBoxScaleFac.Location = New System.Drawing.Point(90, 148)
        Me.TextBoxScaleFac.Name = "TextBoxScaleFac"
        Me.TextBoxScaleFac.Size = New System.Drawing.Size(70, 21)
        Me.TextBoxScaleFac.TabIndex = 12
        Me.TextBoxScaleFac.Text = "1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(170, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "旋转角度："
        '
        'TextBoxRotAngle
        '
        Me.TextBoxRotAngle.Location = New System.Drawing.Point(244, 148)
        Me.TextBoxRotAngle.Name = "TextBoxRotAngle"
        Me.TextBoxRotAngle.Size = New System.Drawing.Size(70, 21)
        Me.TextBoxRotAngle.TabIndex = 14
        Me.TextBoxRotAngle.Text = "0"
        '
        'CheckBox2D
        '
        Me.CheckBox2D.AutoSize = True
        Me.CheckBox2D.Location = New System.Drawing.Point(16, 180)
        Me.CheckBox2D.Name = "CheckBox2D"
        Me.CheckBox2D.TabIndex = 15
        Me.CheckBox2D.Text = "创建平面曲线，Z值："
        Me.CheckBox2D.UseVisualStyleBackColor = True
        '
        'TextBoxZ
        '
        Me.TextBoxZ.Enabled = False
        Me.TextBoxZ.Location = New System.Drawing.Point(170, 176)
        Me.TextBoxZ.Name = "TextBoxZ"
        Me.TextBoxZ.Size = New System.Drawing.Size(70, 21)
        Me.TextBoxZ.TabIndex = 16
        Me.TextBoxZ.Text = "0"
        '
        'BtnOk
        '
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.Location = New System.Drawing.Point(162, 226)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(72, 24)
        Me.BtnOk.TabIndex = 17
        Me.BtnOk.Text = "贴合"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(242, 226)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(72, 24)
        Me.BtnCancel.TabIndex = 18
        Me.BtnCancel.Text = "关闭"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FormTransScaleCurve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(330, 262)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.TextBoxZ)
        Me.Controls.Add(Me.CheckBox2D)
        Me.Controls.Add(Me.TextBoxRotAngle)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxScaleFac)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxIniRadius)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxBaseRadius)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelCurveNum)
        Me.Controls.Add(Me.BtnSelectCurve)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTransScaleCurve"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "贴合曲线-不完全参数化"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RdbFace As System.Windows.Forms.RadioButton
    Friend WithEvents RdbPlan As System.Windows.Forms.RadioButton
    Friend WithEvents BtnSelectFace As System.Windows.Forms.Button
    Friend WithEvents LabelFaceNum As System.Windows.Forms.Label
    Friend WithEvents BtnSelectCurve As System.Windows.Forms.Button
    Friend WithEvents LabelCurveNum As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxBaseRadius As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxIniRadius As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxScaleFac As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRotAngle As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2D As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxZ As System.Windows.Forms.TextBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
