<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormSeparateCurveText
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSeparateCurveText))
        Me.ImageListSelect = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxLineTextSlantAngle = New System.Windows.Forms.TextBox()
        Me.BtnRepositionLineText = New System.Windows.Forms.Button()
        Me.LabelDisplayPointAndVect = New System.Windows.Forms.Label()
        Me.LabelPreViewSeparation = New System.Windows.Forms.Label()
        Me.CheckBoxUseNormalAngle = New System.Windows.Forms.CheckBox()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxAngle = New System.Windows.Forms.TextBox()
        Me.BtnResetLineText = New System.Windows.Forms.Button()
        Me.LabelMessage = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxRadius = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBoxStepLen = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelSetWorkViewToNow = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelSelectPoint = New System.Windows.Forms.Label()
        Me.LabelSelectVect = New System.Windows.Forms.Label()
        Me.LabelRemoveText = New System.Windows.Forms.Label()
        Me.LabelAddText = New System.Windows.Forms.Label()
        Me.LabelSelectLineText = New System.Windows.Forms.Label()
        Me.LabelSelectSlantAngle = New System.Windows.Forms.Label()
        Me.LabelSelectExistSeparationText = New System.Windows.Forms.Label()
        Me.LabelSelectAnglePt = New System.Windows.Forms.Label()
        Me.LabelSelectRadPt = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxLineWidth = New System.Windows.Forms.TextBox()
        Me.TextBoxClearnceDist = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxLayer = New System.Windows.Forms.TextBox()
        Me.LabelHilight = New System.Windows.Forms.Label()
        Me.RdbSpecify = New System.Windows.Forms.RadioButton()
        Me.RdbWorkLayer = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxIniColor = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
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
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "字符拆分角"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineTextSlantAngle
        '
        Me.TextBoxLineTextSlantAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLineTextSlantAngle.Location = New System.Drawing.Point(102, 18)
        Me.TextBoxLineTextSlantAngle.Name = "TextBoxLineTextSlantAngle"
        Me.TextBoxLineTextSlantAngle.Size = New System.Drawing.Size(84, 21)
        Me.TextBoxLineTextSlantAngle.TabIndex = 127
        Me.TextBoxLineTextSlantAngle.Text = "0.0"
        Me.TextBoxLineTextSlantAngle.WordWrap = False
        '
        'BtnRepositionLineText
        '
        Me.BtnRepositionLineText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRepositionLineText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnRepositionLineText.ImageIndex = 0
        Me.BtnRepositionLineText.Location = New System.Drawing.Point(56, 404)
        Me.BtnRepositionLineText.Name = "BtnRepositionLineText"
        Me.BtnRepositionLineText.Size = New System.Drawing.Size(86, 24)
        Me.BtnRepositionLineText.TabIndex = 125
        Me.BtnRepositionLineText.Text = "更新-到曲面"
        Me.BtnRepositionLineText.UseVisualStyleBackColor = True
        '
        'LabelDisplayPointAndVect
        '
        Me.LabelDisplayPointAndVect.AutoSize = True
        Me.LabelDisplayPointAndVect.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDisplayPointAndVect.Location = New System.Drawing.Point(4, 52)
        Me.LabelDisplayPointAndVect.Name = "LabelDisplayPointAndVect"
        Me.LabelDisplayPointAndVect.Size = New System.Drawing.Size(89, 12)
        Me.LabelDisplayPointAndVect.TabIndex = 122
        Me.LabelDisplayPointAndVect.Text = "显示方向和起点"
        Me.LabelDisplayPointAndVect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPreViewSeparation
        '
        Me.LabelPreViewSeparation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPreViewSeparation.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPreViewSeparation.Location = New System.Drawing.Point(4, 76)
        Me.LabelPreViewSeparation.Name = "LabelPreViewSeparation"
        Me.LabelPreViewSeparation.Size = New System.Drawing.Size(60, 20)
        Me.LabelPreViewSeparation.TabIndex = 121
        Me.LabelPreViewSeparation.Text = "拆分预览"
        Me.LabelPreViewSeparation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBoxUseNormalAngle
        '
        Me.CheckBoxUseNormalAngle.AutoSize = True
        Me.CheckBoxUseNormalAngle.Checked = True
        Me.CheckBoxUseNormalAngle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxUseNormalAngle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxUseNormalAngle.Location = New System.Drawing.Point(4, 146)
        Me.CheckBoxUseNormalAngle.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxUseNormalAngle.Name = "CheckBoxUseNormalAngle"
        Me.CheckBoxUseNormalAngle.Size = New System.Drawing.Size(117, 16)
        Me.CheckBoxUseNormalAngle.TabIndex = 120
        Me.CheckBoxUseNormalAngle.Text = "计入曲面法向角度"
        Me.CheckBoxUseNormalAngle.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBack.ImageIndex = 0
        Me.BtnBack.Location = New System.Drawing.Point(10, 404)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(42, 24)
        Me.BtnBack.TabIndex = 84
        Me.BtnBack.Text = "返回"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 79
        Me.Label5.Text = "排布角度"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxAngle
        '
        Me.TextBoxAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAngle.Location = New System.Drawing.Point(86, 42)
        Me.TextBoxAngle.Name = "TextBoxAngle"
        Me.TextBoxAngle.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxAngle.TabIndex = 80
        Me.TextBoxAngle.Text = "0.0"
        Me.TextBoxAngle.WordWrap = False
        '
        'BtnResetLineText
        '
        Me.BtnResetLineText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnResetLineText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnResetLineText.ImageIndex = 0
        Me.BtnResetLineText.Location = New System.Drawing.Point(146, 404)
        Me.BtnResetLineText.Name = "BtnResetLineText"
        Me.BtnResetLineText.Size = New System.Drawing.Size(46, 24)
        Me.BtnResetLineText.TabIndex = 32
        Me.BtnResetLineText.Text = "更新"
        Me.BtnResetLineText.UseVisualStyleBackColor = True
        '
        'LabelMessage
        '
        Me.LabelMessage.AutoSize = True
        Me.LabelMessage.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelMessage.Location = New System.Drawing.Point(128, 148)
        Me.LabelMessage.Name = "LabelMessage"
        Me.LabelMessage.Size = New System.Drawing.Size(53, 12)
        Me.LabelMessage.TabIndex = 75
        Me.LabelMessage.Text = "重要说明"
        Me.LabelMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "排布半径"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRadius
        '
        Me.TextBoxRadius.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRadius.Location = New System.Drawing.Point(86, 20)
        Me.TextBoxRadius.Name = "TextBoxRadius"
        Me.TextBoxRadius.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxRadius.TabIndex = 73
        Me.TextBoxRadius.Text = "235"
        Me.TextBoxRadius.WordWrap = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label26.Location = New System.Drawing.Point(4, 44)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, 12)
        Me.Label26.TabIndex = 70
        Me.Label26.Text = "字符拆分距离"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxStepLen
        '
        Me.TextBoxStepLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStepLen.Location = New System.Drawing.Point(102, 42)
        Me.TextBoxStepLen.Name = "TextBoxStepLen"
        Me.TextBoxStepLen.Size = New System.Drawing.Size(84, 21)
        Me.TextBoxStepLen.TabIndex = 71
        Me.TextBoxStepLen.Text = "0.5"
        Me.TextBoxStepLen.WordWrap = False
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
        'LabelSetWorkViewToNow
        '
        Me.LabelSetWorkViewToNow.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSetWorkViewToNow.ImageIndex = 2
        Me.LabelSetWorkViewToNow.ImageList = Me.ImageList1
        Me.LabelSetWorkViewToNow.Location = New System.Drawing.Point(56, 6)
        Me.LabelSetWorkViewToNow.Name = "LabelSetWorkViewToNow"
        Me.LabelSetWorkViewToNow.Size = New System.Drawing.Size(20, 20)
        Me.LabelSetWorkViewToNow.TabIndex = 144
        Me.LabelSetWorkViewToNow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSetWorkViewToNow, "当前位置视图，如果当前位置不存在，则手工指定")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "零点视图.png")
        Me.ImageList1.Images.SetKeyName(1, "当前视图.png")
        Me.ImageList1.Images.SetKeyName(2, "指定位置视图.png")
        Me.ImageList1.Images.SetKeyName(3, "替换信息.png")
        '
        'LabelSelectPoint
        '
        Me.LabelSelectPoint.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectPoint.ImageIndex = 2
        Me.LabelSelectPoint.ImageList = Me.ImageListSelect
        Me.LabelSelectPoint.Location = New System.Drawing.Point(32, 20)
        Me.LabelSelectPoint.Name = "LabelSelectPoint"
        Me.LabelSelectPoint.Size = New System.Drawing.Size(24, 24)
        Me.LabelSelectPoint.TabIndex = 139
        Me.LabelSelectPoint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectPoint, "选择要重新排布的直线文字的正方向的起点")
        '
        'LabelSelectVect
        '
        Me.LabelSelectVect.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectVect.ImageIndex = 1
        Me.LabelSelectVect.ImageList = Me.ImageListSelect
        Me.LabelSelectVect.Location = New System.Drawing.Point(4, 20)
        Me.LabelSelectVect.Name = "LabelSelectVect"
        Me.LabelSelectVect.Size = New System.Drawing.Size(24, 24)
        Me.LabelSelectVect.TabIndex = 138
        Me.LabelSelectVect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectVect, "选择要重新排布的直线文字的正方向")
        '
        'LabelRemoveText
        '
        Me.LabelRemoveText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelRemoveText.ImageIndex = 8
        Me.LabelRemoveText.ImageList = Me.ImageListSelect
        Me.LabelRemoveText.Location = New System.Drawing.Point(122, 20)
        Me.LabelRemoveText.Name = "LabelRemoveText"
        Me.LabelRemoveText.Size = New System.Drawing.Size(24, 24)
        Me.LabelRemoveText.TabIndex = 136
        Me.LabelRemoveText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelRemoveText, "移除要重新排布的非参数化直线文字")
        '
        'LabelAddText
        '
        Me.LabelAddText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAddText.ImageIndex = 7
        Me.LabelAddText.ImageList = Me.ImageListSelect
        Me.LabelAddText.Location = New System.Drawing.Point(96, 20)
        Me.LabelAddText.Name = "LabelAddText"
        Me.LabelAddText.Size = New System.Drawing.Size(24, 24)
        Me.LabelAddText.TabIndex = 135
        Me.LabelAddText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelAddText, "添加要重新排布的非参数化直线文字")
        '
        'LabelSelectLineText
        '
        Me.LabelSelectLineText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectLineText.ImageIndex = 0
        Me.LabelSelectLineText.ImageList = Me.ImageListSelect
        Me.LabelSelectLineText.Location = New System.Drawing.Point(68, 20)
        Me.LabelSelectLineText.Name = "LabelSelectLineText"
        Me.LabelSelectLineText.Size = New System.Drawing.Size(24, 24)
        Me.LabelSelectLineText.TabIndex = 134
        Me.LabelSelectLineText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSelectLineText, "选择要重新排布的非参数化直线文字")
        '
        'LabelSelectSlantAngle
        '
        Me.LabelSelectSlantAngle.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectSlantAngle.ImageIndex = 6
        Me.LabelSelectSlantAngle.ImageList = Me.ImageListSelect
        Me.LabelSelectSlantAngle.Location = New System.Drawing.Point(74, 18)
        Me.LabelSelectSlantAngle.Name = "LabelSelectSlantAngle"
        Me.LabelSelectSlantAngle.Size = New System.Drawing.Size(20, 20)
        Me.LabelSelectSlantAngle.TabIndex = 128
        Me.LabelSelectSlantAngle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectSlantAngle, "选择一条直线，获取直线文字的倾斜角度")
        '
        'LabelSelectExistSeparationText
        '
        Me.LabelSelectExistSeparationText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectExistSeparationText.ImageIndex = 5
        Me.LabelSelectExistSeparationText.ImageList = Me.ImageListSelect
        Me.LabelSelectExistSeparationText.Location = New System.Drawing.Point(4, 6)
        Me.LabelSelectExistSeparationText.Name = "LabelSelectExistSeparationText"
        Me.LabelSelectExistSeparationText.Size = New System.Drawing.Size(24, 24)
        Me.LabelSelectExistSeparationText.TabIndex = 123
        Me.LabelSelectExistSeparationText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectExistSeparationText, "选择已存在的重排文字，再次更新")
        '
        'LabelSelectAnglePt
        '
        Me.LabelSelectAnglePt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectAnglePt.ImageIndex = 3
        Me.LabelSelectAnglePt.Location = New System.Drawing.Point(62, 42)
        Me.LabelSelectAnglePt.Name = "LabelSelectAnglePt"
        Me.LabelSelectAnglePt.Size = New System.Drawing.Size(18, 18)
        Me.LabelSelectAnglePt.TabIndex = 77
        Me.LabelSelectAnglePt.Text = "*"
        Me.LabelSelectAnglePt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSelectAnglePt, "选取一点，获取排布角度")
        '
        'LabelSelectRadPt
        '
        Me.LabelSelectRadPt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectRadPt.ImageIndex = 3
        Me.LabelSelectRadPt.Location = New System.Drawing.Point(62, 20)
        Me.LabelSelectRadPt.Name = "LabelSelectRadPt"
        Me.LabelSelectRadPt.Size = New System.Drawing.Size(18, 18)
        Me.LabelSelectRadPt.TabIndex = 78
        Me.LabelSelectRadPt.Text = "*"
        Me.LabelSelectRadPt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSelectRadPt, "选择排布圆上任意一点，获取排布半径")
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ImageIndex = 3
        Me.Label3.ImageList = Me.ImageList1
        Me.Label3.Location = New System.Drawing.Point(148, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 20)
        Me.Label3.TabIndex = 145
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label3, "功能说明")
        '
        'TextBoxLineWidth
        '
        Me.TextBoxLineWidth.BackColor = System.Drawing.Color.Cyan
        Me.TextBoxLineWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLineWidth.Location = New System.Drawing.Point(86, 64)
        Me.TextBoxLineWidth.Name = "TextBoxLineWidth"
        Me.TextBoxLineWidth.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxLineWidth.TabIndex = 147
        Me.TextBoxLineWidth.Text = "0.0"
        Me.ToolTip1.SetToolTip(Me.TextBoxLineWidth, "注意！线宽只能用于单线体文字。(下次启动时，本颜色数值清零)")
        Me.TextBoxLineWidth.WordWrap = False
        '
        'TextBoxClearnceDist
        '
        Me.TextBoxClearnceDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxClearnceDist.Location = New System.Drawing.Point(130, 76)
        Me.TextBoxClearnceDist.Name = "TextBoxClearnceDist"
        Me.TextBoxClearnceDist.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxClearnceDist.TabIndex = 149
        Me.TextBoxClearnceDist.Text = "0.2"
        Me.ToolTip1.SetToolTip(Me.TextBoxClearnceDist, "拆分框与文字之间的间隙")
        Me.TextBoxClearnceDist.WordWrap = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.ImageIndex = 1
        Me.Label8.ImageList = Me.ImageList1
        Me.Label8.Location = New System.Drawing.Point(82, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 20)
        Me.Label8.TabIndex = 153
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label8, "当前位置视图")
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.ImageIndex = 0
        Me.Label9.ImageList = Me.ImageList1
        Me.Label9.Location = New System.Drawing.Point(108, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 20)
        Me.Label9.TabIndex = 154
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label9, "WCS零点位置视图")
        '
        'TextBoxLayer
        '
        Me.TextBoxLayer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLayer.Location = New System.Drawing.Point(154, 118)
        Me.TextBoxLayer.Name = "TextBoxLayer"
        Me.TextBoxLayer.Size = New System.Drawing.Size(32, 21)
        Me.TextBoxLayer.TabIndex = 141
        Me.TextBoxLayer.Text = "1"
        Me.TextBoxLayer.WordWrap = False
        '
        'LabelHilight
        '
        Me.LabelHilight.AutoSize = True
        Me.LabelHilight.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelHilight.Location = New System.Drawing.Point(154, 26)
        Me.LabelHilight.Name = "LabelHilight"
        Me.LabelHilight.Size = New System.Drawing.Size(29, 12)
        Me.LabelHilight.TabIndex = 137
        Me.LabelHilight.Text = "亮显"
        Me.LabelHilight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbSpecify
        '
        Me.RdbSpecify.AutoSize = True
        Me.RdbSpecify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbSpecify.Location = New System.Drawing.Point(104, 120)
        Me.RdbSpecify.Name = "RdbSpecify"
        Me.RdbSpecify.Size = New System.Drawing.Size(46, 16)
        Me.RdbSpecify.TabIndex = 143
        Me.RdbSpecify.Text = "指定"
        Me.RdbSpecify.UseVisualStyleBackColor = True
        '
        'RdbWorkLayer
        '
        Me.RdbWorkLayer.AutoSize = True
        Me.RdbWorkLayer.Checked = True
        Me.RdbWorkLayer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbWorkLayer.Location = New System.Drawing.Point(42, 120)
        Me.RdbWorkLayer.Name = "RdbWorkLayer"
        Me.RdbWorkLayer.Size = New System.Drawing.Size(58, 16)
        Me.RdbWorkLayer.TabIndex = 142
        Me.RdbWorkLayer.TabStop = True
        Me.RdbWorkLayer.Text = "工作层"
        Me.RdbWorkLayer.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "图层"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 146
        Me.Label6.Text = "线宽"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(72, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 148
        Me.Label7.Text = "边框间隙"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.TextBoxStepLen)
        Me.GroupBox1.Controls.Add(Me.TextBoxLineTextSlantAngle)
        Me.GroupBox1.Controls.Add(Me.LabelSelectSlantAngle)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(2, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(190, 70)
        Me.GroupBox1.TabIndex = 150
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "原始直线文字参数"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelSelectVect)
        Me.GroupBox2.Controls.Add(Me.LabelPreViewSeparation)
        Me.GroupBox2.Controls.Add(Me.TextBoxClearnceDist)
        Me.GroupBox2.Controls.Add(Me.LabelDisplayPointAndVect)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.LabelSelectLineText)
        Me.GroupBox2.Controls.Add(Me.LabelAddText)
        Me.GroupBox2.Controls.Add(Me.LabelRemoveText)
        Me.GroupBox2.Controls.Add(Me.LabelHilight)
        Me.GroupBox2.Controls.Add(Me.LabelSelectPoint)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Location = New System.Drawing.Point(2, 118)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(190, 104)
        Me.GroupBox2.TabIndex = 151
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "选择原始直线排布文字"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBoxIniColor)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.LabelSelectRadPt)
        Me.GroupBox3.Controls.Add(Me.TextBoxAngle)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.TextBoxLineWidth)
        Me.GroupBox3.Controls.Add(Me.LabelSelectAnglePt)
        Me.GroupBox3.Controls.Add(Me.LabelMessage)
        Me.GroupBox3.Controls.Add(Me.CheckBoxUseNormalAngle)
        Me.GroupBox3.Controls.Add(Me.RdbSpecify)
        Me.GroupBox3.Controls.Add(Me.TextBoxRadius)
        Me.GroupBox3.Controls.Add(Me.RdbWorkLayer)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.TextBoxLayer)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox3.Location = New System.Drawing.Point(2, 230)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(190, 168)
        Me.GroupBox3.TabIndex = 152
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "设置重新排布后的文字"
        '
        'CheckBoxIniColor
        '
        Me.CheckBoxIniColor.AutoSize = True
        Me.CheckBoxIniColor.Checked = True
        Me.CheckBoxIniColor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxIniColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxIniColor.Location = New System.Drawing.Point(4, 92)
        Me.CheckBoxIniColor.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxIniColor.Name = "CheckBoxIniColor"
        Me.CheckBoxIniColor.Size = New System.Drawing.Size(105, 16)
        Me.CheckBoxIniColor.TabIndex = 148
        Me.CheckBoxIniColor.Text = "重排后颜色不变"
        Me.CheckBoxIniColor.UseVisualStyleBackColor = True
        '
        'FormSeparateCurveText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(194, 431)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelSetWorkViewToNow)
        Me.Controls.Add(Me.BtnRepositionLineText)
        Me.Controls.Add(Me.LabelSelectExistSeparationText)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnResetLineText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSeparateCurveText"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "重新排布非参数直线文字"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImageListSelect As ImageList
    Friend WithEvents BtnResetLineText As Button
    Friend WithEvents Label26 As Label
    Friend WithEvents TextBoxStepLen As TextBox
    Friend WithEvents LabelSelectAnglePt As Label
    Friend WithEvents LabelMessage As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxRadius As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBoxAngle As TextBox
    Friend WithEvents LabelSelectRadPt As Label
    Friend WithEvents BtnBack As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents CheckBoxUseNormalAngle As CheckBox
    Friend WithEvents LabelPreViewSeparation As Label
    Friend WithEvents LabelDisplayPointAndVect As Label
    Friend WithEvents LabelSelectExistSeparationText As Label
    Friend WithEvents BtnRepositionLineText As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxLineTextSlantAngle As TextBox
    Friend WithEvents LabelSelectSlantAngle As Label
    Friend WithEvents LabelSelectLineText As Label
    Friend WithEvents LabelRemoveText As Label
    Friend WithEvents LabelAddText As Label
    Friend WithEvents LabelHilight As Label
    Friend WithEvents LabelSelectVect As Label
    Friend WithEvents LabelSelectPoint As Label
    Friend WithEvents RdbSpecify As RadioButton
    Friend WithEvents RdbWorkLayer As RadioButton
    Friend WithEvents TextBoxLayer As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents LabelSetWorkViewToNow As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBoxLineWidth As TextBox
    Friend WithEvents TextBoxClearnceDist As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents CheckBoxIniColor As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
End Class
