<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCreateTireFaceNormalLine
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCreateTireFaceNormalLine))
        Me.BtnCreateToolAxis = New System.Windows.Forms.Button()
        Me.LabelSelectArcPoint = New System.Windows.Forms.Label()
        Me.ImageListSelect = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnCreateVentSolid = New System.Windows.Forms.Button()
        Me.TextBoxBottomLen = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxTopLen = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxVentDia = New System.Windows.Forms.TextBox()
        Me.TextBoxToolAxisLen = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBoxBackAngle = New System.Windows.Forms.TextBox()
        Me.LabelRemoveText = New System.Windows.Forms.Label()
        Me.LabelAddText = New System.Windows.Forms.Label()
        Me.LabelClear = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelPickLastHole_SingleLine = New System.Windows.Forms.Label()
        Me.LabelPickLastHole_All = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxAllCircleNum = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.BtnCreateSingleVentSolid = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnCreateToolAxis
        '
        Me.BtnCreateToolAxis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCreateToolAxis.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCreateToolAxis.ImageIndex = 0
        Me.BtnCreateToolAxis.Location = New System.Drawing.Point(96, 28)
        Me.BtnCreateToolAxis.Name = "BtnCreateToolAxis"
        Me.BtnCreateToolAxis.Size = New System.Drawing.Size(92, 24)
        Me.BtnCreateToolAxis.TabIndex = 126
        Me.BtnCreateToolAxis.Text = "创建法向刀轴"
        Me.BtnCreateToolAxis.UseVisualStyleBackColor = True
        '
        'LabelSelectArcPoint
        '
        Me.LabelSelectArcPoint.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectArcPoint.ImageIndex = 0
        Me.LabelSelectArcPoint.ImageList = Me.ImageListSelect
        Me.LabelSelectArcPoint.Location = New System.Drawing.Point(0, 0)
        Me.LabelSelectArcPoint.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.LabelSelectArcPoint.Name = "LabelSelectArcPoint"
        Me.LabelSelectArcPoint.Size = New System.Drawing.Size(24, 24)
        Me.LabelSelectArcPoint.TabIndex = 135
        Me.LabelSelectArcPoint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSelectArcPoint, "选择要创建排气孔实体的点或圆 - 全新选择")
        '
        'ImageListSelect
        '
        Me.ImageListSelect.ImageStream = CType(resources.GetObject("ImageListSelect.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListSelect.TransparentColor = System.Drawing.Color.White
        Me.ImageListSelect.Images.SetKeyName(0, "PickUpTemplate3.png")
        Me.ImageListSelect.Images.SetKeyName(1, "LineVect.png")
        Me.ImageListSelect.Images.SetKeyName(2, "排列中心点.png")
        Me.ImageListSelect.Images.SetKeyName(3, "AnglePoint.png")
        Me.ImageListSelect.Images.SetKeyName(4, "选择曲面.PNG")
        Me.ImageListSelect.Images.SetKeyName(5, "PickUpTemplate3.png")
        Me.ImageListSelect.Images.SetKeyName(6, "SlantAngle.png")
        Me.ImageListSelect.Images.SetKeyName(7, "所有曲线_添加.png")
        Me.ImageListSelect.Images.SetKeyName(8, "所有曲线_移除.png")
        Me.ImageListSelect.Images.SetKeyName(9, "所有曲线_清空.png")
        '
        'BtnCreateVentSolid
        '
        Me.BtnCreateVentSolid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCreateVentSolid.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCreateVentSolid.ImageIndex = 0
        Me.BtnCreateVentSolid.Location = New System.Drawing.Point(40, 248)
        Me.BtnCreateVentSolid.Name = "BtnCreateVentSolid"
        Me.BtnCreateVentSolid.Size = New System.Drawing.Size(102, 24)
        Me.BtnCreateVentSolid.TabIndex = 127
        Me.BtnCreateVentSolid.Text = "更新全部排气孔"
        Me.BtnCreateVentSolid.UseVisualStyleBackColor = True
        '
        'TextBoxBottomLen
        '
        Me.TextBoxBottomLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBottomLen.Location = New System.Drawing.Point(96, 144)
        Me.TextBoxBottomLen.Name = "TextBoxBottomLen"
        Me.TextBoxBottomLen.Size = New System.Drawing.Size(92, 21)
        Me.TextBoxBottomLen.TabIndex = 86
        Me.TextBoxBottomLen.Text = "100"
        Me.TextBoxBottomLen.WordWrap = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 12)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "排气孔下部长度"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTopLen
        '
        Me.TextBoxTopLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTopLen.Location = New System.Drawing.Point(96, 120)
        Me.TextBoxTopLen.Name = "TextBoxTopLen"
        Me.TextBoxTopLen.Size = New System.Drawing.Size(92, 21)
        Me.TextBoxTopLen.TabIndex = 82
        Me.TextBoxTopLen.Text = "20"
        Me.TextBoxTopLen.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 122)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "排气孔上部长度"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(2, 170)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 83
        Me.Label5.Text = "排气孔直径"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxVentDia
        '
        Me.TextBoxVentDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxVentDia.Location = New System.Drawing.Point(96, 168)
        Me.TextBoxVentDia.Name = "TextBoxVentDia"
        Me.TextBoxVentDia.Size = New System.Drawing.Size(92, 21)
        Me.TextBoxVentDia.TabIndex = 84
        Me.TextBoxVentDia.Text = "2"
        Me.TextBoxVentDia.WordWrap = False
        '
        'TextBoxToolAxisLen
        '
        Me.TextBoxToolAxisLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolAxisLen.Location = New System.Drawing.Point(96, 4)
        Me.TextBoxToolAxisLen.Name = "TextBoxToolAxisLen"
        Me.TextBoxToolAxisLen.Size = New System.Drawing.Size(92, 21)
        Me.TextBoxToolAxisLen.TabIndex = 128
        Me.TextBoxToolAxisLen.Text = "30"
        Me.TextBoxToolAxisLen.WordWrap = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 127
        Me.Label2.Text = "法向刀轴长度"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnBack
        '
        Me.BtnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBack.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnBack.ImageIndex = 0
        Me.BtnBack.Location = New System.Drawing.Point(146, 248)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(42, 24)
        Me.BtnBack.TabIndex = 129
        Me.BtnBack.Text = "返回"
        Me.BtnBack.UseVisualStyleBackColor = True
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
        'TextBoxBackAngle
        '
        Me.TextBoxBackAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBackAngle.Location = New System.Drawing.Point(96, 192)
        Me.TextBoxBackAngle.Name = "TextBoxBackAngle"
        Me.TextBoxBackAngle.Size = New System.Drawing.Size(92, 21)
        Me.TextBoxBackAngle.TabIndex = 137
        Me.TextBoxBackAngle.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBoxBackAngle, "在法向角度基础上，再回退一个角度。最多回退到0度")
        Me.TextBoxBackAngle.WordWrap = False
        '
        'LabelRemoveText
        '
        Me.LabelRemoveText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelRemoveText.ImageIndex = 8
        Me.LabelRemoveText.ImageList = Me.ImageListSelect
        Me.LabelRemoveText.Location = New System.Drawing.Point(56, 0)
        Me.LabelRemoveText.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelRemoveText.Name = "LabelRemoveText"
        Me.LabelRemoveText.Size = New System.Drawing.Size(24, 24)
        Me.LabelRemoveText.TabIndex = 140
        Me.LabelRemoveText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelRemoveText, "移除排气孔")
        '
        'LabelAddText
        '
        Me.LabelAddText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAddText.ImageIndex = 7
        Me.LabelAddText.ImageList = Me.ImageListSelect
        Me.LabelAddText.Location = New System.Drawing.Point(28, 0)
        Me.LabelAddText.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelAddText.Name = "LabelAddText"
        Me.LabelAddText.Size = New System.Drawing.Size(24, 24)
        Me.LabelAddText.TabIndex = 139
        Me.LabelAddText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelAddText, "添加排气孔")
        '
        'LabelClear
        '
        Me.LabelClear.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelClear.ImageIndex = 9
        Me.LabelClear.ImageList = Me.ImageListSelect
        Me.LabelClear.Location = New System.Drawing.Point(88, 0)
        Me.LabelClear.Margin = New System.Windows.Forms.Padding(6, 0, 2, 0)
        Me.LabelClear.Name = "LabelClear"
        Me.LabelClear.Size = New System.Drawing.Size(24, 24)
        Me.LabelClear.TabIndex = 142
        Me.LabelClear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelClear, "清空全部排气孔")
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.ImageIndex = 0
        Me.Label7.ImageList = Me.ImageList1
        Me.Label7.Location = New System.Drawing.Point(161, 0)
        Me.Label7.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 24)
        Me.Label7.TabIndex = 143
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label7, "功能说明")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "替换信息.png")
        Me.ImageList1.Images.SetKeyName(1, "刷新4_16X16.png")
        '
        'LabelPickLastHole_SingleLine
        '
        Me.LabelPickLastHole_SingleLine.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPickLastHole_SingleLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPickLastHole_SingleLine.ImageIndex = 1
        Me.LabelPickLastHole_SingleLine.ImageList = Me.ImageList1
        Me.LabelPickLastHole_SingleLine.Location = New System.Drawing.Point(8, 220)
        Me.LabelPickLastHole_SingleLine.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.LabelPickLastHole_SingleLine.Name = "LabelPickLastHole_SingleLine"
        Me.LabelPickLastHole_SingleLine.Size = New System.Drawing.Size(20, 20)
        Me.LabelPickLastHole_SingleLine.TabIndex = 149
        Me.LabelPickLastHole_SingleLine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelPickLastHole_SingleLine, "选择上次的气孔基准线，导入与基准线对应的一圈排气孔的设置，再次更新本圈排气孔")
        '
        'LabelPickLastHole_All
        '
        Me.LabelPickLastHole_All.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPickLastHole_All.ImageIndex = 5
        Me.LabelPickLastHole_All.ImageList = Me.ImageListSelect
        Me.LabelPickLastHole_All.Location = New System.Drawing.Point(8, 250)
        Me.LabelPickLastHole_All.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.LabelPickLastHole_All.Name = "LabelPickLastHole_All"
        Me.LabelPickLastHole_All.Size = New System.Drawing.Size(20, 20)
        Me.LabelPickLastHole_All.TabIndex = 150
        Me.LabelPickLastHole_All.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelPickLastHole_All, "选择上次的气孔基准线，导入上次设置，再次更新全部气孔")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 194)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 12)
        Me.Label4.TabIndex = 138
        Me.Label4.Text = "法向回退角度"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(120, 6)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 141
        Me.Label6.Text = "显示"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxAllCircleNum
        '
        Me.TextBoxAllCircleNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAllCircleNum.Location = New System.Drawing.Point(96, 96)
        Me.TextBoxAllCircleNum.Name = "TextBoxAllCircleNum"
        Me.TextBoxAllCircleNum.ReadOnly = True
        Me.TextBoxAllCircleNum.Size = New System.Drawing.Size(92, 21)
        Me.TextBoxAllCircleNum.TabIndex = 145
        Me.TextBoxAllCircleNum.Text = "0"
        Me.TextBoxAllCircleNum.WordWrap = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 98)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 12)
        Me.Label8.TabIndex = 144
        Me.Label8.Text = "排气孔总圈数"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelSelectArcPoint)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelAddText)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelRemoveText)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelClear)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label6)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label7)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 64)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(181, 24)
        Me.FlowLayoutPanel1.TabIndex = 147
        '
        'BtnCreateSingleVentSolid
        '
        Me.BtnCreateSingleVentSolid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCreateSingleVentSolid.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCreateSingleVentSolid.ImageIndex = 0
        Me.BtnCreateSingleVentSolid.Location = New System.Drawing.Point(40, 220)
        Me.BtnCreateSingleVentSolid.Name = "BtnCreateSingleVentSolid"
        Me.BtnCreateSingleVentSolid.Size = New System.Drawing.Size(102, 24)
        Me.BtnCreateSingleVentSolid.TabIndex = 151
        Me.BtnCreateSingleVentSolid.Text = "更新本圈排气孔"
        Me.BtnCreateSingleVentSolid.UseVisualStyleBackColor = True
        '
        'FormCreateTireFaceNormalLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(190, 273)
        Me.Controls.Add(Me.BtnCreateSingleVentSolid)
        Me.Controls.Add(Me.LabelPickLastHole_All)
        Me.Controls.Add(Me.LabelPickLastHole_SingleLine)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.TextBoxAllCircleNum)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxBackAngle)
        Me.Controls.Add(Me.BtnCreateToolAxis)
        Me.Controls.Add(Me.BtnCreateVentSolid)
        Me.Controls.Add(Me.TextBoxToolAxisLen)
        Me.Controls.Add(Me.TextBoxBottomLen)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.TextBoxTopLen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxVentDia)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCreateTireFaceNormalLine"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "法向刀轴/排气孔"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCreateToolAxis As System.Windows.Forms.Button
    Friend WithEvents TextBoxTopLen As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxVentDia As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxToolAxisLen As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnCreateVentSolid As System.Windows.Forms.Button
    Friend WithEvents TextBoxBottomLen As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelSelectArcPoint As System.Windows.Forms.Label
    Friend WithEvents ImageListSelect As System.Windows.Forms.ImageList
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBoxBackAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelRemoveText As System.Windows.Forms.Label
    Friend WithEvents LabelAddText As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelClear As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TextBoxAllCircleNum As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents LabelPickLastHole_SingleLine As System.Windows.Forms.Label
    Friend WithEvents LabelPickLastHole_All As System.Windows.Forms.Label
    Friend WithEvents BtnCreateSingleVentSolid As System.Windows.Forms.Button
End Class
