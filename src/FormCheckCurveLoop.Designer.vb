<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCheckCurveLoop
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCheckCurveLoop))
        Me.BtnSelectOpenCurve = New System.Windows.Forms.Button()
        Me.ImageListClosedLargeSelect = New System.Windows.Forms.ImageList(Me.components)
        Me.RdbMarker2 = New System.Windows.Forms.RadioButton()
        Me.RdbMarker1 = New System.Windows.Forms.RadioButton()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnReDisplay = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnAutoTrim = New System.Windows.Forms.Button()
        Me.TextBoxCurveClearnce = New System.Windows.Forms.TextBox()
        Me.LabelSetupTolearnce = New System.Windows.Forms.Label()
        Me.TextBox_MaxTrimDist = New System.Windows.Forms.TextBox()
        Me.GroupBoxTrimClearnce = New System.Windows.Forms.GroupBox()
        Me.RtnTrimClearnceManu = New System.Windows.Forms.RadioButton()
        Me.RtnTrimClearnceAuto = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxTrimClearnce.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnSelectOpenCurve
        '
        Me.BtnSelectOpenCurve.ImageIndex = 2
        Me.BtnSelectOpenCurve.ImageList = Me.ImageListClosedLargeSelect
        Me.BtnSelectOpenCurve.Location = New System.Drawing.Point(90, 146)
        Me.BtnSelectOpenCurve.Name = "BtnSelectOpenCurve"
        Me.BtnSelectOpenCurve.Size = New System.Drawing.Size(26, 26)
        Me.BtnSelectOpenCurve.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.BtnSelectOpenCurve, "选择要检查的曲线")
        Me.BtnSelectOpenCurve.UseVisualStyleBackColor = True
        '
        'ImageListClosedLargeSelect
        '
        Me.ImageListClosedLargeSelect.ImageStream = CType(resources.GetObject("ImageListClosedLargeSelect.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListClosedLargeSelect.TransparentColor = System.Drawing.Color.White
        Me.ImageListClosedLargeSelect.Images.SetKeyName(0, "SelectInsideLine2.png")
        Me.ImageListClosedLargeSelect.Images.SetKeyName(1, "SelectOutLine3.png")
        Me.ImageListClosedLargeSelect.Images.SetKeyName(2, "PickUpTemplate3.png")
        Me.ImageListClosedLargeSelect.Images.SetKeyName(3, "SelectOutLine2_Add.png")
        Me.ImageListClosedLargeSelect.Images.SetKeyName(4, "SelectInLine2_Add.png")
        Me.ImageListClosedLargeSelect.Images.SetKeyName(5, "DeleteCurveA.png")
        Me.ImageListClosedLargeSelect.Images.SetKeyName(6, "修剪曲线_20X20.png")
        Me.ImageListClosedLargeSelect.Images.SetKeyName(7, "检查断点_20X20.png")
        '
        'RdbMarker2
        '
        Me.RdbMarker2.AutoSize = True
        Me.RdbMarker2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbMarker2.Location = New System.Drawing.Point(96, 18)
        Me.RdbMarker2.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbMarker2.Name = "RdbMarker2"
        Me.RdbMarker2.Size = New System.Drawing.Size(58, 16)
        Me.RdbMarker2.TabIndex = 31
        Me.RdbMarker2.Text = "大星号"
        Me.RdbMarker2.UseVisualStyleBackColor = True
        '
        'RdbMarker1
        '
        Me.RdbMarker1.AutoSize = True
        Me.RdbMarker1.Checked = True
        Me.RdbMarker1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbMarker1.Location = New System.Drawing.Point(4, 18)
        Me.RdbMarker1.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbMarker1.Name = "RdbMarker1"
        Me.RdbMarker1.Size = New System.Drawing.Size(70, 16)
        Me.RdbMarker1.TabIndex = 30
        Me.RdbMarker1.TabStop = True
        Me.RdbMarker1.Text = "正常星号"
        Me.RdbMarker1.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.Location = New System.Drawing.Point(218, 146)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(44, 26)
        Me.BtnBack.TabIndex = 22
        Me.BtnBack.Text = "返回"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'BtnReDisplay
        '
        Me.BtnReDisplay.ImageIndex = 7
        Me.BtnReDisplay.ImageList = Me.ImageListClosedLargeSelect
        Me.BtnReDisplay.Location = New System.Drawing.Point(122, 146)
        Me.BtnReDisplay.Name = "BtnReDisplay"
        Me.BtnReDisplay.Size = New System.Drawing.Size(26, 26)
        Me.BtnReDisplay.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.BtnReDisplay, "显示当前曲线中的断点")
        Me.BtnReDisplay.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RdbMarker1)
        Me.GroupBox1.Controls.Add(Me.RdbMarker2)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(166, 44)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "断点标记"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 40000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 20
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "小提示"
        '
        'BtnAutoTrim
        '
        Me.BtnAutoTrim.ImageIndex = 6
        Me.BtnAutoTrim.ImageList = Me.ImageListClosedLargeSelect
        Me.BtnAutoTrim.Location = New System.Drawing.Point(156, 146)
        Me.BtnAutoTrim.Name = "BtnAutoTrim"
        Me.BtnAutoTrim.Size = New System.Drawing.Size(26, 26)
        Me.BtnAutoTrim.TabIndex = 150
        Me.ToolTip1.SetToolTip(Me.BtnAutoTrim, "修剪")
        Me.BtnAutoTrim.UseVisualStyleBackColor = True
        '
        'TextBoxCurveClearnce
        '
        Me.TextBoxCurveClearnce.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCurveClearnce.Location = New System.Drawing.Point(90, 58)
        Me.TextBoxCurveClearnce.Name = "TextBoxCurveClearnce"
        Me.TextBoxCurveClearnce.ReadOnly = True
        Me.TextBoxCurveClearnce.Size = New System.Drawing.Size(92, 21)
        Me.TextBoxCurveClearnce.TabIndex = 154
        Me.TextBoxCurveClearnce.Text = "0.001"
        Me.ToolTip1.SetToolTip(Me.TextBoxCurveClearnce, "这个数据，在公差设置界面修改")
        Me.TextBoxCurveClearnce.WordWrap = False
        '
        'LabelSetupTolearnce
        '
        Me.LabelSetupTolearnce.AutoSize = True
        Me.LabelSetupTolearnce.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSetupTolearnce.Location = New System.Drawing.Point(4, 60)
        Me.LabelSetupTolearnce.Name = "LabelSetupTolearnce"
        Me.LabelSetupTolearnce.Size = New System.Drawing.Size(77, 12)
        Me.LabelSetupTolearnce.TabIndex = 149
        Me.LabelSetupTolearnce.Text = "最小断点间隙"
        Me.LabelSetupTolearnce.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_MaxTrimDist
        '
        Me.TextBox_MaxTrimDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_MaxTrimDist.Location = New System.Drawing.Point(196, 18)
        Me.TextBox_MaxTrimDist.Name = "TextBox_MaxTrimDist"
        Me.TextBox_MaxTrimDist.Size = New System.Drawing.Size(66, 21)
        Me.TextBox_MaxTrimDist.TabIndex = 152
        Me.TextBox_MaxTrimDist.Text = "0.15"
        Me.TextBox_MaxTrimDist.WordWrap = False
        '
        'GroupBoxTrimClearnce
        '
        Me.GroupBoxTrimClearnce.Controls.Add(Me.RtnTrimClearnceManu)
        Me.GroupBoxTrimClearnce.Controls.Add(Me.RtnTrimClearnceAuto)
        Me.GroupBoxTrimClearnce.Controls.Add(Me.TextBox_MaxTrimDist)
        Me.GroupBoxTrimClearnce.Location = New System.Drawing.Point(2, 91)
        Me.GroupBoxTrimClearnce.Name = "GroupBoxTrimClearnce"
        Me.GroupBoxTrimClearnce.Size = New System.Drawing.Size(266, 48)
        Me.GroupBoxTrimClearnce.TabIndex = 153
        Me.GroupBoxTrimClearnce.TabStop = False
        Me.GroupBoxTrimClearnce.Text = "最大修剪间隙"
        '
        'RtnTrimClearnceManu
        '
        Me.RtnTrimClearnceManu.AutoSize = True
        Me.RtnTrimClearnceManu.Checked = True
        Me.RtnTrimClearnceManu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RtnTrimClearnceManu.Location = New System.Drawing.Point(86, 20)
        Me.RtnTrimClearnceManu.Margin = New System.Windows.Forms.Padding(2)
        Me.RtnTrimClearnceManu.Name = "RtnTrimClearnceManu"
        Me.RtnTrimClearnceManu.Size = New System.Drawing.Size(106, 16)
        Me.RtnTrimClearnceManu.TabIndex = 153
        Me.RtnTrimClearnceManu.TabStop = True
        Me.RtnTrimClearnceManu.Text = "固定间隙(推荐)"
        Me.RtnTrimClearnceManu.UseVisualStyleBackColor = True
        '
        'RtnTrimClearnceAuto
        '
        Me.RtnTrimClearnceAuto.AutoSize = True
        Me.RtnTrimClearnceAuto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RtnTrimClearnceAuto.Location = New System.Drawing.Point(4, 20)
        Me.RtnTrimClearnceAuto.Margin = New System.Windows.Forms.Padding(2)
        Me.RtnTrimClearnceAuto.Name = "RtnTrimClearnceAuto"
        Me.RtnTrimClearnceAuto.Size = New System.Drawing.Size(70, 16)
        Me.RtnTrimClearnceAuto.TabIndex = 31
        Me.RtnTrimClearnceAuto.Text = "可变间隙"
        Me.RtnTrimClearnceAuto.UseVisualStyleBackColor = True
        '
        'FormCheckCurveLoop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(272, 175)
        Me.Controls.Add(Me.TextBoxCurveClearnce)
        Me.Controls.Add(Me.GroupBoxTrimClearnce)
        Me.Controls.Add(Me.BtnAutoTrim)
        Me.Controls.Add(Me.LabelSetupTolearnce)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnReDisplay)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnSelectOpenCurve)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCheckCurveLoop"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "检查曲线断点"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxTrimClearnce.ResumeLayout(False)
        Me.GroupBoxTrimClearnce.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BtnSelectOpenCurve As Button
    Friend WithEvents ImageListClosedLargeSelect As ImageList
    Friend WithEvents RdbMarker2 As RadioButton
    Friend WithEvents RdbMarker1 As RadioButton
    Friend WithEvents BtnBack As Button
    Friend WithEvents BtnReDisplay As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents LabelSetupTolearnce As Label
    Friend WithEvents BtnAutoTrim As Button
    Friend WithEvents TextBox_MaxTrimDist As TextBox
    Friend WithEvents GroupBoxTrimClearnce As GroupBox
    Friend WithEvents RtnTrimClearnceAuto As RadioButton
    Friend WithEvents RtnTrimClearnceManu As RadioButton
    Friend WithEvents TextBoxCurveClearnce As TextBox
End Class
