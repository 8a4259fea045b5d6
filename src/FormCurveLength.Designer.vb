<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCurveLength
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
        Me.LabelSelectCurve = New System.Windows.Forms.Label()
        Me.Label_PickSpt = New System.Windows.Forms.Label()
        Me.Label_PickEpt = New System.Windows.Forms.Label()
        Me.TextBoxCurveLength = New System.Windows.Forms.TextBox()
        Me.TextBoxCurveStartParam = New System.Windows.Forms.TextBox()
        Me.TextBoxCurveEndParam = New System.Windows.Forms.TextBox()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelComput = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'LabelSelectCurve
        '
        Me.LabelSelectCurve.BorderStyle = System.Windows.Forms.BorderStyle.[FixedSingle]
        Me.LabelSelectCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelSelectCurve.Location = New System.Drawing.Point(4, 4)
        Me.LabelSelectCurve.Name = "LabelSelectCurve"
        Me.LabelSelectCurve.Size = New System.Drawing.Size(86, 22)
        Me.LabelSelectCurve.TabIndex = 1
        Me.LabelSelectCurve.Text = "选择一条曲线"
        Me.LabelSelectCurve.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_PickSpt
        '
        Me.Label_PickSpt.AutoSize = True
        Me.Label_PickSpt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_PickSpt.Location = New System.Drawing.Point(4, 42)
        Me.Label_PickSpt.Name = "Label_PickSpt"
        Me.Label_PickSpt.Size = New System.Drawing.Size(125, 12)
        Me.Label_PickSpt.TabIndex = 2
        Me.Label_PickSpt.Text = "选择曲线上的第一个点"
        '
        'Label_PickEpt
        '
        Me.Label_PickEpt.AutoSize = True
        Me.Label_PickEpt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_PickEpt.Location = New System.Drawing.Point(4, 64)
        Me.Label_PickEpt.Name = "Label_PickEpt"
        Me.Label_PickEpt.Size = New System.Drawing.Size(125, 12)
        Me.Label_PickEpt.TabIndex = 3
        Me.Label_PickEpt.Text = "选择曲线上的第二个点"
        '
        'TextBoxCurveLength
        '
        Me.TextBoxCurveLength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCurveLength.Location = New System.Drawing.Point(136, 88)
        Me.TextBoxCurveLength.MaxLength = 0
        Me.TextBoxCurveLength.Name = "TextBoxCurveLength"
        Me.TextBoxCurveLength.ReadOnly = True
        Me.TextBoxCurveLength.Size = New System.Drawing.Size(160, 21)
        Me.TextBoxCurveLength.TabIndex = 4
        Me.TextBoxCurveLength.Text = "0.0"
        Me.TextBoxCurveLength.WordWrap = False
        '
        'TextBoxCurveStartParam
        '
        Me.TextBoxCurveStartParam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCurveStartParam.Location = New System.Drawing.Point(136, 40)
        Me.TextBoxCurveStartParam.Name = "TextBoxCurveStartParam"
        Me.TextBoxCurveStartParam.Size = New System.Drawing.Size(160, 21)
        Me.TextBoxCurveStartParam.TabIndex = 5
        Me.TextBoxCurveStartParam.Text = "0.0"
        Me.ToolTip1.SetToolTip(Me.TextBoxCurveStartParam, "点对应的参数")
        Me.TextBoxCurveStartParam.WordWrap = False
        '
        'TextBoxCurveEndParam
        '
        Me.TextBoxCurveEndParam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCurveEndParam.Location = New System.Drawing.Point(136, 62)
        Me.TextBoxCurveEndParam.Name = "TextBoxCurveEndParam"
        Me.TextBoxCurveEndParam.Size = New System.Drawing.Size(160, 21)
        Me.TextBoxCurveEndParam.TabIndex = 6
        Me.TextBoxCurveEndParam.Text = "1.0"
        Me.ToolTip1.SetToolTip(Me.TextBoxCurveEndParam, "点对应的参数")
        Me.TextBoxCurveEndParam.WordWrap = False
        '
        'BtnBack
        '
        Me.BtnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBack.Location = New System.Drawing.Point(254, 4)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(42, 22)
        Me.BtnBack.TabIndex = 7
        Me.BtnBack.Text = "返回"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "两点之间的长度"
        '
        'LabelComput
        '
        Me.LabelComput.AutoSize = True
        Me.LabelComput.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelComput.Location = New System.Drawing.Point(100, 90)
        Me.LabelComput.Name = "LabelComput"
        Me.LabelComput.Size = New System.Drawing.Size(29, 12)
        Me.LabelComput.TabIndex = 9
        Me.LabelComput.Text = "计算"
        Me.ToolTip1.SetToolTip(Me.LabelComput, "计算参数之间的曲线长度，并复制到剪贴板")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 10
        Me.ToolTip1.AutoPopDelay = 60000
        Me.ToolTip1.InitialDelay = 10
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 2
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "小提示"
        Me.ToolTip1.UseFading = False
        '
        'FormCurveLength
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(298, 111)
        Me.Controls.Add(Me.LabelComput)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.TextBoxCurveEndParam)
        Me.Controls.Add(Me.TextBoxCurveStartParam)
        Me.Controls.Add(Me.TextBoxCurveLength)
        Me.Controls.Add(Me.Label_PickEpt)
        Me.Controls.Add(Me.Label_PickSpt)
        Me.Controls.Add(Me.LabelSelectCurve)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCurveLength"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "查询曲线长度"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelSelectCurve As System.Windows.Forms.Label
    Friend WithEvents Label_PickSpt As System.Windows.Forms.Label
    Friend WithEvents Label_PickEpt As System.Windows.Forms.Label
    Friend WithEvents TextBoxCurveLength As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCurveStartParam As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCurveEndParam As System.Windows.Forms.TextBox
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelComput As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
