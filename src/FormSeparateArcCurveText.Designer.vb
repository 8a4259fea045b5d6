<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSeparateArcCurveText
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSeparateArcCurveText))
        Me.ImageListSelect = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxLineTextSlantAngle = New System.Windows.Forms.TextBox()
        Me.BtnRepositionArcText = New System.Windows.Forms.Button()
        Me.LabelSelectExistSeparationText = New System.Windows.Forms.Label()
        Me.LabelPreViewSeparation = New System.Windows.Forms.Label()
        Me.CheckBoxUseNormalAngle = New System.Windows.Forms.CheckBox()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.LabelSelectRadPt = New System.Windows.Forms.Label()
        Me.BtnResetArcText = New System.Windows.Forms.Button()
        Me.LabelMessage = New System.Windows.Forms.Label()
        Me.TextBoxRadius = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBoxStepLen = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBoxZC_Delat = New System.Windows.Forms.TextBox()
        Me.LabelAddText = New System.Windows.Forms.Label()
        Me.LabelRemoveText = New System.Windows.Forms.Label()
        Me.LabelSelectArcText = New System.Windows.Forms.Label()
        Me.LabelSetWorkViewToNow = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxLineWidth = New System.Windows.Forms.TextBox()
        Me.TextBoxClearnceDist = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Rdb_LocateRight = New System.Windows.Forms.RadioButton()
        Me.Rdb_LocateLeft = New System.Windows.Forms.RadioButton()
        Me.Rdb_LocateMid = New System.Windows.Forms.RadioButton()
        Me.RdbRadSameAsIni = New System.Windows.Forms.RadioButton()
        Me.RdbSpecifyNewRad = New System.Windows.Forms.RadioButton()
        Me.RdbRadToBase = New System.Windows.Forms.RadioButton()
        Me.TextBoxBaseRadius = New System.Windows.Forms.TextBox()
        Me.CheckBoxDrawTextToolAxis = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelHilight = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RdbWorkLayer = New System.Windows.Forms.RadioButton()
        Me.RdbIniLayer = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Rdb_OneLine = New System.Windows.Forms.RadioButton()
        Me.Rdb_multiLine = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Rdb_SpecifyRad = New System.Windows.Forms.RadioButton()
        Me.Rdb_AutoRad = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxIniColor = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBoxAutoRad = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxNewRad = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.BtnArcTextToLine = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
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
        Me.Label2.Location = New System.Drawing.Point(2, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "字符拆分角度"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineTextSlantAngle
        '
        Me.TextBoxLineTextSlantAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLineTextSlantAngle.Location = New System.Drawing.Point(100, 66)
        Me.TextBoxLineTextSlantAngle.Name = "TextBoxLineTextSlantAngle"
        Me.TextBoxLineTextSlantAngle.Size = New System.Drawing.Size(86, 21)
        Me.TextBoxLineTextSlantAngle.TabIndex = 127
        Me.TextBoxLineTextSlantAngle.Text = "0.0"
        Me.TextBoxLineTextSlantAngle.WordWrap = False
        '
        'BtnRepositionArcText
        '
        Me.BtnRepositionArcText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRepositionArcText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnRepositionArcText.ImageIndex = 0
        Me.BtnRepositionArcText.Location = New System.Drawing.Point(4, 662)
        Me.BtnRepositionArcText.Name = "BtnRepositionArcText"
        Me.BtnRepositionArcText.Size = New System.Drawing.Size(86, 24)
        Me.BtnRepositionArcText.TabIndex = 125
        Me.BtnRepositionArcText.Text = "更新-到曲面"
        Me.ToolTip1.SetToolTip(Me.BtnRepositionArcText, "重定位于曲面")
        Me.BtnRepositionArcText.UseVisualStyleBackColor = True
        '
        'LabelSelectExistSeparationText
        '
        Me.LabelSelectExistSeparationText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectExistSeparationText.ImageIndex = 5
        Me.LabelSelectExistSeparationText.ImageList = Me.ImageListSelect
        Me.LabelSelectExistSeparationText.Location = New System.Drawing.Point(4, 4)
        Me.LabelSelectExistSeparationText.Name = "LabelSelectExistSeparationText"
        Me.LabelSelectExistSeparationText.Size = New System.Drawing.Size(24, 24)
        Me.LabelSelectExistSeparationText.TabIndex = 123
        Me.LabelSelectExistSeparationText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectExistSeparationText, "选择已存在的重排文字，以便修改后再次更新")
        '
        'LabelPreViewSeparation
        '
        Me.LabelPreViewSeparation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPreViewSeparation.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPreViewSeparation.Location = New System.Drawing.Point(4, 52)
        Me.LabelPreViewSeparation.Name = "LabelPreViewSeparation"
        Me.LabelPreViewSeparation.Size = New System.Drawing.Size(66, 20)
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
        Me.CheckBoxUseNormalAngle.Location = New System.Drawing.Point(4, 118)
        Me.CheckBoxUseNormalAngle.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxUseNormalAngle.Name = "CheckBoxUseNormalAngle"
        Me.CheckBoxUseNormalAngle.Size = New System.Drawing.Size(165, 16)
        Me.CheckBoxUseNormalAngle.TabIndex = 120
        Me.CheckBoxUseNormalAngle.Text = "根据曲面法向角度压缩文字"
        Me.CheckBoxUseNormalAngle.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBack.ImageIndex = 0
        Me.BtnBack.Location = New System.Drawing.Point(96, 688)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(46, 24)
        Me.BtnBack.TabIndex = 84
        Me.BtnBack.Text = "返回"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'LabelSelectRadPt
        '
        Me.LabelSelectRadPt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectRadPt.ImageIndex = 3
        Me.LabelSelectRadPt.Location = New System.Drawing.Point(78, 44)
        Me.LabelSelectRadPt.Name = "LabelSelectRadPt"
        Me.LabelSelectRadPt.Size = New System.Drawing.Size(18, 18)
        Me.LabelSelectRadPt.TabIndex = 78
        Me.LabelSelectRadPt.Text = "*"
        Me.LabelSelectRadPt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSelectRadPt, "选择排布圆上任意一点，获取排布半径")
        '
        'BtnResetArcText
        '
        Me.BtnResetArcText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnResetArcText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnResetArcText.ImageIndex = 0
        Me.BtnResetArcText.Location = New System.Drawing.Point(148, 688)
        Me.BtnResetArcText.Name = "BtnResetArcText"
        Me.BtnResetArcText.Size = New System.Drawing.Size(46, 24)
        Me.BtnResetArcText.TabIndex = 32
        Me.BtnResetArcText.Text = "更新"
        Me.BtnResetArcText.UseVisualStyleBackColor = True
        '
        'LabelMessage
        '
        Me.LabelMessage.AutoSize = True
        Me.LabelMessage.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelMessage.Location = New System.Drawing.Point(136, 8)
        Me.LabelMessage.Name = "LabelMessage"
        Me.LabelMessage.Size = New System.Drawing.Size(29, 12)
        Me.LabelMessage.TabIndex = 75
        Me.LabelMessage.Text = "说明"
        Me.LabelMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRadius
        '
        Me.TextBoxRadius.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRadius.Location = New System.Drawing.Point(104, 42)
        Me.TextBoxRadius.Name = "TextBoxRadius"
        Me.TextBoxRadius.Size = New System.Drawing.Size(82, 21)
        Me.TextBoxRadius.TabIndex = 73
        Me.TextBoxRadius.Text = "235"
        Me.TextBoxRadius.WordWrap = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label26.Location = New System.Drawing.Point(2, 46)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, 12)
        Me.Label26.TabIndex = 70
        Me.Label26.Text = "字符拆分距离"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxStepLen
        '
        Me.TextBoxStepLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStepLen.Location = New System.Drawing.Point(100, 44)
        Me.TextBoxStepLen.Name = "TextBoxStepLen"
        Me.TextBoxStepLen.Size = New System.Drawing.Size(86, 21)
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
        'TextBoxZC_Delat
        '
        Me.TextBoxZC_Delat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxZC_Delat.Location = New System.Drawing.Point(102, 18)
        Me.TextBoxZC_Delat.Name = "TextBoxZC_Delat"
        Me.TextBoxZC_Delat.Size = New System.Drawing.Size(84, 21)
        Me.TextBoxZC_Delat.TabIndex = 130
        Me.TextBoxZC_Delat.Text = "50"
        Me.ToolTip1.SetToolTip(Me.TextBoxZC_Delat, "重新排布后的文字在ZC方向的偏移量")
        Me.TextBoxZC_Delat.WordWrap = False
        '
        'LabelAddText
        '
        Me.LabelAddText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAddText.ImageIndex = 7
        Me.LabelAddText.ImageList = Me.ImageListSelect
        Me.LabelAddText.Location = New System.Drawing.Point(34, 20)
        Me.LabelAddText.Name = "LabelAddText"
        Me.LabelAddText.Size = New System.Drawing.Size(24, 24)
        Me.LabelAddText.TabIndex = 131
        Me.LabelAddText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelAddText, "添加要重新排布的非参数化圆弧文字")
        '
        'LabelRemoveText
        '
        Me.LabelRemoveText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelRemoveText.ImageIndex = 8
        Me.LabelRemoveText.ImageList = Me.ImageListSelect
        Me.LabelRemoveText.Location = New System.Drawing.Point(64, 20)
        Me.LabelRemoveText.Name = "LabelRemoveText"
        Me.LabelRemoveText.Size = New System.Drawing.Size(24, 24)
        Me.LabelRemoveText.TabIndex = 132
        Me.LabelRemoveText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelRemoveText, "移除要重新排布的非参数化圆弧文字")
        '
        'LabelSelectArcText
        '
        Me.LabelSelectArcText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectArcText.ImageIndex = 0
        Me.LabelSelectArcText.ImageList = Me.ImageListSelect
        Me.LabelSelectArcText.Location = New System.Drawing.Point(4, 20)
        Me.LabelSelectArcText.Name = "LabelSelectArcText"
        Me.LabelSelectArcText.Size = New System.Drawing.Size(24, 24)
        Me.LabelSelectArcText.TabIndex = 133
        Me.LabelSelectArcText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectArcText, "选择要重新排布的非参数化圆弧文字")
        '
        'LabelSetWorkViewToNow
        '
        Me.LabelSetWorkViewToNow.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSetWorkViewToNow.ImageIndex = 2
        Me.LabelSetWorkViewToNow.ImageList = Me.ImageList1
        Me.LabelSetWorkViewToNow.Location = New System.Drawing.Point(56, 4)
        Me.LabelSetWorkViewToNow.Name = "LabelSetWorkViewToNow"
        Me.LabelSetWorkViewToNow.Size = New System.Drawing.Size(20, 20)
        Me.LabelSetWorkViewToNow.TabIndex = 139
        Me.LabelSetWorkViewToNow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSetWorkViewToNow, "指定位置的视图")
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
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ImageIndex = 3
        Me.Label5.ImageList = Me.ImageList1
        Me.Label5.Location = New System.Drawing.Point(172, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 20)
        Me.Label5.TabIndex = 140
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label5, "功能说明")
        '
        'TextBoxLineWidth
        '
        Me.TextBoxLineWidth.BackColor = System.Drawing.Color.Cyan
        Me.TextBoxLineWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLineWidth.Location = New System.Drawing.Point(102, 40)
        Me.TextBoxLineWidth.Name = "TextBoxLineWidth"
        Me.TextBoxLineWidth.Size = New System.Drawing.Size(84, 21)
        Me.TextBoxLineWidth.TabIndex = 142
        Me.TextBoxLineWidth.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBoxLineWidth, "注意！线宽只能用于单线体文字。(下次启动时，本颜色数值清零)")
        Me.TextBoxLineWidth.WordWrap = False
        '
        'TextBoxClearnceDist
        '
        Me.TextBoxClearnceDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxClearnceDist.Location = New System.Drawing.Point(140, 52)
        Me.TextBoxClearnceDist.Name = "TextBoxClearnceDist"
        Me.TextBoxClearnceDist.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxClearnceDist.TabIndex = 145
        Me.TextBoxClearnceDist.Text = "0.2"
        Me.ToolTip1.SetToolTip(Me.TextBoxClearnceDist, "拆分框与文字之间的间隙")
        Me.TextBoxClearnceDist.WordWrap = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.ImageIndex = 3
        Me.Label9.Location = New System.Drawing.Point(78, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 18)
        Me.Label9.TabIndex = 78
        Me.Label9.Text = "*"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label9, "选择排布圆上任意一点，获取排布半径")
        '
        'Rdb_LocateRight
        '
        Me.Rdb_LocateRight.AutoSize = True
        Me.Rdb_LocateRight.Checked = True
        Me.Rdb_LocateRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_LocateRight.Location = New System.Drawing.Point(128, 20)
        Me.Rdb_LocateRight.Margin = New System.Windows.Forms.Padding(0)
        Me.Rdb_LocateRight.Name = "Rdb_LocateRight"
        Me.Rdb_LocateRight.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_LocateRight.TabIndex = 138
        Me.Rdb_LocateRight.TabStop = True
        Me.Rdb_LocateRight.Text = "右对齐"
        Me.ToolTip1.SetToolTip(Me.Rdb_LocateRight, "文字右端第一个字符的排布角度不变")
        Me.Rdb_LocateRight.UseVisualStyleBackColor = True
        '
        'Rdb_LocateLeft
        '
        Me.Rdb_LocateLeft.AutoSize = True
        Me.Rdb_LocateLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_LocateLeft.Location = New System.Drawing.Point(4, 20)
        Me.Rdb_LocateLeft.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.Rdb_LocateLeft.Name = "Rdb_LocateLeft"
        Me.Rdb_LocateLeft.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_LocateLeft.TabIndex = 139
        Me.Rdb_LocateLeft.Text = "左对齐"
        Me.ToolTip1.SetToolTip(Me.Rdb_LocateLeft, "文字左端第一个字符的排布角度不变")
        Me.Rdb_LocateLeft.UseVisualStyleBackColor = True
        '
        'Rdb_LocateMid
        '
        Me.Rdb_LocateMid.AutoSize = True
        Me.Rdb_LocateMid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_LocateMid.Location = New System.Drawing.Point(66, 20)
        Me.Rdb_LocateMid.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.Rdb_LocateMid.Name = "Rdb_LocateMid"
        Me.Rdb_LocateMid.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_LocateMid.TabIndex = 141
        Me.Rdb_LocateMid.Text = "中对齐"
        Me.ToolTip1.SetToolTip(Me.Rdb_LocateMid, "文字中部的排布角度不变")
        Me.Rdb_LocateMid.UseVisualStyleBackColor = True
        '
        'RdbRadSameAsIni
        '
        Me.RdbRadSameAsIni.AutoSize = True
        Me.RdbRadSameAsIni.Checked = True
        Me.RdbRadSameAsIni.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbRadSameAsIni.Location = New System.Drawing.Point(4, 18)
        Me.RdbRadSameAsIni.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbRadSameAsIni.Name = "RdbRadSameAsIni"
        Me.RdbRadSameAsIni.Size = New System.Drawing.Size(106, 16)
        Me.RdbRadSameAsIni.TabIndex = 139
        Me.RdbRadSameAsIni.TabStop = True
        Me.RdbRadSameAsIni.Text = "与原始文字相同"
        Me.ToolTip1.SetToolTip(Me.RdbRadSameAsIni, "重定位后的半径不变")
        Me.RdbRadSameAsIni.UseVisualStyleBackColor = True
        '
        'RdbSpecifyNewRad
        '
        Me.RdbSpecifyNewRad.AutoSize = True
        Me.RdbSpecifyNewRad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbSpecifyNewRad.Location = New System.Drawing.Point(4, 44)
        Me.RdbSpecifyNewRad.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.RdbSpecifyNewRad.Name = "RdbSpecifyNewRad"
        Me.RdbSpecifyNewRad.Size = New System.Drawing.Size(70, 16)
        Me.RdbSpecifyNewRad.TabIndex = 138
        Me.RdbSpecifyNewRad.Text = "指定半径"
        Me.ToolTip1.SetToolTip(Me.RdbSpecifyNewRad, "直接输入重定位后的排布半径")
        Me.RdbSpecifyNewRad.UseVisualStyleBackColor = True
        '
        'RdbRadToBase
        '
        Me.RdbRadToBase.AutoSize = True
        Me.RdbRadToBase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbRadToBase.Location = New System.Drawing.Point(4, 72)
        Me.RdbRadToBase.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.RdbRadToBase.Name = "RdbRadToBase"
        Me.RdbRadToBase.Size = New System.Drawing.Size(166, 16)
        Me.RdbRadToBase.TabIndex = 145
        Me.RdbRadToBase.Text = "与基准半径的弧长距离不变"
        Me.ToolTip1.SetToolTip(Me.RdbRadToBase, "重排文字中心半径与基准半径在曲面上的弧长距离不变")
        Me.RdbRadToBase.UseVisualStyleBackColor = True
        '
        'TextBoxBaseRadius
        '
        Me.TextBoxBaseRadius.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBaseRadius.Location = New System.Drawing.Point(100, 96)
        Me.TextBoxBaseRadius.Name = "TextBoxBaseRadius"
        Me.TextBoxBaseRadius.Size = New System.Drawing.Size(86, 21)
        Me.TextBoxBaseRadius.TabIndex = 147
        Me.TextBoxBaseRadius.Text = "235"
        Me.ToolTip1.SetToolTip(Me.TextBoxBaseRadius, "图纸中指定的与曲面位置对齐的半径，这个半径在平面上和曲面上是相同的")
        Me.TextBoxBaseRadius.WordWrap = False
        '
        'CheckBoxDrawTextToolAxis
        '
        Me.CheckBoxDrawTextToolAxis.AutoSize = True
        Me.CheckBoxDrawTextToolAxis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxDrawTextToolAxis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxDrawTextToolAxis.Location = New System.Drawing.Point(118, 94)
        Me.CheckBoxDrawTextToolAxis.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxDrawTextToolAxis.Name = "CheckBoxDrawTextToolAxis"
        Me.CheckBoxDrawTextToolAxis.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxDrawTextToolAxis.TabIndex = 144
        Me.CheckBoxDrawTextToolAxis.Text = "创建刀轴"
        Me.ToolTip1.SetToolTip(Me.CheckBoxDrawTextToolAxis, "重排到曲面时创建刀轴")
        Me.CheckBoxDrawTextToolAxis.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.ImageIndex = 0
        Me.Label8.ImageList = Me.ImageList1
        Me.Label8.Location = New System.Drawing.Point(108, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 20)
        Me.Label8.TabIndex = 154
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label8, "WCS零点位置视图")
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.ImageIndex = 1
        Me.Label11.ImageList = Me.ImageList1
        Me.Label11.Location = New System.Drawing.Point(82, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 20)
        Me.Label11.TabIndex = 155
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label11, "当前位置视图")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 12)
        Me.Label3.TabIndex = 129
        Me.Label3.Text = "新文字的ZC坐标"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelHilight
        '
        Me.LabelHilight.AutoSize = True
        Me.LabelHilight.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelHilight.Location = New System.Drawing.Point(98, 26)
        Me.LabelHilight.Name = "LabelHilight"
        Me.LabelHilight.Size = New System.Drawing.Size(29, 12)
        Me.LabelHilight.TabIndex = 134
        Me.LabelHilight.Text = "亮显"
        Me.LabelHilight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 135
        Me.Label4.Text = "图层"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbWorkLayer
        '
        Me.RdbWorkLayer.AutoSize = True
        Me.RdbWorkLayer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbWorkLayer.Location = New System.Drawing.Point(124, 70)
        Me.RdbWorkLayer.Name = "RdbWorkLayer"
        Me.RdbWorkLayer.Size = New System.Drawing.Size(58, 16)
        Me.RdbWorkLayer.TabIndex = 137
        Me.RdbWorkLayer.Text = "工作层"
        Me.RdbWorkLayer.UseVisualStyleBackColor = True
        '
        'RdbIniLayer
        '
        Me.RdbIniLayer.AutoSize = True
        Me.RdbIniLayer.Checked = True
        Me.RdbIniLayer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbIniLayer.Location = New System.Drawing.Point(44, 70)
        Me.RdbIniLayer.Name = "RdbIniLayer"
        Me.RdbIniLayer.Size = New System.Drawing.Size(70, 16)
        Me.RdbIniLayer.TabIndex = 138
        Me.RdbIniLayer.TabStop = True
        Me.RdbIniLayer.Text = "原始图层"
        Me.RdbIniLayer.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 141
        Me.Label6.Text = "线宽"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.Rdb_OneLine)
        Me.FlowLayoutPanel1.Controls.Add(Me.Rdb_multiLine)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 20)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(190, 16)
        Me.FlowLayoutPanel1.TabIndex = 143
        '
        'Rdb_OneLine
        '
        Me.Rdb_OneLine.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Rdb_OneLine.AutoSize = True
        Me.Rdb_OneLine.Checked = True
        Me.Rdb_OneLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_OneLine.Location = New System.Drawing.Point(0, 0)
        Me.Rdb_OneLine.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.Rdb_OneLine.Name = "Rdb_OneLine"
        Me.Rdb_OneLine.Size = New System.Drawing.Size(94, 16)
        Me.Rdb_OneLine.TabIndex = 138
        Me.Rdb_OneLine.TabStop = True
        Me.Rdb_OneLine.Text = "单行重新排布"
        Me.Rdb_OneLine.UseVisualStyleBackColor = True
        '
        'Rdb_multiLine
        '
        Me.Rdb_multiLine.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Rdb_multiLine.AutoSize = True
        Me.Rdb_multiLine.Enabled = False
        Me.Rdb_multiLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_multiLine.Location = New System.Drawing.Point(96, 0)
        Me.Rdb_multiLine.Margin = New System.Windows.Forms.Padding(0)
        Me.Rdb_multiLine.Name = "Rdb_multiLine"
        Me.Rdb_multiLine.Size = New System.Drawing.Size(94, 16)
        Me.Rdb_multiLine.TabIndex = 139
        Me.Rdb_multiLine.Text = "多行重新排布"
        Me.Rdb_multiLine.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(82, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 144
        Me.Label7.Text = "边框间隙"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Rdb_SpecifyRad
        '
        Me.Rdb_SpecifyRad.AutoSize = True
        Me.Rdb_SpecifyRad.Checked = True
        Me.Rdb_SpecifyRad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_SpecifyRad.Location = New System.Drawing.Point(4, 42)
        Me.Rdb_SpecifyRad.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.Rdb_SpecifyRad.Name = "Rdb_SpecifyRad"
        Me.Rdb_SpecifyRad.Size = New System.Drawing.Size(70, 16)
        Me.Rdb_SpecifyRad.TabIndex = 138
        Me.Rdb_SpecifyRad.TabStop = True
        Me.Rdb_SpecifyRad.Text = "指定半径"
        Me.Rdb_SpecifyRad.UseVisualStyleBackColor = True
        '
        'Rdb_AutoRad
        '
        Me.Rdb_AutoRad.AutoSize = True
        Me.Rdb_AutoRad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_AutoRad.Location = New System.Drawing.Point(4, 18)
        Me.Rdb_AutoRad.Margin = New System.Windows.Forms.Padding(0)
        Me.Rdb_AutoRad.Name = "Rdb_AutoRad"
        Me.Rdb_AutoRad.Size = New System.Drawing.Size(94, 16)
        Me.Rdb_AutoRad.TabIndex = 139
        Me.Rdb_AutoRad.Text = "自动获取半径"
        Me.Rdb_AutoRad.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.TextBoxStepLen)
        Me.GroupBox1.Controls.Add(Me.TextBoxLineTextSlantAngle)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(2, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(192, 116)
        Me.GroupBox1.TabIndex = 147
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "原始文字参数设置"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Enabled = False
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 147
        Me.Label1.Text = "行拆分距离"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(100, 88)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(86, 21)
        Me.TextBox1.TabIndex = 148
        Me.TextBox1.Text = "0.5"
        Me.TextBox1.WordWrap = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelSelectArcText)
        Me.GroupBox2.Controls.Add(Me.LabelPreViewSeparation)
        Me.GroupBox2.Controls.Add(Me.TextBoxClearnceDist)
        Me.GroupBox2.Controls.Add(Me.LabelAddText)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.LabelRemoveText)
        Me.GroupBox2.Controls.Add(Me.LabelHilight)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Location = New System.Drawing.Point(2, 236)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 80)
        Me.GroupBox2.TabIndex = 148
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "选择原始文字"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBoxDrawTextToolAxis)
        Me.GroupBox3.Controls.Add(Me.CheckBoxIniColor)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.CheckBoxUseNormalAngle)
        Me.GroupBox3.Controls.Add(Me.TextBoxLineWidth)
        Me.GroupBox3.Controls.Add(Me.TextBoxZC_Delat)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.RdbWorkLayer)
        Me.GroupBox3.Controls.Add(Me.RdbIniLayer)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox3.Location = New System.Drawing.Point(2, 514)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(192, 142)
        Me.GroupBox3.TabIndex = 149
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "新文字其他设置"
        '
        'CheckBoxIniColor
        '
        Me.CheckBoxIniColor.AutoSize = True
        Me.CheckBoxIniColor.Checked = True
        Me.CheckBoxIniColor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxIniColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxIniColor.Location = New System.Drawing.Point(4, 94)
        Me.CheckBoxIniColor.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxIniColor.Name = "CheckBoxIniColor"
        Me.CheckBoxIniColor.Size = New System.Drawing.Size(105, 16)
        Me.CheckBoxIniColor.TabIndex = 143
        Me.CheckBoxIniColor.Text = "重排后颜色不变"
        Me.CheckBoxIniColor.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBoxAutoRad)
        Me.GroupBox4.Controls.Add(Me.Rdb_AutoRad)
        Me.GroupBox4.Controls.Add(Me.Rdb_SpecifyRad)
        Me.GroupBox4.Controls.Add(Me.TextBoxRadius)
        Me.GroupBox4.Controls.Add(Me.LabelSelectRadPt)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox4.Location = New System.Drawing.Point(2, 158)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(192, 70)
        Me.GroupBox4.TabIndex = 150
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "原始文字排布半径"
        '
        'TextBoxAutoRad
        '
        Me.TextBoxAutoRad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAutoRad.Location = New System.Drawing.Point(104, 18)
        Me.TextBoxAutoRad.Name = "TextBoxAutoRad"
        Me.TextBoxAutoRad.ReadOnly = True
        Me.TextBoxAutoRad.Size = New System.Drawing.Size(82, 21)
        Me.TextBoxAutoRad.TabIndex = 140
        Me.TextBoxAutoRad.Text = "235"
        Me.TextBoxAutoRad.WordWrap = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TextBoxBaseRadius)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.RdbRadToBase)
        Me.GroupBox5.Controls.Add(Me.RdbRadSameAsIni)
        Me.GroupBox5.Controls.Add(Me.RdbSpecifyNewRad)
        Me.GroupBox5.Controls.Add(Me.TextBoxNewRad)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox5.Location = New System.Drawing.Point(2, 324)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(192, 126)
        Me.GroupBox5.TabIndex = 151
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "重排后新文字的排布半径"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 146
        Me.Label10.Text = "基准半径"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxNewRad
        '
        Me.TextBoxNewRad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxNewRad.Location = New System.Drawing.Point(100, 44)
        Me.TextBoxNewRad.Name = "TextBoxNewRad"
        Me.TextBoxNewRad.Size = New System.Drawing.Size(86, 21)
        Me.TextBoxNewRad.TabIndex = 73
        Me.TextBoxNewRad.Text = "235"
        Me.TextBoxNewRad.WordWrap = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Rdb_LocateRight)
        Me.GroupBox6.Controls.Add(Me.Rdb_LocateMid)
        Me.GroupBox6.Controls.Add(Me.Rdb_LocateLeft)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox6.Location = New System.Drawing.Point(2, 460)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(192, 46)
        Me.GroupBox6.TabIndex = 152
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "新文字与原文字的对齐方式"
        '
        'BtnArcTextToLine
        '
        Me.BtnArcTextToLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnArcTextToLine.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnArcTextToLine.ImageIndex = 0
        Me.BtnArcTextToLine.Location = New System.Drawing.Point(4, 688)
        Me.BtnArcTextToLine.Name = "BtnArcTextToLine"
        Me.BtnArcTextToLine.Size = New System.Drawing.Size(86, 24)
        Me.BtnArcTextToLine.TabIndex = 153
        Me.BtnArcTextToLine.Text = "更新-到直线"
        Me.BtnArcTextToLine.UseVisualStyleBackColor = True
        '
        'FormSeparateArcCurveText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(196, 713)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.BtnArcTextToLine)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.LabelMessage)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LabelSetWorkViewToNow)
        Me.Controls.Add(Me.BtnRepositionArcText)
        Me.Controls.Add(Me.LabelSelectExistSeparationText)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnResetArcText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSeparateArcCurveText"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "重新排布非参数圆弧文字"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageListSelect As System.Windows.Forms.ImageList
    Friend WithEvents BtnResetArcText As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBoxStepLen As System.Windows.Forms.TextBox
    Friend WithEvents LabelMessage As System.Windows.Forms.Label
    Friend WithEvents TextBoxRadius As System.Windows.Forms.TextBox
    Friend WithEvents LabelSelectRadPt As System.Windows.Forms.Label
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBoxUseNormalAngle As System.Windows.Forms.CheckBox
    Friend WithEvents LabelPreViewSeparation As System.Windows.Forms.Label
    Friend WithEvents LabelSelectExistSeparationText As System.Windows.Forms.Label
    Friend WithEvents BtnRepositionArcText As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLineTextSlantAngle As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxZC_Delat As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelAddText As System.Windows.Forms.Label
    Friend WithEvents LabelRemoveText As System.Windows.Forms.Label
    Friend WithEvents LabelSelectArcText As System.Windows.Forms.Label
    Friend WithEvents LabelHilight As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RdbWorkLayer As System.Windows.Forms.RadioButton
    Friend WithEvents RdbIniLayer As System.Windows.Forms.RadioButton
    Friend WithEvents LabelSetWorkViewToNow As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLineWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Rdb_OneLine As System.Windows.Forms.RadioButton
    Friend WithEvents Rdb_multiLine As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxClearnceDist As System.Windows.Forms.TextBox
    Friend WithEvents Rdb_SpecifyRad As System.Windows.Forms.RadioButton
    Friend WithEvents Rdb_AutoRad As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RdbRadSameAsIni As System.Windows.Forms.RadioButton
    Friend WithEvents RdbSpecifyNewRad As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxNewRad As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxIniColor As System.Windows.Forms.CheckBox
    Friend WithEvents Rdb_LocateRight As System.Windows.Forms.RadioButton
    Friend WithEvents Rdb_LocateLeft As System.Windows.Forms.RadioButton
    Friend WithEvents Rdb_LocateMid As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxAutoRad As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBaseRadius As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents RdbRadToBase As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxDrawTextToolAxis As System.Windows.Forms.CheckBox
    Friend WithEvents BtnArcTextToLine As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
