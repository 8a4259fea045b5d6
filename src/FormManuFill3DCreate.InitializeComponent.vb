Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Partial Public Class FormManuFill3DCreate
    Inherits System.Windows.Forms.Form

    'NOTE: 以下过程是 Windows 窗体设计器所必需的.
    '可以使用 Windows 窗体设计器修改它.  
    '不要使用代码编辑器修改它.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormManuFill3DCreate))
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TextBoxFillSolidHeight = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TextBoxSolidFillTaper = New System.Windows.Forms.TextBox()
        Me.TextBoxSolidFillWidth = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.ImageListSelect = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Rdb_MixedZC = New System.Windows.Forms.RadioButton()
        Me.Rdb_SingleZC = New System.Windows.Forms.RadioButton()
        Me.Rdb_SingleNormal = New System.Windows.Forms.RadioButton()
        Me.Rdb_MixedNormal = New System.Windows.Forms.RadioButton()
        Me.CheckBoxDrawTextToolAxis = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CheckBoxTextRadius = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxTextRadius = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxLineTextSlantAngle = New System.Windows.Forms.TextBox()
        Me.TextBoxStepLen = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LabelPreViewSeparation = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBoxUseToolRad = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxToolRadius = New System.Windows.Forms.TextBox()
        Me.BtnUpdateSolidText = New System.Windows.Forms.Button()
        Me.LabelHilight = New System.Windows.Forms.Label()
        Me.LabelSelectArcText = New System.Windows.Forms.Label()
        Me.LabelRemoveText = New System.Windows.Forms.Label()
        Me.LabelAddText = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Rdb_SingleLineToGrove = New System.Windows.Forms.RadioButton()
        Me.Rdb_SingleLineToSolid = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxCloseSolidHeigth = New System.Windows.Forms.TextBox()
        Me.TextBoxCloseSolidTaper = New System.Windows.Forms.TextBox()
        Me.CheckBoxSolidSinkText = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Rdb_U_Shape = New System.Windows.Forms.RadioButton()
        Me.Rdb_Trapezoid_Shape = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxSolidFillDia = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelPickLastText = New System.Windows.Forms.Label()
        Me.RdbOnlySingleLine = New System.Windows.Forms.RadioButton()
        Me.RdbTextAndClosedProfile = New System.Windows.Forms.RadioButton()
        Me.LabelSelectTireFace = New System.Windows.Forms.Label()
        Me.LabelDeleteSolidText = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBoxExtendValue = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(4, 64)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(77, 12)
        Me.Label49.TabIndex = 127
        Me.Label49.Text = "单线实体宽度"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFillSolidHeight
        '
        Me.TextBoxFillSolidHeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFillSolidHeight.Location = New System.Drawing.Point(112, 18)
        Me.TextBoxFillSolidHeight.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxFillSolidHeight.Name = "TextBoxFillSolidHeight"
        Me.TextBoxFillSolidHeight.Size = New System.Drawing.Size(50, 21)
        Me.TextBoxFillSolidHeight.TabIndex = 0
        Me.TextBoxFillSolidHeight.Text = "1.0"
        Me.TextBoxFillSolidHeight.WordWrap = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(4, 86)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(101, 12)
        Me.Label41.TabIndex = 123
        Me.Label41.Text = "单线实体双侧斜度"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxSolidFillTaper
        '
        Me.TextBoxSolidFillTaper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSolidFillTaper.Location = New System.Drawing.Point(112, 84)
        Me.TextBoxSolidFillTaper.Name = "TextBoxSolidFillTaper"
        Me.TextBoxSolidFillTaper.Size = New System.Drawing.Size(50, 21)
        Me.TextBoxSolidFillTaper.TabIndex = 3
        Me.TextBoxSolidFillTaper.Text = "60"
        Me.TextBoxSolidFillTaper.WordWrap = False
        '
        'TextBoxSolidFillWidth
        '
        Me.TextBoxSolidFillWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSolidFillWidth.Location = New System.Drawing.Point(112, 62)
        Me.TextBoxSolidFillWidth.Name = "TextBoxSolidFillWidth"
        Me.TextBoxSolidFillWidth.Size = New System.Drawing.Size(50, 21)
        Me.TextBoxSolidFillWidth.TabIndex = 1
        Me.TextBoxSolidFillWidth.Text = "0.2"
        Me.TextBoxSolidFillWidth.WordWrap = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(4, 20)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(77, 12)
        Me.Label40.TabIndex = 120
        Me.Label40.Text = "单线实体高度"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnBack
        '
        Me.BtnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBack.Location = New System.Drawing.Point(292, 388)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(42, 22)
        Me.BtnBack.TabIndex = 129
        Me.BtnBack.Text = "返回"
        Me.BtnBack.UseVisualStyleBackColor = True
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
        Me.ImageListSelect.Images.SetKeyName(9, "选择曲面灰色20.PNG")
        Me.ImageListSelect.Images.SetKeyName(10, "选择曲面20.PNG")
        Me.ImageListSelect.Images.SetKeyName(11, "删除A.png")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox2.Controls.Add(Me.CheckBoxDrawTextToolAxis)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.CheckBoxTextRadius)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TextBoxTextRadius)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TextBoxLineTextSlantAngle)
        Me.GroupBox2.Controls.Add(Me.TextBoxStepLen)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.LabelPreViewSeparation)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.CheckBoxUseToolRad)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TextBoxToolRadius)
        Me.GroupBox2.Location = New System.Drawing.Point(174, 68)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(164, 314)
        Me.GroupBox2.TabIndex = 131
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "文字与图案设置"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Outset
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Rdb_MixedZC, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Rdb_SingleZC, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Rdb_SingleNormal, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Rdb_MixedNormal, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 232)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(154, 46)
        Me.TableLayoutPanel1.TabIndex = 158
        '
        'Rdb_MixedZC
        '
        Me.Rdb_MixedZC.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Rdb_MixedZC.AutoSize = True
        Me.Rdb_MixedZC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_MixedZC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rdb_MixedZC.Location = New System.Drawing.Point(80, 26)
        Me.Rdb_MixedZC.Margin = New System.Windows.Forms.Padding(2)
        Me.Rdb_MixedZC.Name = "Rdb_MixedZC"
        Me.Rdb_MixedZC.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_MixedZC.TabIndex = 159
        Me.Rdb_MixedZC.Text = "混合ZC"
        Me.ToolTip1.SetToolTip(Me.Rdb_MixedZC, "沿ZC方向，用于无法拆分的单线字体和轮廓字、空心字以及字中装饰线")
        Me.Rdb_MixedZC.UseVisualStyleBackColor = True
        '
        'Rdb_SingleZC
        '
        Me.Rdb_SingleZC.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Rdb_SingleZC.AutoSize = True
        Me.Rdb_SingleZC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_SingleZC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rdb_SingleZC.Location = New System.Drawing.Point(4, 26)
        Me.Rdb_SingleZC.Margin = New System.Windows.Forms.Padding(2)
        Me.Rdb_SingleZC.Name = "Rdb_SingleZC"
        Me.Rdb_SingleZC.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_SingleZC.TabIndex = 158
        Me.Rdb_SingleZC.Text = "单线ZC"
        Me.ToolTip1.SetToolTip(Me.Rdb_SingleZC, "沿ZC方向，用于无法拆分的单线体文字")
        Me.Rdb_SingleZC.UseVisualStyleBackColor = True
        '
        'Rdb_SingleNormal
        '
        Me.Rdb_SingleNormal.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Rdb_SingleNormal.AutoSize = True
        Me.Rdb_SingleNormal.Checked = True
        Me.Rdb_SingleNormal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_SingleNormal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rdb_SingleNormal.Location = New System.Drawing.Point(4, 4)
        Me.Rdb_SingleNormal.Margin = New System.Windows.Forms.Padding(2)
        Me.Rdb_SingleNormal.Name = "Rdb_SingleNormal"
        Me.Rdb_SingleNormal.Size = New System.Drawing.Size(70, 16)
        Me.Rdb_SingleNormal.TabIndex = 156
        Me.Rdb_SingleNormal.TabStop = True
        Me.Rdb_SingleNormal.Text = "单线法向"
        Me.ToolTip1.SetToolTip(Me.Rdb_SingleNormal, "沿曲面法线方向，用于可以拆分的单线体文字")
        Me.Rdb_SingleNormal.UseVisualStyleBackColor = True
        '
        'Rdb_MixedNormal
        '
        Me.Rdb_MixedNormal.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Rdb_MixedNormal.AutoSize = True
        Me.Rdb_MixedNormal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_MixedNormal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rdb_MixedNormal.Location = New System.Drawing.Point(80, 4)
        Me.Rdb_MixedNormal.Margin = New System.Windows.Forms.Padding(2)
        Me.Rdb_MixedNormal.Name = "Rdb_MixedNormal"
        Me.Rdb_MixedNormal.Size = New System.Drawing.Size(70, 16)
        Me.Rdb_MixedNormal.TabIndex = 157
        Me.Rdb_MixedNormal.Text = "混合法向"
        Me.ToolTip1.SetToolTip(Me.Rdb_MixedNormal, "沿曲面法线方向，用于可以拆分的封闭轮廓按实心字、空心字和字中装饰线")
        Me.Rdb_MixedNormal.UseVisualStyleBackColor = True
        '
        'CheckBoxDrawTextToolAxis
        '
        Me.CheckBoxDrawTextToolAxis.AutoSize = True
        Me.CheckBoxDrawTextToolAxis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxDrawTextToolAxis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxDrawTextToolAxis.Location = New System.Drawing.Point(4, 290)
        Me.CheckBoxDrawTextToolAxis.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxDrawTextToolAxis.Name = "CheckBoxDrawTextToolAxis"
        Me.CheckBoxDrawTextToolAxis.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxDrawTextToolAxis.TabIndex = 141
        Me.CheckBoxDrawTextToolAxis.Text = "创建刀轴"
        Me.ToolTip1.SetToolTip(Me.CheckBoxDrawTextToolAxis, "这里仅仅创建封闭轮廓文字的刀轴")
        Me.CheckBoxDrawTextToolAxis.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 212)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(131, 12)
        Me.Label10.TabIndex = 155
        Me.Label10.Text = "实体文字的方向和类型:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxTextRadius
        '
        Me.CheckBoxTextRadius.AutoSize = True
        Me.CheckBoxTextRadius.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxTextRadius.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxTextRadius.Location = New System.Drawing.Point(4, 70)
        Me.CheckBoxTextRadius.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxTextRadius.Name = "CheckBoxTextRadius"
        Me.CheckBoxTextRadius.Size = New System.Drawing.Size(141, 16)
        Me.CheckBoxTextRadius.TabIndex = 151
        Me.CheckBoxTextRadius.Text = "手工指定文字排布半径"
        Me.ToolTip1.SetToolTip(Me.CheckBoxTextRadius, "必须是本行文字的中心半径")
        Me.CheckBoxTextRadius.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Enabled = False
        Me.Label6.Location = New System.Drawing.Point(4, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 150
        Me.Label6.Text = "排布半径"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTextRadius
        '
        Me.TextBoxTextRadius.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTextRadius.Enabled = False
        Me.TextBoxTextRadius.Location = New System.Drawing.Point(76, 92)
        Me.TextBoxTextRadius.Name = "TextBoxTextRadius"
        Me.TextBoxTextRadius.Size = New System.Drawing.Size(84, 21)
        Me.TextBoxTextRadius.TabIndex = 149
        Me.TextBoxTextRadius.Text = "235"
        Me.TextBoxTextRadius.WordWrap = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 145
        Me.Label5.Text = "文字倾斜角"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineTextSlantAngle
        '
        Me.TextBoxLineTextSlantAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLineTextSlantAngle.Location = New System.Drawing.Point(76, 120)
        Me.TextBoxLineTextSlantAngle.Name = "TextBoxLineTextSlantAngle"
        Me.TextBoxLineTextSlantAngle.Size = New System.Drawing.Size(84, 21)
        Me.TextBoxLineTextSlantAngle.TabIndex = 146
        Me.TextBoxLineTextSlantAngle.Text = "0.0"
        Me.TextBoxLineTextSlantAngle.WordWrap = False
        '
        'TextBoxStepLen
        '
        Me.TextBoxStepLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStepLen.Location = New System.Drawing.Point(76, 142)
        Me.TextBoxStepLen.Name = "TextBoxStepLen"
        Me.TextBoxStepLen.Size = New System.Drawing.Size(84, 21)
        Me.TextBoxStepLen.TabIndex = 144
        Me.TextBoxStepLen.Text = "0.5"
        Me.TextBoxStepLen.WordWrap = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label26.Location = New System.Drawing.Point(4, 144)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 12)
        Me.Label26.TabIndex = 143
        Me.Label26.Text = "拆分步长"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPreViewSeparation
        '
        Me.LabelPreViewSeparation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPreViewSeparation.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPreViewSeparation.Location = New System.Drawing.Point(4, 172)
        Me.LabelPreViewSeparation.Name = "LabelPreViewSeparation"
        Me.LabelPreViewSeparation.Size = New System.Drawing.Size(60, 22)
        Me.LabelPreViewSeparation.TabIndex = 138
        Me.LabelPreViewSeparation.Text = "拆分预览"
        Me.LabelPreViewSeparation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(74, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 137
        Me.Label4.Text = "说明"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxUseToolRad
        '
        Me.CheckBoxUseToolRad.AutoSize = True
        Me.CheckBoxUseToolRad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxUseToolRad.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxUseToolRad.Location = New System.Drawing.Point(4, 18)
        Me.CheckBoxUseToolRad.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxUseToolRad.Name = "CheckBoxUseToolRad"
        Me.CheckBoxUseToolRad.Size = New System.Drawing.Size(129, 16)
        Me.CheckBoxUseToolRad.TabIndex = 136
        Me.CheckBoxUseToolRad.Text = "添加刀具引起的圆角"
        Me.CheckBoxUseToolRad.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 131
        Me.Label3.Text = "刀具半径"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxToolRadius
        '
        Me.TextBoxToolRadius.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolRadius.Location = New System.Drawing.Point(98, 40)
        Me.TextBoxToolRadius.Name = "TextBoxToolRadius"
        Me.TextBoxToolRadius.Size = New System.Drawing.Size(62, 21)
        Me.TextBoxToolRadius.TabIndex = 130
        Me.TextBoxToolRadius.Text = "0.3"
        Me.TextBoxToolRadius.WordWrap = False
        '
        'BtnUpdateSolidText
        '
        Me.BtnUpdateSolidText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUpdateSolidText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnUpdateSolidText.Location = New System.Drawing.Point(242, 388)
        Me.BtnUpdateSolidText.Name = "BtnUpdateSolidText"
        Me.BtnUpdateSolidText.Size = New System.Drawing.Size(44, 22)
        Me.BtnUpdateSolidText.TabIndex = 153
        Me.BtnUpdateSolidText.Text = "更新"
        Me.BtnUpdateSolidText.UseVisualStyleBackColor = True
        '
        'LabelHilight
        '
        Me.LabelHilight.AutoSize = True
        Me.LabelHilight.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelHilight.Location = New System.Drawing.Point(302, 10)
        Me.LabelHilight.Name = "LabelHilight"
        Me.LabelHilight.Size = New System.Drawing.Size(29, 12)
        Me.LabelHilight.TabIndex = 142
        Me.LabelHilight.Text = "亮显"
        Me.LabelHilight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelHilight, "高亮显示曲线和曲面(当前曲面或公共曲面)")
        '
        'LabelSelectArcText
        '
        Me.LabelSelectArcText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectArcText.ImageIndex = 0
        Me.LabelSelectArcText.ImageList = Me.ImageListSelect
        Me.LabelSelectArcText.Location = New System.Drawing.Point(174, 6)
        Me.LabelSelectArcText.Name = "LabelSelectArcText"
        Me.LabelSelectArcText.Size = New System.Drawing.Size(24, 24)
        Me.LabelSelectArcText.TabIndex = 141
        Me.LabelSelectArcText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectArcText, "选择同一行的文字 - 全新选择，每次只能选一行")
        '
        'LabelRemoveText
        '
        Me.LabelRemoveText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelRemoveText.ImageIndex = 8
        Me.LabelRemoveText.ImageList = Me.ImageListSelect
        Me.LabelRemoveText.Location = New System.Drawing.Point(240, 6)
        Me.LabelRemoveText.Name = "LabelRemoveText"
        Me.LabelRemoveText.Size = New System.Drawing.Size(24, 24)
        Me.LabelRemoveText.TabIndex = 140
        Me.LabelRemoveText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelRemoveText, "移除已选择的文字")
        '
        'LabelAddText
        '
        Me.LabelAddText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAddText.ImageIndex = 7
        Me.LabelAddText.ImageList = Me.ImageListSelect
        Me.LabelAddText.Location = New System.Drawing.Point(206, 6)
        Me.LabelAddText.Name = "LabelAddText"
        Me.LabelAddText.Size = New System.Drawing.Size(24, 24)
        Me.LabelAddText.TabIndex = 139
        Me.LabelAddText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelAddText, "添加同一行上的文字")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 12)
        Me.Label8.TabIndex = 154
        Me.Label8.Text = "轮廓字中的单线创建为："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label8, "仅仅针对轮廓字中的而且与轮廓一起创建的装饰线")
        '
        'Rdb_SingleLineToGrove
        '
        Me.Rdb_SingleLineToGrove.AutoSize = True
        Me.Rdb_SingleLineToGrove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_SingleLineToGrove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rdb_SingleLineToGrove.Location = New System.Drawing.Point(72, 68)
        Me.Rdb_SingleLineToGrove.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Rdb_SingleLineToGrove.Name = "Rdb_SingleLineToGrove"
        Me.Rdb_SingleLineToGrove.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_SingleLineToGrove.TabIndex = 153
        Me.Rdb_SingleLineToGrove.Text = "沟槽"
        Me.ToolTip1.SetToolTip(Me.Rdb_SingleLineToGrove, "仅仅针对轮廓字中的而且与轮廓一起创建的装饰线")
        Me.Rdb_SingleLineToGrove.UseVisualStyleBackColor = True
        '
        'Rdb_SingleLineToSolid
        '
        Me.Rdb_SingleLineToSolid.AutoSize = True
        Me.Rdb_SingleLineToSolid.Checked = True
        Me.Rdb_SingleLineToSolid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_SingleLineToSolid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rdb_SingleLineToSolid.Location = New System.Drawing.Point(4, 68)
        Me.Rdb_SingleLineToSolid.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Rdb_SingleLineToSolid.Name = "Rdb_SingleLineToSolid"
        Me.Rdb_SingleLineToSolid.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_SingleLineToSolid.TabIndex = 152
        Me.Rdb_SingleLineToSolid.TabStop = True
        Me.Rdb_SingleLineToSolid.Text = "实体"
        Me.ToolTip1.SetToolTip(Me.Rdb_SingleLineToSolid, "仅仅针对轮廓字中的而且与轮廓一起创建的装饰线")
        Me.Rdb_SingleLineToSolid.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 126
        Me.Label1.Text = "轮廓实体高度"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 12)
        Me.Label2.TabIndex = 127
        Me.Label2.Text = "轮廓实体双侧斜度"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCloseSolidHeigth
        '
        Me.TextBoxCloseSolidHeigth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCloseSolidHeigth.Location = New System.Drawing.Point(112, 18)
        Me.TextBoxCloseSolidHeigth.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxCloseSolidHeigth.Name = "TextBoxCloseSolidHeigth"
        Me.TextBoxCloseSolidHeigth.Size = New System.Drawing.Size(50, 21)
        Me.TextBoxCloseSolidHeigth.TabIndex = 124
        Me.TextBoxCloseSolidHeigth.Text = "1.0"
        Me.TextBoxCloseSolidHeigth.WordWrap = False
        '
        'TextBoxCloseSolidTaper
        '
        Me.TextBoxCloseSolidTaper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCloseSolidTaper.Location = New System.Drawing.Point(112, 40)
        Me.TextBoxCloseSolidTaper.Name = "TextBoxCloseSolidTaper"
        Me.TextBoxCloseSolidTaper.Size = New System.Drawing.Size(50, 21)
        Me.TextBoxCloseSolidTaper.TabIndex = 125
        Me.TextBoxCloseSolidTaper.Text = "60"
        Me.TextBoxCloseSolidTaper.WordWrap = False
        '
        'CheckBoxSolidSinkText
        '
        Me.CheckBoxSolidSinkText.AutoSize = True
        Me.CheckBoxSolidSinkText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSolidSinkText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxSolidSinkText.Location = New System.Drawing.Point(4, 18)
        Me.CheckBoxSolidSinkText.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxSolidSinkText.Name = "CheckBoxSolidSinkText"
        Me.CheckBoxSolidSinkText.Size = New System.Drawing.Size(129, 16)
        Me.CheckBoxSolidSinkText.TabIndex = 137
        Me.CheckBoxSolidSinkText.Text = "创建反向实体(凹字)"
        Me.CheckBoxSolidSinkText.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Rdb_U_Shape)
        Me.GroupBox3.Controls.Add(Me.Rdb_Trapezoid_Shape)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.TextBoxSolidFillDia)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.TextBoxSolidFillWidth)
        Me.GroupBox3.Controls.Add(Me.Label49)
        Me.GroupBox3.Controls.Add(Me.TextBoxFillSolidHeight)
        Me.GroupBox3.Controls.Add(Me.TextBoxSolidFillTaper)
        Me.GroupBox3.Location = New System.Drawing.Point(2, 98)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(168, 138)
        Me.GroupBox3.TabIndex = 138
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "单线实体数据"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 143
        Me.Label9.Text = "剖面："
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Rdb_U_Shape
        '
        Me.Rdb_U_Shape.AutoSize = True
        Me.Rdb_U_Shape.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_U_Shape.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rdb_U_Shape.Location = New System.Drawing.Point(110, 112)
        Me.Rdb_U_Shape.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Rdb_U_Shape.Name = "Rdb_U_Shape"
        Me.Rdb_U_Shape.Size = New System.Drawing.Size(40, 16)
        Me.Rdb_U_Shape.TabIndex = 141
        Me.Rdb_U_Shape.Text = "U形"
        Me.Rdb_U_Shape.UseVisualStyleBackColor = True
        '
        'Rdb_Trapezoid_Shape
        '
        Me.Rdb_Trapezoid_Shape.AutoSize = True
        Me.Rdb_Trapezoid_Shape.Checked = True
        Me.Rdb_Trapezoid_Shape.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_Trapezoid_Shape.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rdb_Trapezoid_Shape.Location = New System.Drawing.Point(52, 112)
        Me.Rdb_Trapezoid_Shape.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Rdb_Trapezoid_Shape.Name = "Rdb_Trapezoid_Shape"
        Me.Rdb_Trapezoid_Shape.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_Trapezoid_Shape.TabIndex = 140
        Me.Rdb_Trapezoid_Shape.TabStop = True
        Me.Rdb_Trapezoid_Shape.Text = "梯形"
        Me.Rdb_Trapezoid_Shape.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 12)
        Me.Label7.TabIndex = 139
        Me.Label7.Text = "单线实体直径"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxSolidFillDia
        '
        Me.TextBoxSolidFillDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSolidFillDia.Location = New System.Drawing.Point(112, 40)
        Me.TextBoxSolidFillDia.Name = "TextBoxSolidFillDia"
        Me.TextBoxSolidFillDia.Size = New System.Drawing.Size(50, 21)
        Me.TextBoxSolidFillDia.TabIndex = 138
        Me.TextBoxSolidFillDia.Text = "0.3"
        Me.TextBoxSolidFillDia.WordWrap = False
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
        'LabelPickLastText
        '
        Me.LabelPickLastText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPickLastText.ImageIndex = 5
        Me.LabelPickLastText.ImageList = Me.ImageListSelect
        Me.LabelPickLastText.Location = New System.Drawing.Point(6, 6)
        Me.LabelPickLastText.Name = "LabelPickLastText"
        Me.LabelPickLastText.Size = New System.Drawing.Size(24, 24)
        Me.LabelPickLastText.TabIndex = 143
        Me.LabelPickLastText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelPickLastText, "拾取参数化实体文字，以便再次修改")
        '
        'RdbOnlySingleLine
        '
        Me.RdbOnlySingleLine.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RdbOnlySingleLine.AutoSize = True
        Me.RdbOnlySingleLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbOnlySingleLine.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbOnlySingleLine.Location = New System.Drawing.Point(4, 23)
        Me.RdbOnlySingleLine.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.RdbOnlySingleLine.Name = "RdbOnlySingleLine"
        Me.RdbOnlySingleLine.Size = New System.Drawing.Size(124, 16)
        Me.RdbOnlySingleLine.TabIndex = 157
        Me.RdbOnlySingleLine.Text = "创建装饰线 ZC方向"
        Me.ToolTip1.SetToolTip(Me.RdbOnlySingleLine, "创建不可拆分为单字的装饰线")
        Me.RdbOnlySingleLine.UseVisualStyleBackColor = True
        '
        'RdbTextAndClosedProfile
        '
        Me.RdbTextAndClosedProfile.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RdbTextAndClosedProfile.AutoSize = True
        Me.RdbTextAndClosedProfile.Checked = True
        Me.RdbTextAndClosedProfile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbTextAndClosedProfile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbTextAndClosedProfile.Location = New System.Drawing.Point(4, 3)
        Me.RdbTextAndClosedProfile.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.RdbTextAndClosedProfile.Name = "RdbTextAndClosedProfile"
        Me.RdbTextAndClosedProfile.Size = New System.Drawing.Size(142, 16)
        Me.RdbTextAndClosedProfile.TabIndex = 158
        Me.RdbTextAndClosedProfile.TabStop = True
        Me.RdbTextAndClosedProfile.Text = "创建文字图案 法向/ZC"
        Me.ToolTip1.SetToolTip(Me.RdbTextAndClosedProfile, "创建可拆分的文字或不可拆分的封闭轮廓图案")
        Me.RdbTextAndClosedProfile.UseVisualStyleBackColor = True
        '
        'LabelSelectTireFace
        '
        Me.LabelSelectTireFace.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectTireFace.ImageIndex = 9
        Me.LabelSelectTireFace.ImageList = Me.ImageListSelect
        Me.LabelSelectTireFace.Location = New System.Drawing.Point(40, 6)
        Me.LabelSelectTireFace.Name = "LabelSelectTireFace"
        Me.LabelSelectTireFace.Size = New System.Drawing.Size(24, 24)
        Me.LabelSelectTireFace.TabIndex = 155
        Me.LabelSelectTireFace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectTireFace, "选择胎侧曲面(注意！必须是实体的表面)")
        '
        'LabelDeleteSolidText
        '
        Me.LabelDeleteSolidText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDeleteSolidText.ImageIndex = 11
        Me.LabelDeleteSolidText.ImageList = Me.ImageListSelect
        Me.LabelDeleteSolidText.Location = New System.Drawing.Point(198, 388)
        Me.LabelDeleteSolidText.Name = "LabelDeleteSolidText"
        Me.LabelDeleteSolidText.Size = New System.Drawing.Size(22, 22)
        Me.LabelDeleteSolidText.TabIndex = 158
        Me.LabelDeleteSolidText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelDeleteSolidText, "删除实体文字")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(174, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(101, 12)
        Me.Label12.TabIndex = 157
        Me.Label12.Text = "装饰线单边延伸量"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label12, "延伸量建议取小于或等于轮廓宽度的一半。最大不能超过轮廓宽度")
        '
        'TextBoxExtendValue
        '
        Me.TextBoxExtendValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxExtendValue.Location = New System.Drawing.Point(282, 38)
        Me.TextBoxExtendValue.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxExtendValue.Name = "TextBoxExtendValue"
        Me.TextBoxExtendValue.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxExtendValue.TabIndex = 156
        Me.TextBoxExtendValue.Text = "0.1"
        Me.ToolTip1.SetToolTip(Me.TextBoxExtendValue, "延伸量建议取小于或等于轮廓宽度的一半。最大不能超过轮廓宽度")
        Me.TextBoxExtendValue.WordWrap = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.TextBoxCloseSolidHeigth)
        Me.GroupBox4.Controls.Add(Me.TextBoxCloseSolidTaper)
        Me.GroupBox4.Location = New System.Drawing.Point(2, 244)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(168, 68)
        Me.GroupBox4.TabIndex = 139
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "轮廓实体数据"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Rdb_SingleLineToGrove)
        Me.GroupBox5.Controls.Add(Me.CheckBoxSolidSinkText)
        Me.GroupBox5.Controls.Add(Me.Rdb_SingleLineToSolid)
        Me.GroupBox5.Location = New System.Drawing.Point(2, 320)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(168, 92)
        Me.GroupBox5.TabIndex = 140
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "实体方向(凸凹字)"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Outset
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.RdbOnlySingleLine, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.RdbTextAndClosedProfile, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 38)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(150, 42)
        Me.TableLayoutPanel2.TabIndex = 145
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(72, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 12)
        Me.Label11.TabIndex = 154
        Me.Label11.Text = "胎侧曲面说明"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormManuFill3DCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 413)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LabelDeleteSolidText)
        Me.Controls.Add(Me.TextBoxExtendValue)
        Me.Controls.Add(Me.LabelSelectTireFace)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.LabelPickLastText)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.BtnUpdateSolidText)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.LabelAddText)
        Me.Controls.Add(Me.LabelRemoveText)
        Me.Controls.Add(Me.LabelSelectArcText)
        Me.Controls.Add(Me.LabelHilight)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormManuFill3DCreate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "创建三维实体文字"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
