Partial Class FormCharFillCurve
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCharFillCurve))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelSpliter_5 = New System.Windows.Forms.Label()
        Me.LabelSpliter_4 = New System.Windows.Forms.Label()
        Me.LabelSpliter_3 = New System.Windows.Forms.Label()
        Me.LabelSpliter_2 = New System.Windows.Forms.Label()
        Me.LabelSpliter_1 = New System.Windows.Forms.Label()
        Me.LabelSelectUseCurve = New System.Windows.Forms.Label()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelStart_End = New System.Windows.Forms.Label()
        Me.LabelDistRem = New System.Windows.Forms.Label()
        Me.TextBoxStart_EndAngle = New System.Windows.Forms.TextBox()
        Me.CheckBoxUserCurveIniColor = New System.Windows.Forms.CheckBox()
        Me.CheckBoxFixedUserCurve = New System.Windows.Forms.CheckBox()
        Me.CheckBoxBakToLayer = New System.Windows.Forms.CheckBox()
        Me.CheckBoxShowExistCurve = New System.Windows.Forms.CheckBox()
        Me.TextBoxLayerForExistCurve = New System.Windows.Forms.TextBox()
        Me.BtnSelectExistCurve = New System.Windows.Forms.Button()
        Me.RdbSelectExitCurve = New System.Windows.Forms.RadioButton()
        Me.CheckBoxHilight = New System.Windows.Forms.CheckBox()
        Me.RdbUserDefine = New System.Windows.Forms.RadioButton()
        Me.RdBLine = New System.Windows.Forms.RadioButton()
        Me.RdbCircle = New System.Windows.Forms.RadioButton()
        Me.RdbRadLine = New System.Windows.Forms.RadioButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ComboBox_DistLocation = New System.Windows.Forms.ComboBox()
        Me.LabelExtend = New System.Windows.Forms.Label()
        Me.TextBox_CurveExtendValue = New System.Windows.Forms.TextBox()
        Me.LabelChar1 = New System.Windows.Forms.Label()
        Me.TextBox_DistDelat = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox_Angle = New System.Windows.Forms.TextBox()
        Me.LabelDistOrAngleValue = New System.Windows.Forms.Label()
        Me.TextBox_UnitDist = New System.Windows.Forms.TextBox()
        Me.LabelSelectCenPoint = New System.Windows.Forms.Label()
        Me.TextBox_Z = New System.Windows.Forms.TextBox()
        Me.TextBox_Y = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_X = New System.Windows.Forms.TextBox()
        Me.RdbLineText = New System.Windows.Forms.RadioButton()
        Me.RdbArcText = New System.Windows.Forms.RadioButton()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnSelectCurve = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnAddCurve = New System.Windows.Forms.Button()
        Me.BtnRemoveCurve = New System.Windows.Forms.Button()
        Me.BtnUpdate = New System.Windows.Forms.Button()
        Me.BtnAddTextCurve = New System.Windows.Forms.Button()
        Me.BtnSelectTextCurve = New System.Windows.Forms.Button()
        Me.BtnRemoveTextCurve = New System.Windows.Forms.Button()
        Me.LabelAngleDelat = New System.Windows.Forms.Label()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.RdbWholeCircleFill = New System.Windows.Forms.RadioButton()
        Me.ChkPrev = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxStartAngle = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxAreaWidthDelat = New System.Windows.Forms.TextBox()
        Me.TextBoxEndAngle = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxFillDistRad = New System.Windows.Forms.TextBox()
        Me.TextBox_UnitAngle = New System.Windows.Forms.TextBox()
        Me.TextBox_AngleDelat = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ChkPrveTextCurve = New System.Windows.Forms.CheckBox()
        Me.Btn_ReSelect = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelSpliter_5)
        Me.GroupBox3.Controls.Add(Me.LabelSpliter_4)
        Me.GroupBox3.Controls.Add(Me.LabelSpliter_3)
        Me.GroupBox3.Controls.Add(Me.LabelSpliter_2)
        Me.GroupBox3.Controls.Add(Me.LabelSpliter_1)
        Me.GroupBox3.Controls.Add(Me.LabelSelectUseCurve)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.LabelStart_End)
        Me.GroupBox3.Controls.Add(Me.LabelDistRem)
        Me.GroupBox3.Controls.Add(Me.TextBoxStart_EndAngle)
        Me.GroupBox3.Controls.Add(Me.CheckBoxUserCurveIniColor)
        Me.GroupBox3.Controls.Add(Me.CheckBoxFixedUserCurve)
        Me.GroupBox3.Controls.Add(Me.CheckBoxBakToLayer)
        Me.GroupBox3.Controls.Add(Me.CheckBoxShowExistCurve)
        Me.GroupBox3.Controls.Add(Me.TextBoxLayerForExistCurve)
        Me.GroupBox3.Controls.Add(Me.BtnSelectExistCurve)
        Me.GroupBox3.Controls.Add(Me.RdbSelectExitCurve)
        Me.GroupBox3.Controls.Add(Me.CheckBoxHilight)
        Me.GroupBox3.Controls.Add(Me.RdbUserDefine)
        Me.GroupBox3.Controls.Add(Me.RdBLine)
        Me.GroupBox3.Controls.Add(Me.RdbCircle)
        Me.GroupBox3.Controls.Add(Me.RdbRadLine)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox3.Location = New System.Drawing.Point(230, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(222, 266)
        Me.GroupBox3.TabIndex = 127
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "填充线类型"
        '
        'LabelSpliter_5
        '
        Me.LabelSpliter_5.BackColor = System.Drawing.SystemColors.WindowText
        Me.LabelSpliter_5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSpliter_5.Location = New System.Drawing.Point(8, 228)
        Me.LabelSpliter_5.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelSpliter_5.Name = "LabelSpliter_5"
        Me.LabelSpliter_5.Size = New System.Drawing.Size(206, 1)
        Me.LabelSpliter_5.TabIndex = 160
        Me.LabelSpliter_5.Text = "填充角度"
        Me.LabelSpliter_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelSpliter_4
        '
        Me.LabelSpliter_4.BackColor = System.Drawing.SystemColors.WindowText
        Me.LabelSpliter_4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSpliter_4.Location = New System.Drawing.Point(8, 170)
        Me.LabelSpliter_4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelSpliter_4.Name = "LabelSpliter_4"
        Me.LabelSpliter_4.Size = New System.Drawing.Size(206, 1)
        Me.LabelSpliter_4.TabIndex = 159
        Me.LabelSpliter_4.Text = "填充角度"
        Me.LabelSpliter_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelSpliter_3
        '
        Me.LabelSpliter_3.BackColor = System.Drawing.SystemColors.WindowText
        Me.LabelSpliter_3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSpliter_3.Location = New System.Drawing.Point(8, 90)
        Me.LabelSpliter_3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelSpliter_3.Name = "LabelSpliter_3"
        Me.LabelSpliter_3.Size = New System.Drawing.Size(206, 1)
        Me.LabelSpliter_3.TabIndex = 158
        Me.LabelSpliter_3.Text = "填充角度"
        Me.LabelSpliter_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelSpliter_2
        '
        Me.LabelSpliter_2.BackColor = System.Drawing.SystemColors.WindowText
        Me.LabelSpliter_2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSpliter_2.Location = New System.Drawing.Point(8, 64)
        Me.LabelSpliter_2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelSpliter_2.Name = "LabelSpliter_2"
        Me.LabelSpliter_2.Size = New System.Drawing.Size(206, 1)
        Me.LabelSpliter_2.TabIndex = 157
        Me.LabelSpliter_2.Text = "填充角度"
        Me.LabelSpliter_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelSpliter_1
        '
        Me.LabelSpliter_1.BackColor = System.Drawing.SystemColors.WindowText
        Me.LabelSpliter_1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSpliter_1.Location = New System.Drawing.Point(8, 38)
        Me.LabelSpliter_1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelSpliter_1.Name = "LabelSpliter_1"
        Me.LabelSpliter_1.Size = New System.Drawing.Size(206, 1)
        Me.LabelSpliter_1.TabIndex = 156
        Me.LabelSpliter_1.Text = "填充角度"
        Me.LabelSpliter_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelSelectUseCurve
        '
        Me.LabelSelectUseCurve.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectUseCurve.ImageIndex = 6
        Me.LabelSelectUseCurve.ImageList = Me.ImageList2
        Me.LabelSelectUseCurve.Location = New System.Drawing.Point(6, 118)
        Me.LabelSelectUseCurve.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelSelectUseCurve.Name = "LabelSelectUseCurve"
        Me.LabelSelectUseCurve.Size = New System.Drawing.Size(20, 20)
        Me.LabelSelectUseCurve.TabIndex = 155
        Me.LabelSelectUseCurve.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.White
        Me.ImageList2.Images.SetKeyName(0, "PickUp_Boundary.png")
        Me.ImageList2.Images.SetKeyName(1, "PickUp_Boundary_1.png")
        Me.ImageList2.Images.SetKeyName(2, "PickUp_Boundary_2.png")
        Me.ImageList2.Images.SetKeyName(3, "PickUp_UpDate.png")
        Me.ImageList2.Images.SetKeyName(4, "PickUp_UpDate_1.png")
        Me.ImageList2.Images.SetKeyName(5, "PickUp_UpDate_2.png")
        Me.ImageList2.Images.SetKeyName(6, "User_curve.bmp")
        Me.ImageList2.Images.SetKeyName(7, "PickUpTemplate2.png")
        Me.ImageList2.Images.SetKeyName(8, "删除活字块程序.png")
        Me.ImageList2.Images.SetKeyName(9, "PickUpTemplate3.png")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(64, 148)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 150
        Me.Label4.Text = "计算"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label4, "自动计算的角度，可能不准确，请手工修正")
        '
        'LabelStart_End
        '
        Me.LabelStart_End.AutoSize = True
        Me.LabelStart_End.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelStart_End.Location = New System.Drawing.Point(6, 148)
        Me.LabelStart_End.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelStart_End.Name = "LabelStart_End"
        Me.LabelStart_End.Size = New System.Drawing.Size(53, 12)
        Me.LabelStart_End.TabIndex = 149
        Me.LabelStart_End.Text = "填充角度"
        Me.LabelStart_End.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDistRem
        '
        Me.LabelDistRem.AutoSize = True
        Me.LabelDistRem.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDistRem.Location = New System.Drawing.Point(186, 122)
        Me.LabelDistRem.Name = "LabelDistRem"
        Me.LabelDistRem.Size = New System.Drawing.Size(29, 12)
        Me.LabelDistRem.TabIndex = 154
        Me.LabelDistRem.Text = "注意"
        Me.LabelDistRem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxStart_EndAngle
        '
        Me.TextBoxStart_EndAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStart_EndAngle.Location = New System.Drawing.Point(98, 146)
        Me.TextBoxStart_EndAngle.Name = "TextBoxStart_EndAngle"
        Me.TextBoxStart_EndAngle.Size = New System.Drawing.Size(120, 21)
        Me.TextBoxStart_EndAngle.TabIndex = 148
        Me.TextBoxStart_EndAngle.Text = "30"
        '
        'CheckBoxUserCurveIniColor
        '
        Me.CheckBoxUserCurveIniColor.AutoSize = True
        Me.CheckBoxUserCurveIniColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxUserCurveIniColor.Location = New System.Drawing.Point(4, 240)
        Me.CheckBoxUserCurveIniColor.Name = "CheckBoxUserCurveIniColor"
        Me.CheckBoxUserCurveIniColor.Size = New System.Drawing.Size(201, 16)
        Me.CheckBoxUserCurveIniColor.TabIndex = 154
        Me.CheckBoxUserCurveIniColor.Text = "任意曲线以及排好的曲线颜色不变"
        Me.CheckBoxUserCurveIniColor.UseVisualStyleBackColor = True
        '
        'CheckBoxFixedUserCurve
        '
        Me.CheckBoxFixedUserCurve.AutoSize = True
        Me.CheckBoxFixedUserCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxFixedUserCurve.Location = New System.Drawing.Point(88, 120)
        Me.CheckBoxFixedUserCurve.Name = "CheckBoxFixedUserCurve"
        Me.CheckBoxFixedUserCurve.Size = New System.Drawing.Size(93, 16)
        Me.CheckBoxFixedUserCurve.TabIndex = 153
        Me.CheckBoxFixedUserCurve.Text = "原始曲线不动"
        Me.CheckBoxFixedUserCurve.UseVisualStyleBackColor = True
        '
        'CheckBoxBakToLayer
        '
        Me.CheckBoxBakToLayer.AutoSize = True
        Me.CheckBoxBakToLayer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxBakToLayer.Location = New System.Drawing.Point(88, 204)
        Me.CheckBoxBakToLayer.Name = "CheckBoxBakToLayer"
        Me.CheckBoxBakToLayer.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxBakToLayer.TabIndex = 152
        Me.CheckBoxBakToLayer.Text = "备份到层"
        Me.ToolTip1.SetToolTip(Me.CheckBoxBakToLayer, "本设置无记忆，需每次手工打开。打开后，备份一次，自动关闭。")
        Me.CheckBoxBakToLayer.UseVisualStyleBackColor = True
        '
        'CheckBoxShowExistCurve
        '
        Me.CheckBoxShowExistCurve.AutoSize = True
        Me.CheckBoxShowExistCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowExistCurve.Location = New System.Drawing.Point(38, 204)
        Me.CheckBoxShowExistCurve.Name = "CheckBoxShowExistCurve"
        Me.CheckBoxShowExistCurve.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxShowExistCurve.TabIndex = 151
        Me.CheckBoxShowExistCurve.Text = "亮显"
        Me.CheckBoxShowExistCurve.UseVisualStyleBackColor = True
        '
        'TextBoxLayerForExistCurve
        '
        Me.TextBoxLayerForExistCurve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLayerForExistCurve.Location = New System.Drawing.Point(162, 204)
        Me.TextBoxLayerForExistCurve.Name = "TextBoxLayerForExistCurve"
        Me.TextBoxLayerForExistCurve.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxLayerForExistCurve.TabIndex = 149
        Me.TextBoxLayerForExistCurve.Text = "254"
        '
        'BtnSelectExistCurve
        '
        Me.BtnSelectExistCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectExistCurve.Image = My.Resources.Resources.POINT_fill
        Me.BtnSelectExistCurve.Location = New System.Drawing.Point(6, 200)
        Me.BtnSelectExistCurve.Name = "BtnSelectExistCurve"
        Me.BtnSelectExistCurve.Size = New System.Drawing.Size(24, 24)
        Me.BtnSelectExistCurve.TabIndex = 148
        Me.ToolTip1.SetToolTip(Me.BtnSelectExistCurve, "选择现有填充图案")
        Me.BtnSelectExistCurve.UseVisualStyleBackColor = True
        '
        'RdbSelectExitCurve
        '
        Me.RdbSelectExitCurve.AutoSize = True
        Me.RdbSelectExitCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbSelectExitCurve.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbSelectExitCurve.Location = New System.Drawing.Point(4, 176)
        Me.RdbSelectExitCurve.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdbSelectExitCurve.Name = "RdbSelectExitCurve"
        Me.RdbSelectExitCurve.Size = New System.Drawing.Size(178, 16)
        Me.RdbSelectExitCurve.TabIndex = 146
        Me.RdbSelectExitCurve.Text = "选择已排好的曲线(完全无参)"
        Me.RdbSelectExitCurve.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.RdbSelectExitCurve.UseVisualStyleBackColor = True
        '
        'CheckBoxHilight
        '
        Me.CheckBoxHilight.AutoSize = True
        Me.CheckBoxHilight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxHilight.Location = New System.Drawing.Point(38, 120)
        Me.CheckBoxHilight.Name = "CheckBoxHilight"
        Me.CheckBoxHilight.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxHilight.TabIndex = 145
        Me.CheckBoxHilight.Text = "亮显"
        Me.CheckBoxHilight.UseVisualStyleBackColor = True
        '
        'RdbUserDefine
        '
        Me.RdbUserDefine.AutoSize = True
        Me.RdbUserDefine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbUserDefine.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbUserDefine.Location = New System.Drawing.Point(4, 96)
        Me.RdbUserDefine.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdbUserDefine.Name = "RdbUserDefine"
        Me.RdbUserDefine.Size = New System.Drawing.Size(196, 16)
        Me.RdbUserDefine.TabIndex = 21
        Me.RdbUserDefine.Text = "任意曲线 - 手工选择，自动阵列"
        Me.RdbUserDefine.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.RdbUserDefine.UseVisualStyleBackColor = True
        '
        'RdBLine
        '
        Me.RdBLine.AutoSize = True
        Me.RdBLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBLine.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdBLine.Location = New System.Drawing.Point(4, 18)
        Me.RdBLine.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdBLine.Name = "RdBLine"
        Me.RdBLine.Size = New System.Drawing.Size(124, 16)
        Me.RdBLine.TabIndex = 14
        Me.RdBLine.Text = "平行线 - 自动创建"
        Me.RdBLine.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.RdBLine.UseVisualStyleBackColor = True
        '
        'RdbCircle
        '
        Me.RdbCircle.AutoSize = True
        Me.RdbCircle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbCircle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbCircle.Location = New System.Drawing.Point(4, 44)
        Me.RdbCircle.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdbCircle.Name = "RdbCircle"
        Me.RdbCircle.Size = New System.Drawing.Size(124, 16)
        Me.RdbCircle.TabIndex = 19
        Me.RdbCircle.Text = "同心圆 - 自动创建"
        Me.RdbCircle.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.RdbCircle.UseVisualStyleBackColor = True
        '
        'RdbRadLine
        '
        Me.RdbRadLine.AutoSize = True
        Me.RdbRadLine.Checked = True
        Me.RdbRadLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbRadLine.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbRadLine.Location = New System.Drawing.Point(4, 70)
        Me.RdbRadLine.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdbRadLine.Name = "RdbRadLine"
        Me.RdbRadLine.Size = New System.Drawing.Size(124, 16)
        Me.RdbRadLine.TabIndex = 20
        Me.RdbRadLine.TabStop = True
        Me.RdbRadLine.Text = "径向线 - 自动创建"
        Me.RdbRadLine.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.RdbRadLine.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "POINT_curve.bmp")
        Me.ImageList1.Images.SetKeyName(1, "POINT_curve_Add.bmp")
        Me.ImageList1.Images.SetKeyName(2, "POINT_curve_Remove.bmp")
        Me.ImageList1.Images.SetKeyName(3, "User_curve.bmp")
        '
        'ComboBox_DistLocation
        '
        Me.ComboBox_DistLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DistLocation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_DistLocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox_DistLocation.FormattingEnabled = True
        Me.ComboBox_DistLocation.Items.AddRange(New Object() {"中径间距", "内径间距", "外径间距", "指定半径"})
        Me.ComboBox_DistLocation.Location = New System.Drawing.Point(62, 70)
        Me.ComboBox_DistLocation.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox_DistLocation.Name = "ComboBox_DistLocation"
        Me.ComboBox_DistLocation.Size = New System.Drawing.Size(154, 20)
        Me.ComboBox_DistLocation.TabIndex = 147
        '
        'LabelExtend
        '
        Me.LabelExtend.AutoSize = True
        Me.LabelExtend.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelExtend.Location = New System.Drawing.Point(123, 44)
        Me.LabelExtend.Name = "LabelExtend"
        Me.LabelExtend.Size = New System.Drawing.Size(41, 12)
        Me.LabelExtend.TabIndex = 138
        Me.LabelExtend.Text = "延伸量"
        Me.LabelExtend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_CurveExtendValue
        '
        Me.TextBox_CurveExtendValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CurveExtendValue.Location = New System.Drawing.Point(170, 42)
        Me.TextBox_CurveExtendValue.Name = "TextBox_CurveExtendValue"
        Me.TextBox_CurveExtendValue.Size = New System.Drawing.Size(48, 21)
        Me.TextBox_CurveExtendValue.TabIndex = 139
        Me.TextBox_CurveExtendValue.Text = "0"
        '
        'LabelChar1
        '
        Me.LabelChar1.AutoSize = True
        Me.LabelChar1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelChar1.Location = New System.Drawing.Point(90, 20)
        Me.LabelChar1.Name = "LabelChar1"
        Me.LabelChar1.Size = New System.Drawing.Size(53, 12)
        Me.LabelChar1.TabIndex = 8
        Me.LabelChar1.Text = "距离偏移"
        Me.LabelChar1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_DistDelat
        '
        Me.TextBox_DistDelat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_DistDelat.Location = New System.Drawing.Point(170, 18)
        Me.TextBox_DistDelat.Name = "TextBox_DistDelat"
        Me.TextBox_DistDelat.Size = New System.Drawing.Size(48, 21)
        Me.TextBox_DistDelat.TabIndex = 9
        Me.TextBox_DistDelat.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(2, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "斜度"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Angle
        '
        Me.TextBox_Angle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Angle.Location = New System.Drawing.Point(36, 18)
        Me.TextBox_Angle.Name = "TextBox_Angle"
        Me.TextBox_Angle.Size = New System.Drawing.Size(44, 21)
        Me.TextBox_Angle.TabIndex = 16
        Me.TextBox_Angle.Text = "45"
        '
        'LabelDistOrAngleValue
        '
        Me.LabelDistOrAngleValue.AutoSize = True
        Me.LabelDistOrAngleValue.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDistOrAngleValue.Location = New System.Drawing.Point(2, 44)
        Me.LabelDistOrAngleValue.Name = "LabelDistOrAngleValue"
        Me.LabelDistOrAngleValue.Size = New System.Drawing.Size(53, 12)
        Me.LabelDistOrAngleValue.TabIndex = 17
        Me.LabelDistOrAngleValue.Text = "间隔距离"
        Me.LabelDistOrAngleValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_UnitDist
        '
        Me.TextBox_UnitDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_UnitDist.Location = New System.Drawing.Point(62, 42)
        Me.TextBox_UnitDist.Name = "TextBox_UnitDist"
        Me.TextBox_UnitDist.Size = New System.Drawing.Size(44, 21)
        Me.TextBox_UnitDist.TabIndex = 18
        Me.TextBox_UnitDist.Text = "1"
        '
        'LabelSelectCenPoint
        '
        Me.LabelSelectCenPoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSelectCenPoint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelSelectCenPoint.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectCenPoint.Location = New System.Drawing.Point(128, 48)
        Me.LabelSelectCenPoint.Name = "LabelSelectCenPoint"
        Me.LabelSelectCenPoint.Size = New System.Drawing.Size(20, 20)
        Me.LabelSelectCenPoint.TabIndex = 137
        Me.LabelSelectCenPoint.Text = "*"
        Me.LabelSelectCenPoint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSelectCenPoint, "拾取排列中心点")
        '
        'TextBox_Z
        '
        Me.TextBox_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Z.Location = New System.Drawing.Point(148, 72)
        Me.TextBox_Z.Name = "TextBox_Z"
        Me.TextBox_Z.Size = New System.Drawing.Size(68, 21)
        Me.TextBox_Z.TabIndex = 133
        Me.TextBox_Z.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBox_Z, "排列中心点的WCS坐标Z")
        '
        'TextBox_Y
        '
        Me.TextBox_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Y.Location = New System.Drawing.Point(76, 72)
        Me.TextBox_Y.Name = "TextBox_Y"
        Me.TextBox_Y.Size = New System.Drawing.Size(68, 21)
        Me.TextBox_Y.TabIndex = 132
        Me.TextBox_Y.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBox_Y, "排列中心点的WCS坐标Y")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 12)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "排列中心点坐标(WCS)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_X
        '
        Me.TextBox_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_X.Location = New System.Drawing.Point(4, 72)
        Me.TextBox_X.Name = "TextBox_X"
        Me.TextBox_X.Size = New System.Drawing.Size(68, 21)
        Me.TextBox_X.TabIndex = 131
        Me.TextBox_X.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBox_X, "排列中心点的WCS坐标X")
        '
        'RdbLineText
        '
        Me.RdbLineText.AutoSize = True
        Me.RdbLineText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbLineText.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbLineText.Location = New System.Drawing.Point(60, 20)
        Me.RdbLineText.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdbLineText.Name = "RdbLineText"
        Me.RdbLineText.Size = New System.Drawing.Size(70, 16)
        Me.RdbLineText.TabIndex = 128
        Me.RdbLineText.Text = "整体平移"
        Me.RdbLineText.UseVisualStyleBackColor = True
        '
        'RdbArcText
        '
        Me.RdbArcText.AutoSize = True
        Me.RdbArcText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbArcText.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbArcText.Location = New System.Drawing.Point(2, 20)
        Me.RdbArcText.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdbArcText.Name = "RdbArcText"
        Me.RdbArcText.Size = New System.Drawing.Size(46, 16)
        Me.RdbArcText.TabIndex = 129
        Me.RdbArcText.Text = "单字"
        Me.ToolTip1.SetToolTip(Me.RdbArcText, "圆弧排布，单字内部平移排布")
        Me.RdbArcText.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExit.Location = New System.Drawing.Point(404, 400)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(44, 24)
        Me.BtnExit.TabIndex = 135
        Me.BtnExit.Text = "返回"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnOk.Location = New System.Drawing.Point(356, 400)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(44, 24)
        Me.BtnOk.TabIndex = 139
        Me.BtnOk.Text = "更新"
        Me.ToolTip1.SetToolTip(Me.BtnOk, "更新装饰线")
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnSelectCurve
        '
        Me.BtnSelectCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectCurve.ImageIndex = 0
        Me.BtnSelectCurve.ImageList = Me.ImageList2
        Me.BtnSelectCurve.Location = New System.Drawing.Point(4, 18)
        Me.BtnSelectCurve.Name = "BtnSelectCurve"
        Me.BtnSelectCurve.Size = New System.Drawing.Size(24, 24)
        Me.BtnSelectCurve.TabIndex = 136
        Me.ToolTip1.SetToolTip(Me.BtnSelectCurve, "选择封闭轮廓曲线 - 全新选择")
        Me.BtnSelectCurve.UseVisualStyleBackColor = True
        '
        'BtnDelete
        '
        Me.BtnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDelete.ImageIndex = 8
        Me.BtnDelete.ImageList = Me.ImageList2
        Me.BtnDelete.Location = New System.Drawing.Point(290, 400)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(26, 24)
        Me.BtnDelete.TabIndex = 140
        Me.ToolTip1.SetToolTip(Me.BtnDelete, "删除填充图案")
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'BtnAddCurve
        '
        Me.BtnAddCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddCurve.ImageIndex = 1
        Me.BtnAddCurve.ImageList = Me.ImageList2
        Me.BtnAddCurve.Location = New System.Drawing.Point(164, 18)
        Me.BtnAddCurve.Name = "BtnAddCurve"
        Me.BtnAddCurve.Size = New System.Drawing.Size(24, 24)
        Me.BtnAddCurve.TabIndex = 142
        Me.ToolTip1.SetToolTip(Me.BtnAddCurve, "添加封闭轮廓曲线")
        Me.BtnAddCurve.UseVisualStyleBackColor = True
        '
        'BtnRemoveCurve
        '
        Me.BtnRemoveCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRemoveCurve.ImageIndex = 2
        Me.BtnRemoveCurve.ImageList = Me.ImageList2
        Me.BtnRemoveCurve.Location = New System.Drawing.Point(192, 18)
        Me.BtnRemoveCurve.Name = "BtnRemoveCurve"
        Me.BtnRemoveCurve.Size = New System.Drawing.Size(24, 24)
        Me.BtnRemoveCurve.TabIndex = 143
        Me.ToolTip1.SetToolTip(Me.BtnRemoveCurve, "移除封闭轮廓曲线")
        Me.BtnRemoveCurve.UseVisualStyleBackColor = True
        '
        'BtnUpdate
        '
        Me.BtnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUpdate.ImageIndex = 9
        Me.BtnUpdate.ImageList = Me.ImageList2
        Me.BtnUpdate.Location = New System.Drawing.Point(322, 400)
        Me.BtnUpdate.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnUpdate.Name = "BtnUpdate"
        Me.BtnUpdate.Size = New System.Drawing.Size(30, 24)
        Me.BtnUpdate.TabIndex = 147
        Me.ToolTip1.SetToolTip(Me.BtnUpdate, "选择现有填充图案")
        Me.BtnUpdate.UseVisualStyleBackColor = True
        '
        'BtnAddTextCurve
        '
        Me.BtnAddTextCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddTextCurve.ImageIndex = 4
        Me.BtnAddTextCurve.ImageList = Me.ImageList2
        Me.BtnAddTextCurve.Location = New System.Drawing.Point(164, 18)
        Me.BtnAddTextCurve.Name = "BtnAddTextCurve"
        Me.BtnAddTextCurve.Size = New System.Drawing.Size(24, 24)
        Me.BtnAddTextCurve.TabIndex = 142
        Me.ToolTip1.SetToolTip(Me.BtnAddTextCurve, "添加字体封闭轮廓曲线 - 与字体关联")
        Me.BtnAddTextCurve.UseVisualStyleBackColor = True
        '
        'BtnSelectTextCurve
        '
        Me.BtnSelectTextCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectTextCurve.ImageIndex = 3
        Me.BtnSelectTextCurve.ImageList = Me.ImageList2
        Me.BtnSelectTextCurve.Location = New System.Drawing.Point(4, 18)
        Me.BtnSelectTextCurve.Name = "BtnSelectTextCurve"
        Me.BtnSelectTextCurve.Size = New System.Drawing.Size(24, 24)
        Me.BtnSelectTextCurve.TabIndex = 136
        Me.ToolTip1.SetToolTip(Me.BtnSelectTextCurve, "选择字体封闭轮廓曲线 - 与字体关联")
        Me.BtnSelectTextCurve.UseVisualStyleBackColor = True
        '
        'BtnRemoveTextCurve
        '
        Me.BtnRemoveTextCurve.Enabled = False
        Me.BtnRemoveTextCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRemoveTextCurve.ImageIndex = 5
        Me.BtnRemoveTextCurve.ImageList = Me.ImageList2
        Me.BtnRemoveTextCurve.Location = New System.Drawing.Point(192, 18)
        Me.BtnRemoveTextCurve.Name = "BtnRemoveTextCurve"
        Me.BtnRemoveTextCurve.Size = New System.Drawing.Size(24, 24)
        Me.BtnRemoveTextCurve.TabIndex = 143
        Me.ToolTip1.SetToolTip(Me.BtnRemoveTextCurve, "移除封闭轮廓曲线")
        Me.BtnRemoveTextCurve.UseVisualStyleBackColor = True
        '
        'LabelAngleDelat
        '
        Me.LabelAngleDelat.AutoSize = True
        Me.LabelAngleDelat.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAngleDelat.Location = New System.Drawing.Point(148, 20)
        Me.LabelAngleDelat.Name = "LabelAngleDelat"
        Me.LabelAngleDelat.Size = New System.Drawing.Size(17, 12)
        Me.LabelAngleDelat.TabIndex = 155
        Me.LabelAngleDelat.Text = "**"
        Me.LabelAngleDelat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelAngleDelat, "捕捉两点，确定角度偏移量。角度确定后立即刷新填充")
        '
        'BtnPreview
        '
        Me.BtnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPreview.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnPreview.Location = New System.Drawing.Point(290, 344)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(92, 22)
        Me.BtnPreview.TabIndex = 146
        Me.BtnPreview.Text = "预览填充边界"
        Me.BtnPreview.UseVisualStyleBackColor = True
        '
        'RdbWholeCircleFill
        '
        Me.RdbWholeCircleFill.AutoSize = True
        Me.RdbWholeCircleFill.Checked = True
        Me.RdbWholeCircleFill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbWholeCircleFill.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbWholeCircleFill.Location = New System.Drawing.Point(144, 20)
        Me.RdbWholeCircleFill.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdbWholeCircleFill.Name = "RdbWholeCircleFill"
        Me.RdbWholeCircleFill.Size = New System.Drawing.Size(70, 16)
        Me.RdbWholeCircleFill.TabIndex = 141
        Me.RdbWholeCircleFill.TabStop = True
        Me.RdbWholeCircleFill.Text = "圆弧阵列"
        Me.RdbWholeCircleFill.UseVisualStyleBackColor = True
        '
        'ChkPrev
        '
        Me.ChkPrev.AutoSize = True
        Me.ChkPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkPrev.Location = New System.Drawing.Point(42, 22)
        Me.ChkPrev.Name = "ChkPrev"
        Me.ChkPrev.Size = New System.Drawing.Size(45, 16)
        Me.ChkPrev.TabIndex = 144
        Me.ChkPrev.Text = "亮显"
        Me.ChkPrev.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TextBoxStartAngle)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.LabelSelectCenPoint)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TextBox_Z)
        Me.GroupBox2.Controls.Add(Me.TextBoxAreaWidthDelat)
        Me.GroupBox2.Controls.Add(Me.TextBoxEndAngle)
        Me.GroupBox2.Controls.Add(Me.RdbWholeCircleFill)
        Me.GroupBox2.Controls.Add(Me.TextBox_Y)
        Me.GroupBox2.Controls.Add(Me.RdbLineText)
        Me.GroupBox2.Controls.Add(Me.RdbArcText)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TextBox_X)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Location = New System.Drawing.Point(2, 116)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(222, 178)
        Me.GroupBox2.TabIndex = 145
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "排布方式"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 152)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 12)
        Me.Label6.TabIndex = 152
        Me.Label6.Text = "填充宽度增量(弧长)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxStartAngle
        '
        Me.TextBoxStartAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStartAngle.Location = New System.Drawing.Point(88, 102)
        Me.TextBoxStartAngle.Name = "TextBoxStartAngle"
        Me.TextBoxStartAngle.Size = New System.Drawing.Size(128, 21)
        Me.TextBoxStartAngle.TabIndex = 143
        Me.TextBoxStartAngle.Text = "-30"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 128)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 147
        Me.Label5.Text = "正向填充角度"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 104)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 144
        Me.Label3.Text = "负向填充角度"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxAreaWidthDelat
        '
        Me.TextBoxAreaWidthDelat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAreaWidthDelat.Location = New System.Drawing.Point(125, 150)
        Me.TextBoxAreaWidthDelat.Name = "TextBoxAreaWidthDelat"
        Me.TextBoxAreaWidthDelat.Size = New System.Drawing.Size(91, 21)
        Me.TextBoxAreaWidthDelat.TabIndex = 151
        Me.TextBoxAreaWidthDelat.Text = "20"
        '
        'TextBoxEndAngle
        '
        Me.TextBoxEndAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxEndAngle.Location = New System.Drawing.Point(88, 126)
        Me.TextBoxEndAngle.Name = "TextBoxEndAngle"
        Me.TextBoxEndAngle.Size = New System.Drawing.Size(128, 21)
        Me.TextBoxEndAngle.TabIndex = 146
        Me.TextBoxEndAngle.Text = "30"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 148
        Me.Label8.Text = "间距位置"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelAngleDelat)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBoxFillDistRad)
        Me.GroupBox1.Controls.Add(Me.TextBox_UnitAngle)
        Me.GroupBox1.Controls.Add(Me.TextBox_AngleDelat)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TextBox_CurveExtendValue)
        Me.GroupBox1.Controls.Add(Me.ComboBox_DistLocation)
        Me.GroupBox1.Controls.Add(Me.TextBox_UnitDist)
        Me.GroupBox1.Controls.Add(Me.LabelDistOrAngleValue)
        Me.GroupBox1.Controls.Add(Me.TextBox_Angle)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.TextBox_DistDelat)
        Me.GroupBox1.Controls.Add(Me.LabelExtend)
        Me.GroupBox1.Controls.Add(Me.LabelChar1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(2, 304)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(222, 122)
        Me.GroupBox1.TabIndex = 148
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "填充参数"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 152
        Me.Label2.Text = "半径"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFillDistRad
        '
        Me.TextBoxFillDistRad.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxFillDistRad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFillDistRad.ForeColor = System.Drawing.Color.White
        Me.TextBoxFillDistRad.Location = New System.Drawing.Point(62, 96)
        Me.TextBoxFillDistRad.MaxLength = 0
        Me.TextBoxFillDistRad.Name = "TextBoxFillDistRad"
        Me.TextBoxFillDistRad.Size = New System.Drawing.Size(155, 21)
        Me.TextBoxFillDistRad.TabIndex = 151
        Me.TextBoxFillDistRad.Text = "235.0"
        '
        'TextBox_UnitAngle
        '
        Me.TextBox_UnitAngle.BackColor = System.Drawing.Color.Cyan
        Me.TextBox_UnitAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_UnitAngle.Location = New System.Drawing.Point(84, 49)
        Me.TextBox_UnitAngle.Name = "TextBox_UnitAngle"
        Me.TextBox_UnitAngle.Size = New System.Drawing.Size(44, 21)
        Me.TextBox_UnitAngle.TabIndex = 150
        Me.TextBox_UnitAngle.Text = "0.5"
        '
        'TextBox_AngleDelat
        '
        Me.TextBox_AngleDelat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_AngleDelat.Location = New System.Drawing.Point(170, 11)
        Me.TextBox_AngleDelat.Name = "TextBox_AngleDelat"
        Me.TextBox_AngleDelat.Size = New System.Drawing.Size(48, 21)
        Me.TextBox_AngleDelat.TabIndex = 149
        Me.TextBox_AngleDelat.Text = "0"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.BtnAddCurve)
        Me.GroupBox4.Controls.Add(Me.ChkPrev)
        Me.GroupBox4.Controls.Add(Me.BtnSelectCurve)
        Me.GroupBox4.Controls.Add(Me.BtnRemoveCurve)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox4.Location = New System.Drawing.Point(2, 60)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Size = New System.Drawing.Size(222, 48)
        Me.GroupBox4.TabIndex = 149
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "选择非关联边界"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.BtnAddTextCurve)
        Me.GroupBox5.Controls.Add(Me.ChkPrveTextCurve)
        Me.GroupBox5.Controls.Add(Me.BtnSelectTextCurve)
        Me.GroupBox5.Controls.Add(Me.BtnRemoveTextCurve)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(2, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Size = New System.Drawing.Size(222, 48)
        Me.GroupBox5.TabIndex = 150
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "选择关联边界(优先使用)"
        '
        'ChkPrveTextCurve
        '
        Me.ChkPrveTextCurve.AutoSize = True
        Me.ChkPrveTextCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkPrveTextCurve.Location = New System.Drawing.Point(42, 22)
        Me.ChkPrveTextCurve.Name = "ChkPrveTextCurve"
        Me.ChkPrveTextCurve.Size = New System.Drawing.Size(45, 16)
        Me.ChkPrveTextCurve.TabIndex = 144
        Me.ChkPrveTextCurve.Text = "亮显"
        Me.ChkPrveTextCurve.UseVisualStyleBackColor = True
        '
        'Btn_ReSelect
        '
        Me.Btn_ReSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ReSelect.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn_ReSelect.Location = New System.Drawing.Point(290, 370)
        Me.Btn_ReSelect.Name = "Btn_ReSelect"
        Me.Btn_ReSelect.Size = New System.Drawing.Size(158, 22)
        Me.Btn_ReSelect.TabIndex = 155
        Me.Btn_ReSelect.Text = "完成本次操作，重新开始"
        Me.Btn_ReSelect.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("新宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(240, 400)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 14)
        Me.Label7.TabIndex = 156
        Me.Label7.Text = "正在自动更新..."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Visible = False
        '
        'FormCharFillCurve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 427)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.Btn_ReSelect)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnUpdate)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCharFillCurve"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "图案填充"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
