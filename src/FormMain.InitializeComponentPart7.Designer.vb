Partial Class FormMain
    Inherits System.Windows.Forms.Form

    '注意: 下列过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.Label35.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Maroon
        Me.Label35.Location = New System.Drawing.Point(722, 154)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(11, 12)
        Me.Label35.TabIndex = 83
        Me.Label35.Text = "Z"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Maroon
        Me.Label34.Location = New System.Drawing.Point(722, 132)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(11, 12)
        Me.Label34.TabIndex = 82
        Me.Label34.Text = "Y"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Maroon
        Me.Label33.Location = New System.Drawing.Point(722, 110)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(11, 12)
        Me.Label33.TabIndex = 81
        Me.Label33.Text = "X"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Z
        '
        Me.TextBox_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Z.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox_Z.Location = New System.Drawing.Point(740, 152)
        Me.TextBox_Z.Name = "TextBox_Z"
        Me.TextBox_Z.Size = New System.Drawing.Size(64, 21)
        Me.TextBox_Z.TabIndex = 80
        Me.TextBox_Z.Text = "0.0"
        '
        'TextBox_Y
        '
        Me.TextBox_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Y.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox_Y.Location = New System.Drawing.Point(740, 130)
        Me.TextBox_Y.Name = "TextBox_Y"
        Me.TextBox_Y.Size = New System.Drawing.Size(64, 21)
        Me.TextBox_Y.TabIndex = 79
        Me.TextBox_Y.Text = "0.0"
        '
        'TextBox_X
        '
        Me.TextBox_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_X.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox_X.Location = New System.Drawing.Point(740, 108)
        Me.TextBox_X.Name = "TextBox_X"
        Me.TextBox_X.Size = New System.Drawing.Size(64, 21)
        Me.TextBox_X.TabIndex = 78
        Me.TextBox_X.Text = "0.0"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Maroon
        Me.Label32.Location = New System.Drawing.Point(722, 90)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(11, 12)
        Me.Label32.TabIndex = 77
        Me.Label32.Text = "*"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label32, "选取一个点来设置排布中心点")
        '
        'LabelColorHide
        '
        Me.LabelColorHide.BackColor = System.Drawing.Color.Blue
        Me.LabelColorHide.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelColorHide.Location = New System.Drawing.Point(117, 44)
        Me.LabelColorHide.Name = "LabelColorHide"
        Me.LabelColorHide.Size = New System.Drawing.Size(10, 13)
        Me.LabelColorHide.TabIndex = 71
        Me.LabelColorHide.Text = "  "
        Me.LabelColorHide.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelColorHide, "隐形字颜色标识")
        '
        'LabelColor2
        '
        Me.LabelColor2.BackColor = System.Drawing.Color.Red
        Me.LabelColor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelColor2.Location = New System.Drawing.Point(117, 59)
        Me.LabelColor2.Name = "LabelColor2"
        Me.LabelColor2.Size = New System.Drawing.Size(10, 14)
        Me.LabelColor2.TabIndex = 70
        Me.LabelColor2.Text = "  "
        Me.LabelColor2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelColor2, "二类字颜色标识")
        '
        'LabelColor1
        '
        Me.LabelColor1.BackColor = System.Drawing.Color.Black
        Me.LabelColor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelColor1.Location = New System.Drawing.Point(117, 28)
        Me.LabelColor1.Name = "LabelColor1"
        Me.LabelColor1.Size = New System.Drawing.Size(10, 14)
        Me.LabelColor1.TabIndex = 69
        Me.LabelColor1.Text = "  "
        Me.LabelColor1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelColor1, "一类字颜色标识")
        '
        'Label_FB
        '
        Me.Label_FB.AutoSize = True
        Me.Label_FB.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_FB.Location = New System.Drawing.Point(682, 103)
        Me.Label_FB.Name = "Label_FB"
        Me.Label_FB.Size = New System.Drawing.Size(29, 12)
        Me.Label_FB.TabIndex = 58
        Me.Label_FB.Text = "读取"
        Me.Label_FB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_FA
        '
        Me.Label_FA.AutoSize = True
        Me.Label_FA.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_FA.Location = New System.Drawing.Point(682, 80)
        Me.Label_FA.Name = "Label_FA"
        Me.Label_FA.Size = New System.Drawing.Size(29, 12)
        Me.Label_FA.TabIndex = 57
        Me.Label_FA.Text = "读取"
        Me.Label_FA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelOther
        '
        Me.LabelOther.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelOther.ForeColor = System.Drawing.Color.Maroon
        Me.LabelOther.Image = CType(resources.GetObject("LabelOther.Image"), System.Drawing.Image)
        Me.LabelOther.Location = New System.Drawing.Point(216, 152)
        Me.LabelOther.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelOther.Name = "LabelOther"
        Me.LabelOther.Size = New System.Drawing.Size(20, 20)
        Me.LabelOther.TabIndex = 56
        Me.LabelOther.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelOther, "给整体文字块添加注释")
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Maroon
        Me.Label20.Location = New System.Drawing.Point(4, 154)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 12)
        Me.Label20.TabIndex = 54
        Me.Label20.Text = "设计者"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "二类字库1"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "一类字库1"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.Label16.Location = New System.Drawing.Point(717, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(1, 101)
        Me.Label16.TabIndex = 48
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(460, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 44
        Me.Label15.Text = "其他"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.Label13.Location = New System.Drawing.Point(404, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(1, 75)
        Me.Label13.TabIndex = 42
        '
        'LabelWidth
        '
        Me.LabelWidth.AutoSize = True
        Me.LabelWidth.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelWidth.Location = New System.Drawing.Point(306, 4)
        Me.LabelWidth.Name = "LabelWidth"
        Me.LabelWidth.Size = New System.Drawing.Size(53, 12)
        Me.LabelWidth.TabIndex = 41
        Me.LabelWidth.Text = "宽度系数"
        Me.LabelWidth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ContextMenuStrip = Me.CharPairDistContextMenuStrip
        Me.Label11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(238, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "间距"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label11, "测量点的确定：字体最宽的外轮廓点，沿字体铅垂线投影到排布圆弧上")
        '
        'CharPairDistContextMenuStrip
        '
        Me.CharPairDistContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CharDistRemToolStripMenuItem, Me.AdvancedCharDistToolStripMenuItem})
        Me.CharPairDistContextMenuStrip.Name = "ContextMenuStrip1"
        Me.CharPairDistContextMenuStrip.Size = New System.Drawing.Size(161, 48)
        '
        'CharDistRemToolStripMenuItem
        '
        Me.CharDistRemToolStripMenuItem.Image = My.Resources.Resources.Help
        Me.CharDistRemToolStripMenuItem.Name = "CharDistRemToolStripMenuItem"
        Me.CharDistRemToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.CharDistRemToolStripMenuItem.Text = "说明"
        '
        'AdvancedCharDistToolStripMenuItem
        '
        Me.AdvancedCharDistToolStripMenuItem.Image = CType(resources.GetObject("AdvancedCharDistToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdvancedCharDistToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.AdvancedCharDistToolStripMenuItem.Name = "AdvancedCharDistToolStripMenuItem"
        Me.AdvancedCharDistToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.AdvancedCharDistToolStripMenuItem.Text = "字间距高级设置"
        '
        'TextBoxLD
        '
        Me.TextBoxLD.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxLD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLD.ForeColor = System.Drawing.Color.White
        Me.TextBoxLD.Location = New System.Drawing.Point(516, 28)
        Me.TextBoxLD.MaxLength = 0
        Me.TextBoxLD.Name = "TextBoxLD"
        Me.TextBoxLD.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxLD.TabIndex = 34
        '
        'LabelSpace
        '
        Me.LabelSpace.AutoSize = True
        Me.LabelSpace.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSpace.Location = New System.Drawing.Point(458, 52)
        Me.LabelSpace.Name = "LabelSpace"
        Me.LabelSpace.Size = New System.Drawing.Size(53, 12)
        Me.LabelSpace.TabIndex = 29
        Me.LabelSpace.Text = "默认空格"
        Me.LabelSpace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSpace, "注意：默认空格，指的是字库中的空格。若字库中没有空格，则使用指定字符的宽度来代替；定义空格，指的是当前输入的空格。这是个固定值，不随字体宽度系数以及字高而改变。")
        '
        'TextBoxSPACE
        '
        Me.TextBoxSPACE.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxSPACE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSPACE.ForeColor = System.Drawing.Color.White
        Me.TextBoxSPACE.Location = New System.Drawing.Point(516, 50)
        Me.TextBoxSPACE.MaxLength = 0
        Me.TextBoxSPACE.Name = "TextBoxSPACE"
        Me.TextBoxSPACE.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxSPACE.TabIndex = 35
        Me.TextBoxSPACE.Text = "3.6"
        '
        'Label_012
        '
        Me.Label_012.AutoSize = True
        Me.Label_012.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_012.Location = New System.Drawing.Point(458, 30)
        Me.Label_012.Name = "Label_012"
        Me.Label_012.Size = New System.Drawing.Size(47, 12)
        Me.Label_012.TabIndex = 28
        Me.Label_012.Text = "行间距1"
        Me.Label_012.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_012, "行间距1，以一类字为准。  行间距2，以二类字为准。  行间距0(推荐)，仍然是行间距1，但是二类字的字间距的检测位置和一类字相同，这样一类字与二类字对接处的间距看起来更合理")
        '
        'TextBoxW2
        '
        Me.TextBoxW2.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxW2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxW2.ForeColor = System.Drawing.Color.White
        Me.TextBoxW2.Location = New System.Drawing.Point(304, 50)
        Me.TextBoxW2.MaxLength = 0
        Me.TextBoxW2.Name = "TextBoxW2"
        Me.TextBoxW2.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxW2.TabIndex = 22
        '
        'TextBoxW1
        '
        Me.TextBoxW1.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxW1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxW1.ForeColor = System.Drawing.Color.White
        Me.TextBoxW1.Location = New System.Drawing.Point(304, 28)
        Me.TextBoxW1.MaxLength = 0
        Me.TextBoxW1.Name = "TextBoxW1"
        Me.TextBoxW1.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxW1.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(136, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "字高"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox8
        '
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox8.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TextBox8.Location = New System.Drawing.Point(50, 152)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(84, 21)
        Me.TextBox8.TabIndex = 18
        '
        'TextBoxD2
        '
        Me.TextBoxD2.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxD2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxD2.ForeColor = System.Drawing.Color.White
        Me.TextBoxD2.Location = New System.Drawing.Point(238, 50)
        Me.TextBoxD2.MaxLength = 0
        Me.TextBoxD2.Name = "TextBoxD2"
        Me.TextBoxD2.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxD2.TabIndex = 15
        '
        'TextBoxD1
        '
        Me.TextBoxD1.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxD1.ForeColor = System.Drawing.Color.White
        Me.TextBoxD1.Location = New System.Drawing.Point(238, 28)
        Me.TextBoxD1.MaxLength = 0
        Me.TextBoxD1.Name = "TextBoxD1"
        Me.TextBoxD1.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxD1.TabIndex = 14
        '
        'TextBoxLib2
        '
        Me.TextBoxLib2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLib2.Location = New System.Drawing.Point(218, 101)
        Me.TextBoxLib2.MaxLength = 0
        Me.TextBoxLib2.Name = "TextBoxLib2"
        Me.TextBoxLib2.Size = New System.Drawing.Size(426, 21)
        Me.TextBoxLib2.TabIndex = 11
        Me.TextBoxLib2.WordWrap = False
        '
        'TextBoxLib1
        '
        Me.TextBoxLib1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLib1.Location = New System.Drawing.Point(218, 78)
        Me.TextBoxLib1.MaxLength = 0
        Me.TextBoxLib1.Name = "TextBoxLib1"
        Me.TextBoxLib1.Size = New System.Drawing.Size(426, 21)
        Me.TextBoxLib1.TabIndex = 10
        Me.TextBoxLib1.WordWrap = False
        '
        'TextBoxH2
        '
        Me.TextBoxH2.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxH2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxH2.ForeColor = System.Drawing.Color.White
        Me.TextBoxH2.Location = New System.Drawing.Point(134, 50)
        Me.TextBoxH2.MaxLength = 0
        Me.TextBoxH2.Name = "TextBoxH2"
        Me.TextBoxH2.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxH2.TabIndex = 9
        '
        'TextBoxH1
        '
        Me.TextBoxH1.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxH1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxH1.ForeColor = System.Drawing.Color.White
        Me.TextBoxH1.Location = New System.Drawing.Point(134, 28)
        Me.TextBoxH1.MaxLength = 0
        Me.TextBoxH1.Name = "TextBoxH1"
        Me.TextBoxH1.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxH1.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.Label6.Location = New System.Drawing.Point(0, 24)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(562, 1)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Label6"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.Label5.ForeColor = System.Drawing.Color.DarkRed
        Me.Label5.Location = New System.Drawing.Point(0, 75)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(562, 1)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Label5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "字体分类"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDetail
        '
        Me.TextBoxDetail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDetail.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxDetail.MaxLength = 0
        Me.TextBoxDetail.Multiline = True
        Me.TextBoxDetail.Name = "TextBoxDetail"
        Me.TextBoxDetail.ReadOnly = True
        Me.TextBoxDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxDetail.Size = New System.Drawing.Size(86, 260)
        Me.TextBoxDetail.TabIndex = 0
        Me.TextBoxDetail.WordWrap = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FontDialog1
        '
        Me.FontDialog1.ShowHelp = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 500
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "小提示"
        Me.ToolTip1.UseFading = False
        '
        'LineDistTypeContextMenuStrip
        '
        Me.LineDistTypeContextMenuStrip.Font = New System.Drawing.Font("新宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LineDistTypeContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem0, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.LineDistTypeContextMenuStrip.Name = "ContextMenuStrip1"
        Me.LineDistTypeContextMenuStrip.Size = New System.Drawing.Size(155, 70)
        Me.LineDistTypeContextMenuStrip.Text = "行间距设置"
        Me.ToolTip1.SetToolTip(Me.LineDistTypeContextMenuStrip, "设置行间距类型")
        '
        'ToolStripMenuItem0
        '
        Me.ToolStripMenuItem0.CheckOnClick = True
        Me.ToolStripMenuItem0.Name = "ToolStripMenuItem0"
        Me.ToolStripMenuItem0.Size = New System.Drawing.Size(154, 22)
        Me.ToolStripMenuItem0.Text = "行间距0 (推荐)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.CheckOnClick = True
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(154, 22)
        Me.ToolStripMenuItem1.Text = "行间距1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.CheckOnClick = True
        Me.ToolStripMenuItem2.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(154, 22)
        Me.ToolStripMenuItem2.Text = "行间距2"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.C2UpdToolStripMenuItem, Me.C2UpdateType0ToolStripMenuItem, Me.UpdDebugToolStripMenuItem2, Me.ToolStripSeparator50, Me.C2UpdateType1ToolStripMenuItem, Me.C2UpdateType2ToolStripMenuItem, Me.C2UpdateType3ToolStripMenuItem, Me.C2UpdateType4ToolStripMenuItem, Me.UpdDateIniToolStripMenuItem, Me.UpdateWidthNumberToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(166, 208)
        '
        'C2UpdToolStripMenuItem
        '
        Me.C2UpdToolStripMenuItem.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.C2UpdToolStripMenuItem.Image = CType(resources.GetObject("C2UpdToolStripMenuItem.Image"), System.Drawing.Image)
        Me.C2UpdToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.C2UpdToolStripMenuItem.Name = "C2UpdToolStripMenuItem"
        Me.C2UpdToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.C2UpdToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.C2UpdToolStripMenuItem.Text = "绘制"
        '
        'C2UpdateType0ToolStripMenuItem
        '
        Me.C2UpdateType0ToolStripMenuItem.Name = "C2UpdateType0ToolStripMenuItem"
        Me.C2UpdateType0ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.C2UpdateType0ToolStripMenuItem.Text = "更新"
        '
        'UpdDebugToolStripMenuItem2
        '
        Me.UpdDebugToolStripMenuItem2.Name = "UpdDebugToolStripMenuItem2"
        Me.UpdDebugToolStripMenuItem2.Size = New System.Drawing.Size(165, 22)
        Me.UpdDebugToolStripMenuItem2.Text = "更新-调试"
        '
        'ToolStripSeparator50
        '
        Me.ToolStripSeparator50.Name = "ToolStripSeparator50"
        Me.ToolStripSeparator50.Size = New System.Drawing.Size(162, 6)
        '
        'C2UpdateType1ToolStripMenuItem
        '
        Me.C2UpdateType1ToolStripMenuItem.Name = "C2UpdateType1ToolStripMenuItem"
        Me.C2UpdateType1ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.C2UpdateType1ToolStripMenuItem.Text = "更新-定位于曲面"
        '
        'C2UpdateType2ToolStripMenuItem
        '
        Me.C2UpdateType2ToolStripMenuItem.Name = "C2UpdateType2ToolStripMenuItem"
        Me.C2UpdateType2ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.C2UpdateType2ToolStripMenuItem.Text = "更新-带贴合文字"
        '
        'C2UpdateType3ToolStripMenuItem
        '
        Me.C2UpdateType3ToolStripMenuItem.Name = "C2UpdateType3ToolStripMenuItem"
        Me.C2UpdateType3ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.C2UpdateType3ToolStripMenuItem.Text = "更新-带实体文字"
        '
        'C2UpdateType4ToolStripMenuItem
        '
        Me.C2UpdateType4ToolStripMenuItem.Name = "C2UpdateType4ToolStripMenuItem"
        Me.C2UpdateType4ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.C2UpdateType4ToolStripMenuItem.Text = "更新-带投影文字"
        '
        'UpdDateIniToolStripMenuItem
        '
        Me.UpdDateIniToolStripMenuItem.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.UpdDateIniToolStripMenuItem.Image = CType(resources.GetObject("UpdDateIniToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UpdDateIniToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UpdDateIniToolStripMenuItem.Name = "UpdDateIniToolStripMenuItem"
        Me.UpdDateIniToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.UpdDateIniToolStripMenuItem.Text = "更新-原始文字"
        '
        'UpdateWidthNumberToolStripMenuItem
        '
        Me.UpdateWidthNumberToolStripMenuItem.Image = CType(resources.GetObject("UpdateWidthNumberToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UpdateWidthNumberToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UpdateWidthNumberToolStripMenuItem.Name = "UpdateWidthNumberToolStripMenuItem"
        Me.UpdateWidthNumberToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.UpdateWidthNumberToolStripMenuItem.Text = "更新-根据编号"
        '
        'TimerMouseMove
        '
        Me.TimerMouseMove.Enabled = True
        Me.TimerMouseMove.Interval = 10
        '
        'ContextMenuStrip_NormalAngle
        '
        Me.ContextMenuStrip_NormalAngle.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PickFaceToolStripMenuItem, Me.InputScaleToolStripMenuItem})
        Me.ContextMenuStrip_NormalAngle.Name = "ContextMenuStrip_NormalAngle"
        Me.ContextMenuStrip_NormalAngle.Size = New System.Drawing.Size(173, 48)
        '
        'PickFaceToolStripMenuItem
        '
        Me.PickFaceToolStripMenuItem.Name = "PickFaceToolStripMenuItem"
        Me.PickFaceToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.PickFaceToolStripMenuItem.Text = "从曲面上获取"
        '
        'InputScaleToolStripMenuItem
        '
        Me.InputScaleToolStripMenuItem.Name = "InputScaleToolStripMenuItem"
        Me.InputScaleToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.InputScaleToolStripMenuItem.Text = "直接输入压缩系数"
        '
        'RadialRefRtBoxIndexContextMenuStrip
        '
        Me.RadialRefRtBoxIndexContextMenuStrip.Font = New System.Drawing.Font("新宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadialRefRtBoxIndexContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem01, Me.ToolStripMenuItem02, Me.ToolStripMenuItem03, Me.ToolStripMenuItem04, Me.ToolStripMenuItem05, Me.ToolStripMenuItem06, Me.ToolStripMenuItem07, Me.ToolStripMenuItem08, Me.ToolStripMenuItem09, Me.ToolStripMenuItem10})
        Me.RadialRefRtBoxIndexContextMenuStrip.Name = "ContextMenuStrip1"
        Me.RadialRefRtBoxIndexContextMenuStrip.Size = New System.Drawing.Size(105, 224)
        '
        'ToolStripMenuItem01
        '
        Me.ToolStripMenuItem01.CheckOnClick = True
        Me.ToolStripMenuItem01.Name = "ToolStripMenuItem01"
        Me.ToolStripMenuItem01.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem01.Text = "1 区"
        '
        'ToolStripMenuItem02
        '
        Me.ToolStripMenuItem02.CheckOnClick = True
        Me.ToolStripMenuItem02.Name = "ToolStripMenuItem02"
        Me.ToolStripMenuItem02.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem02.Text = "2 区"
        '
        'ToolStripMenuItem03
        '
        Me.ToolStripMenuItem03.CheckOnClick = True
        Me.ToolStripMenuItem03.Name = "ToolStripMenuItem03"
        Me.ToolStripMenuItem03.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem03.Text = "3 区"
        '
        'ToolStripMenuItem04
        '
        Me.ToolStripMenuItem04.CheckOnClick = True
        Me.ToolStripMenuItem04.Name = "ToolStripMenuItem04"
        Me.ToolStripMenuItem04.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem04.Text = "4 区"
        '
        'ToolStripMenuItem05
        '
        Me.ToolStripMenuItem05.CheckOnClick = True
        Me.ToolStripMenuItem05.Name = "ToolStripMenuItem05"
        Me.ToolStripMenuItem05.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem05.Text = "5 区"
        '
        'ToolStripMenuItem06
        '
        Me.ToolStripMenuItem06.CheckOnClick = True
        Me.ToolStripMenuItem06.Name = "ToolStripMenuItem06"
        Me.ToolStripMenuItem06.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem06.Text = "6 区"
        '
        'ToolStripMenuItem07
        '
        Me.ToolStripMenuItem07.CheckOnClick = True
        Me.ToolStripMenuItem07.Name = "ToolStripMenuItem07"
        Me.ToolStripMenuItem07.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem07.Text = "7 区"
        '
        'ToolStripMenuItem08
        '
        Me.ToolStripMenuItem08.CheckOnClick = True
        Me.ToolStripMenuItem08.Name = "ToolStripMenuItem08"
        Me.ToolStripMenuItem08.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem08.Text = "8 区"
        '
        'ToolStripMenuItem09
        '
        Me.ToolStripMenuItem09.CheckOnClick = True
        Me.ToolStripMenuItem09.Name = "ToolStripMenuItem09"
        Me.ToolStripMenuItem09.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem09.Text = "9 区"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem10.Text = "10 区"
        '
        'AngleRefRtBoxIndexContextMenuStrip
        '
        Me.AngleRefRtBoxIndexContextMenuStrip.Font = New System.Drawing.Font("新宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.AngleRefRtBoxIndexContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1A, Me.ToolStripMenuItem2A, Me.ToolStripMenuItem3A, Me.ToolStripMenuItem4A, Me.ToolStripMenuItem5A, Me.ToolStripMenuItem6A, Me.ToolStripMenuItem7A, Me.ToolStripMenuItem8A, Me.ToolStripMenuItem9A, Me.ToolStripMenuItem10A})
        Me.AngleRefRtBoxIndexContextMenuStrip.Name = "ContextMenuStrip1"
        Me.AngleRefRtBoxIndexContextMenuStrip.Size = New System.Drawing.Size(105, 224)
        '
        'ToolStripMenuItem1A
        '
        Me.ToolStripMenuItem1A.CheckOnClick = True
        Me.ToolStripMenuItem1A.Name = "ToolStripMenuItem1A"
        Me.ToolStripMenuItem1A.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem1A.Text = "1 区"
        '
        'ToolStripMenuItem2A
        '
        Me.ToolStripMenuItem2A.CheckOnClick = True
        Me.ToolStripMenuItem2A.Name = "ToolStripMenuItem2A"
        Me.ToolStripMenuItem2A.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem2A.Text = "2 区"
        '
        'ToolStripMenuItem3A
        '
        Me.ToolStripMenuItem3A.CheckOnClick = True
        Me.ToolStripMenuItem3A.Name = "ToolStripMenuItem3A"
        Me.ToolStripMenuItem3A.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem3A.Text = "3 区"
        '
        'ToolStripMenuItem4A
        '
        Me.ToolStripMenuItem4A.CheckOnClick = True
        Me.ToolStripMenuItem4A.Name = "ToolStripMenuItem4A"
        Me.ToolStripMenuItem4A.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem4A.Text = "4 区"
        '
        'ToolStripMenuItem5A
        '
        Me.ToolStripMenuItem5A.CheckOnClick = True
        Me.ToolStripMenuItem5A.Name = "ToolStripMenuItem5A"
        Me.ToolStripMenuItem5A.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem5A.Text = "5 区"
        '
        'ToolStripMenuItem6A
        '
        Me.ToolStripMenuItem6A.CheckOnClick = True
        Me.ToolStripMenuItem6A.Name = "ToolStripMenuItem6A"
        Me.ToolStripMenuItem6A.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem6A.Text = "6 区"
        '
        'ToolStripMenuItem7A
        '
        Me.ToolStripMenuItem7A.CheckOnClick = True
        Me.ToolStripMenuItem7A.Name = "ToolStripMenuItem7A"
        Me.ToolStripMenuItem7A.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem7A.Text = "7 区"
        '
        'ToolStripMenuItem8A
        '
        Me.ToolStripMenuItem8A.CheckOnClick = True
        Me.ToolStripMenuItem8A.Name = "ToolStripMenuItem8A"
        Me.ToolStripMenuItem8A.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem8A.Text = "8 区"
        '
        'ToolStripMenuItem9A
        '
        Me.ToolStripMenuItem9A.CheckOnClick = True
        Me.ToolStripMenuItem9A.Name = "ToolStripMenuItem9A"
        Me.ToolStripMenuItem9A.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem9A.Text = "9 区"
        '
        'ToolStripMenuItem10A
        '
        Me.ToolStripMenuItem10A.Name = "ToolStripMenuItem10A"
        Me.ToolStripMenuItem10A.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripMenuItem10A.Text = "10 区"
        '
        'TireFaceHilightContextMenuStrip
        '
        Me.TireFaceHilightContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HilightNowFaceToolStripMenuItem, Me.HilightFaceToolStripMenuItem, Me.SideWallBotHilightToolStripMenuItem})
        Me.TireFaceHilightContextMenuStrip.Name = "ContextMenuStrip1"
        Me.TireFaceHilightContextMenuStrip.Size = New System.Drawing.Size(221, 70)
        '
        'HilightNowFaceToolStripMenuItem
        '
        Me.HilightNowFaceToolStripMenuItem.ForeColor = System.Drawing.Color.Maroon
        Me.HilightNowFaceToolStripMenuItem.Name = "HilightNowFaceToolStripMenuItem"
        Me.HilightNowFaceToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.HilightNowFaceToolStripMenuItem.Text = "高亮显示当前文字对应曲面"
        '
        'HilightFaceToolStripMenuItem
        '
        Me.HilightFaceToolStripMenuItem.ForeColor = System.Drawing.Color.Maroon
        Me.HilightFaceToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.HilightFaceToolStripMenuItem.Name = "HilightFaceToolStripMenuItem"
        Me.HilightFaceToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.HilightFaceToolStripMenuItem.Text = "高亮显示胎侧公共曲面"
        '
        'SideWallBotHilightToolStripMenuItem
        '
        Me.SideWallBotHilightToolStripMenuItem.ForeColor = System.Drawing.Color.Maroon
        Me.SideWallBotHilightToolStripMenuItem.Name = "SideWallBotHilightToolStripMenuItem"
        Me.SideWallBotHilightToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SideWallBotHilightToolStripMenuItem.Text = "高亮显示侧模底面"
        '
        'TimerNowFace
        '
        Me.TimerNowFace.Interval = 1000
        '
        'ClearTireFaceContextMenuStrip
        '
        Me.ClearTireFaceContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearNowTireFaceToolStripMenuItem, Me.ClearTireFaceToolStripMenuItem, Me.ClearSideBotFaceToolStripMenuItem, Me.ClearAllFaceToolStripMenuItem})
        Me.ClearTireFaceContextMenuStrip.Name = "ContextMenuStrip1"
        Me.ClearTireFaceContextMenuStrip.Size = New System.Drawing.Size(197, 92)
        '
        'ClearNowTireFaceToolStripMenuItem
        '
        Me.ClearNowTireFaceToolStripMenuItem.ForeColor = System.Drawing.Color.Maroon
        Me.ClearNowTireFaceToolStripMenuItem.Name = "ClearNowTireFaceToolStripMenuItem"
        Me.ClearNowTireFaceToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ClearNowTireFaceToolStripMenuItem.Text = "清空当前文字对应曲面"
        '
        'ClearTireFaceToolStripMenuItem
        '
        Me.ClearTireFaceToolStripMenuItem.ForeColor = System.Drawing.Color.Maroon
        Me.ClearTireFaceToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.ClearTireFaceToolStripMenuItem.Name = "ClearTireFaceToolStripMenuItem"
        Me.ClearTireFaceToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ClearTireFaceToolStripMenuItem.Text = "清空胎侧公共曲面"
        '
        'ClearSideBotFaceToolStripMenuItem
        '
        Me.ClearSideBotFaceToolStripMenuItem.ForeColor = System.Drawing.Color.Maroon
        Me.ClearSideBotFaceToolStripMenuItem.Name = "ClearSideBotFaceToolStripMenuItem"
        Me.ClearSideBotFaceToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ClearSideBotFaceToolStripMenuItem.Text = "清空侧模底面"
        '
        'ClearAllFaceToolStripMenuItem
        '
        Me.ClearAllFaceToolStripMenuItem.ForeColor = System.Drawing.Color.Maroon
        Me.ClearAllFaceToolStripMenuItem.Name = "ClearAllFaceToolStripMenuItem"
        Me.ClearAllFaceToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ClearAllFaceToolStripMenuItem.Text = "清空全部曲面"
        '
        'TimerFace
        '
        Me.TimerFace.Interval = 1000
        '
        'TimerBotFace
        '
        Me.TimerBotFace.Interval = 1000
        '
        'UnWrapCurveToolStripMenuItem
        '
        Me.UnWrapCurveToolStripMenuItem.Image = CType(resources.GetObject("UnWrapCurveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UnWrapCurveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UnWrapCurveToolStripMenuItem.Name = "UnWrapCurveToolStripMenuItem"
        Me.UnWrapCurveToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.UnWrapCurveToolStripMenuItem.Text = "曲面文字按照锥面展开 (非参数化)"
        '
        'UnWrapCurveToolStripButton
        '
        Me.UnWrapCurveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UnWrapCurveToolStripButton.Image = CType(resources.GetObject("UnWrapCurveToolStripButton.Image"), System.Drawing.Image)
        Me.UnWrapCurveToolStripButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.UnWrapCurveToolStripButton.Name = "UnWrapCurveToolStripButton"
        Me.UnWrapCurveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.UnWrapCurveToolStripButton.ToolTipText = "贴合、投影、重定位到曲面的文字，按照文字的平均排布圆对应的锥面，进行展开 (非参数化)"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(946, 676)
        Me.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Controls.Add(Me.SplitTotal)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "FormMain"
        Me.Padding = New System.Windows.Forms.Padding(2, 0, 2, 2)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "圆弧文字"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.SplitTotal.Panel1.ResumeLayout(False)
        Me.SplitTotal.Panel2.ResumeLayout(False)
        CType(Me.SplitTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitTotal.ResumeLayout(False)
        Me.Split_UP.Panel1.ResumeLayout(False)
        Me.Split_UP.Panel2.ResumeLayout(False)
        CType(Me.Split_UP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_UP.ResumeLayout(False)
        Me.SplitRT1234567890.Panel1.ResumeLayout(False)
        Me.SplitRT1234567890.Panel2.ResumeLayout(False)
        CType(Me.SplitRT1234567890, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitRT1234567890.ResumeLayout(False)
        Me.SplitRT12.Panel1.ResumeLayout(False)
        Me.SplitRT12.Panel2.ResumeLayout(False)
        CType(Me.SplitRT12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitRT12.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitRT34567890.Panel1.ResumeLayout(False)
        Me.SplitRT34567890.Panel2.ResumeLayout(False)
        CType(Me.SplitRT34567890, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitRT34567890.ResumeLayout(False)
        Me.SplitRT3456.Panel1.ResumeLayout(False)
        Me.SplitRT3456.Panel2.ResumeLayout(False)
        CType(Me.SplitRT3456, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitRT3456.ResumeLayout(False)
        Me.SplitRT34.Panel1.ResumeLayout(False)
        Me.SplitRT34.Panel2.ResumeLayout(False)
        CType(Me.SplitRT34, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitRT34.ResumeLayout(False)
        Me.SplitRT56.Panel1.ResumeLayout(False)
        Me.SplitRT56.Panel2.ResumeLayout(False)
        CType(Me.SplitRT56, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitRT56.ResumeLayout(False)
        Me.SplitRT7890.Panel1.ResumeLayout(False)
        Me.SplitRT7890.Panel2.ResumeLayout(False)
        CType(Me.SplitRT7890, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitRT7890.ResumeLayout(False)
        Me.SplitRT78.Panel1.ResumeLayout(False)
        Me.SplitRT78.Panel2.ResumeLayout(False)
        CType(Me.SplitRT78, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitRT78.ResumeLayout(False)
        Me.SplitRT90.Panel1.ResumeLayout(False)
        Me.SplitRT90.Panel2.ResumeLayout(False)
        CType(Me.SplitRT90, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitRT90.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBoxOther.ResumeLayout(False)
        Me.GroupBoxOther.PerformLayout()
        Me.ContextMenuStripFontJust.ResumeLayout(False)
        Me.GroupBox_TextAngle.ResumeLayout(False)
        Me.GroupBox_TextAngle.PerformLayout()
        Me.GroupBoxFillType.ResumeLayout(False)
        Me.GroupBoxFillType.PerformLayout()
        Me.GroupBox_Local_HZK.ResumeLayout(False)
        Me.GroupBox_Local_HZK.PerformLayout()
        Me.GroupBoxLineToLine.ResumeLayout(False)
        Me.GroupBoxLineToLine.PerformLayout()
        Me.Panel_AngleLocation.ResumeLayout(False)
        Me.Panel_AngleLocation.PerformLayout()
        Me.GroupBoxAlign.ResumeLayout(False)
        Me.GroupBoxAlign.PerformLayout()
        Me.GroupBoxMth.ResumeLayout(False)
        Me.GroupBoxMth.PerformLayout()
        Me.GroupBoxOut.ResumeLayout(False)
        Me.GroupBoxOut.PerformLayout()
        Me.GroupBoxArc.ResumeLayout(False)
        Me.GroupBoxArc.PerformLayout()
        Me.SplitBottom.Panel1.ResumeLayout(False)
        Me.SplitBottom.Panel2.ResumeLayout(False)
        Me.SplitBottom.Panel2.PerformLayout()
        CType(Me.SplitBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitBottom.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.PanelFontLib.ResumeLayout(False)
        Me.CharPairDistContextMenuStrip.ResumeLayout(False)
        Me.LineDistTypeContextMenuStrip.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip_NormalAngle.ResumeLayout(False)
        Me.RadialRefRtBoxIndexContextMenuStrip.ResumeLayout(False)
        Me.AngleRefRtBoxIndexContextMenuStrip.ResumeLayout(False)
        Me.TireFaceHilightContextMenuStrip.ResumeLayout(False)
        Me.ClearTireFaceContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
