Partial Class FormHZK
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormHZK))
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.TextBox_AngDelat = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox_RadDelat = New System.Windows.Forms.TextBox()
        Me.TextBox_ConerRad = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox_Width = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBoxTotalLen_F = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBoxTotalLen_Y = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBox_FullCircle = New System.Windows.Forms.TextBox()
        Me.TextBoxArcLen = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBoxLen = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_CenExten = New System.Windows.Forms.TextBox()
        Me.ChkHZK_CenLine = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxCenRadius = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxHoleCinkDia = New System.Windows.Forms.TextBox()
        Me.TextBoxHoleDia = New System.Windows.Forms.TextBox()
        Me.LabelSelectText = New System.Windows.Forms.Label()
        Me.ImageListBtn = New System.Windows.Forms.ImageList(Me.components)
        Me.CheckBoxHzkToLine = New System.Windows.Forms.CheckBox()
        Me.CheckBoxVirtual = New System.Windows.Forms.CheckBox()
        Me.LabelDepth = New System.Windows.Forms.Label()
        Me.TextBoxThick = New System.Windows.Forms.TextBox()
        Me.TextBoxBand = New System.Windows.Forms.TextBox()
        Me.TextBoxDalbezoLinkDepth = New System.Windows.Forms.TextBox()
        Me.TextBoxBoundaryOffsetDist = New System.Windows.Forms.TextBox()
        Me.TextBoxHoleDepth = New System.Windows.Forms.TextBox()
        Me.TextBoxLeftRightAngle = New System.Windows.Forms.TextBox()
        Me.CheckBoxOnlyGetHzkSectionData = New System.Windows.Forms.CheckBox()
        Me.TextBoxThreadDepth = New System.Windows.Forms.TextBox()
        Me.CheckBoxCreateNormalHzk = New System.Windows.Forms.CheckBox()
        Me.LabelSaveSetup = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBoxBottomDia = New System.Windows.Forms.TextBox()
        Me.TextBoxNormalHzkDepth = New System.Windows.Forms.TextBox()
        Me.TextBoxNormalHzkBotBoltDepth = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label54 = New System.Windows.Forms.Label()
        Me.LabelSetWorkViewToNow = New System.Windows.Forms.Label()
        Me.TextBoxHoleNum = New System.Windows.Forms.TextBox()
        Me.TextBoxAddSmallHzkHole = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxArcArrayNum = New System.Windows.Forms.TextBox()
        Me.TextBoxArcArrayLen = New System.Windows.Forms.TextBox()
        Me.TextBox_BoundOffset = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox_BoundNum = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox_ConerRad2 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CheckBox_Upd = New System.Windows.Forms.CheckBox()
        Me.CheckBox_AutoHZK = New System.Windows.Forms.CheckBox()
        Me.TextBox_AutoLenDelat = New System.Windows.Forms.TextBox()
        Me.TextBox_AutoRadDelat = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBoxArcAngle = New System.Windows.Forms.TextBox()
        Me.Rdb_C = New System.Windows.Forms.RadioButton()
        Me.GroupBoxAutoNormalScale = New System.Windows.Forms.GroupBox()
        Me.Rdb_AccurateNormal = New System.Windows.Forms.RadioButton()
        Me.Rdb_RoughNormal = New System.Windows.Forms.RadioButton()
        Me.Rdb_NoneNormal = New System.Windows.Forms.RadioButton()
        Me.Rdb_Y = New System.Windows.Forms.RadioButton()
        Me.Rdb_F = New System.Windows.Forms.RadioButton()
        Me.ChkBoxArcLenLock = New System.Windows.Forms.CheckBox()
        Me.TextBox_LockArcLen = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox_HzkName = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxAddHoleInSmallHzk = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.LabelMore = New System.Windows.Forms.Label()
        Me.CheckBoxMoveHole = New System.Windows.Forms.CheckBox()
        Me.LabelHoleMove = New System.Windows.Forms.Label()
        Me.CheckBoxDrawHole = New System.Windows.Forms.CheckBox()
        Me.ComboBoxBoltName = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.RdbDiaAuto = New System.Windows.Forms.RadioButton()
        Me.RdbDiaManu = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.RdbNumAuto = New System.Windows.Forms.RadioButton()
        Me.RdbNumManu = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBoxEndDist = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CheckBoxBoundaryOffsetAuto = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TextBoxHzkLayer = New System.Windows.Forms.TextBox()
        Me.PanelAuto = New System.Windows.Forms.Panel()
        Me.CheckBoxHideText = New System.Windows.Forms.CheckBox()
        Me.RdbLayerDefault = New System.Windows.Forms.RadioButton()
        Me.RdbLayerSpecify = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.ChkHighLight = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDrawQiCao = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDrawDalbezoQiCao = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.CheckBoxDrawSection = New System.Windows.Forms.CheckBox()
        Me.TextBoxDrillToolTipAngle = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.MidThickContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HzkThickToolStripMenuItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HzkThickToolStripMenuItem_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HzkThickToolStripMenuItem_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HzkThickToolStripMenuItem_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HzkThickToolStripMenuItem_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBoxNormalHzkBotBoltLen = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TextBoxNormalHzkBotBoltWidth = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Rdb_Fang = New System.Windows.Forms.RadioButton()
        Me.Rdb_Yuan = New System.Windows.Forms.RadioButton()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Rdb_DepthMid = New System.Windows.Forms.RadioButton()
        Me.Rdb_DepthSide = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.RdbBotFace_Ini = New System.Windows.Forms.RadioButton()
        Me.RdbBotFace_Plan = New System.Windows.Forms.RadioButton()
        Me.RdbBotFace_Cone = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Rdb_Mid = New System.Windows.Forms.RadioButton()
        Me.Rdb_Start = New System.Windows.Forms.RadioButton()
        Me.Rdb_End = New System.Windows.Forms.RadioButton()
        Me.PanelManu = New System.Windows.Forms.Panel()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TextBox_SideWidth = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.TextBox_SlotWidth = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RdbSlotWidthFixed = New System.Windows.Forms.RadioButton()
        Me.RdbSideWidthFixed = New System.Windows.Forms.RadioButton()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBoxAutoNormalScale.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.PanelAuto.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.MidThickContextMenuStrip.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.FlowLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.PanelManu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnOk
        '
        Me.BtnOk.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BtnOk.Location = New System.Drawing.Point(402, 638)
        Me.BtnOk.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(42, 22)
        Me.BtnOk.TabIndex = 1
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BtnCancel.Location = New System.Drawing.Point(305, 638)
        Me.BtnCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(42, 22)
        Me.BtnCancel.TabIndex = 2
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnApply
        '
        Me.BtnApply.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnApply.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnApply.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BtnApply.Location = New System.Drawing.Point(353, 638)
        Me.BtnApply.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(42, 22)
        Me.BtnApply.TabIndex = 3
        Me.BtnApply.Text = "更新"
        Me.BtnApply.UseVisualStyleBackColor = False
        '
        'TextBox_AngDelat
        '
        Me.TextBox_AngDelat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_AngDelat.Location = New System.Drawing.Point(134, 104)
        Me.TextBox_AngDelat.Name = "TextBox_AngDelat"
        Me.TextBox_AngDelat.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_AngDelat.TabIndex = 9
        Me.TextBox_AngDelat.Text = "0"
        Me.TextBox_AngDelat.WordWrap = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label19.Location = New System.Drawing.Point(94, 106)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(11, 12)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "*"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label19, "选取一个目标点来设置活字块排布角度，参考点为活字块原始中心角")
        '
        'TextBox_RadDelat
        '
        Me.TextBox_RadDelat.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBox_RadDelat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_RadDelat.ForeColor = System.Drawing.Color.White
        Me.TextBox_RadDelat.Location = New System.Drawing.Point(134, 82)
        Me.TextBox_RadDelat.Name = "TextBox_RadDelat"
        Me.TextBox_RadDelat.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_RadDelat.TabIndex = 7
        Me.TextBox_RadDelat.Text = "0"
        Me.TextBox_RadDelat.WordWrap = False
        '
        'TextBox_ConerRad
        '
        Me.TextBox_ConerRad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_ConerRad.Location = New System.Drawing.Point(100, 16)
        Me.TextBox_ConerRad.Name = "TextBox_ConerRad"
        Me.TextBox_ConerRad.Size = New System.Drawing.Size(36, 21)
        Me.TextBox_ConerRad.TabIndex = 13
        Me.TextBox_ConerRad.Text = "5"
        Me.TextBox_ConerRad.WordWrap = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 12)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "圆角半径：外圈"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Width
        '
        Me.TextBox_Width.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Width.Location = New System.Drawing.Point(76, 122)
        Me.TextBox_Width.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_Width.MaxLength = 0
        Me.TextBox_Width.Name = "TextBox_Width"
        Me.TextBox_Width.Size = New System.Drawing.Size(136, 21)
        Me.TextBox_Width.TabIndex = 11
        Me.TextBox_Width.Text = "24"
        Me.TextBox_Width.WordWrap = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(4, 124)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 12)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "宽度(径向)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.TextBoxTotalLen_F)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(210, 24)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "方活块"
        '
        'TextBoxTotalLen_F
        '
        Me.TextBoxTotalLen_F.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.TextBoxTotalLen_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTotalLen_F.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxTotalLen_F.Location = New System.Drawing.Point(72, 2)
        Me.TextBoxTotalLen_F.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTotalLen_F.MaxLength = 0
        Me.TextBoxTotalLen_F.Name = "TextBoxTotalLen_F"
        Me.TextBoxTotalLen_F.ReadOnly = True
        Me.TextBoxTotalLen_F.Size = New System.Drawing.Size(136, 21)
        Me.TextBoxTotalLen_F.TabIndex = 2
        Me.TextBoxTotalLen_F.Text = "30"
        Me.TextBoxTotalLen_F.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(2, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "外轮廓总长"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label1, "三个因素会影响到本数值：1活字块半径  2活字块宽度  3活字块的圆倒角  当这三个数据中的任意一个发生变化时，要重新输入本数据，并回到主界面更新")
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ItemSize = New System.Drawing.Size(48, 20)
        Me.TabControl1.Location = New System.Drawing.Point(0, 2)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowToolTips = True
        Me.TabControl1.Size = New System.Drawing.Size(218, 52)
        Me.TabControl1.TabIndex = 122
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.TextBoxTotalLen_Y)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(210, 24)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "圆活块"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(2, 4)
        Me.Label18.Margin = New System.Windows.Forms.Padding(0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 12)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "外轮廓总长"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label18, "三个因素会影响到本数值：1活字块半径  2活字块宽度  3活字块的圆倒角  当这三个数据中的任意一个发生变化时，要重新输入本数据，并回到主界面更新")
        '
        'TextBoxTotalLen_Y
        '
        Me.TextBoxTotalLen_Y.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.TextBoxTotalLen_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTotalLen_Y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxTotalLen_Y.Location = New System.Drawing.Point(72, 2)
        Me.TextBoxTotalLen_Y.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTotalLen_Y.MaxLength = 0
        Me.TextBoxTotalLen_Y.Name = "TextBoxTotalLen_Y"
        Me.TextBoxTotalLen_Y.ReadOnly = True
        Me.TextBoxTotalLen_Y.Size = New System.Drawing.Size(136, 21)
        Me.TextBoxTotalLen_Y.TabIndex = 2
        Me.TextBoxTotalLen_Y.Text = "30"
        Me.TextBoxTotalLen_Y.WordWrap = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.TextBox_FullCircle)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(210, 24)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "整圆活块"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(2, 4)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(53, 12)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "整圆直径"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label40, "三个因素会影响到本数值：1活字块半径  2活字块宽度  3活字块的圆倒角  当这三个数据中的任意一个发生变化时，要重新输入本数据，并回到主界面更新")
        '
        'TextBox_FullCircle
        '
        Me.TextBox_FullCircle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_FullCircle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_FullCircle.Location = New System.Drawing.Point(72, 2)
        Me.TextBox_FullCircle.Name = "TextBox_FullCircle"
        Me.TextBox_FullCircle.Size = New System.Drawing.Size(136, 21)
        Me.TextBox_FullCircle.TabIndex = 1
        Me.TextBox_FullCircle.Text = "40"
        Me.TextBox_FullCircle.WordWrap = False
        '
        'TextBoxArcLen
        '
        Me.TextBoxArcLen.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.TextBoxArcLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxArcLen.Location = New System.Drawing.Point(76, 72)
        Me.TextBoxArcLen.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxArcLen.MaxLength = 0
        Me.TextBoxArcLen.Name = "TextBoxArcLen"
        Me.TextBoxArcLen.ReadOnly = True
        Me.TextBoxArcLen.Size = New System.Drawing.Size(136, 21)
        Me.TextBoxArcLen.TabIndex = 0
        Me.TextBoxArcLen.Text = "30"
        Me.TextBoxArcLen.WordWrap = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(4, 74)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "中心线弧长"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLen
        '
        Me.TextBoxLen.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.TextBoxLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLen.Location = New System.Drawing.Point(76, 50)
        Me.TextBoxLen.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLen.MaxLength = 0
        Me.TextBoxLen.Name = "TextBoxLen"
        Me.TextBoxLen.ReadOnly = True
        Me.TextBoxLen.Size = New System.Drawing.Size(136, 21)
        Me.TextBoxLen.TabIndex = 0
        Me.TextBoxLen.Text = "120"
        Me.TextBoxLen.WordWrap = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(4, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 12)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "中心线弦长"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label15, "三个因素会影响到本数值：1活字块半径  2活字块宽度  3活字块的圆倒角  当这三个数据中的任意一个发生变化时，要重新输入本数据，并回到主界面更新")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(110, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "**"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label2, "通过两个点在半径上的增量来修改活字块中心半径")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(110, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "**"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label3, "通过两个点的角度增量来修改活字块排布角度")
        '
        'TextBox_CenExten
        '
        Me.TextBox_CenExten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CenExten.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_CenExten.Location = New System.Drawing.Point(134, 148)
        Me.TextBox_CenExten.Name = "TextBox_CenExten"
        Me.TextBox_CenExten.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_CenExten.TabIndex = 95
        Me.TextBox_CenExten.Text = "5"
        Me.TextBox_CenExten.WordWrap = False
        '
        'ChkHZK_CenLine
        '
        Me.ChkHZK_CenLine.AutoSize = True
        Me.ChkHZK_CenLine.Checked = True
        Me.ChkHZK_CenLine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkHZK_CenLine.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ChkHZK_CenLine.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ChkHZK_CenLine.Location = New System.Drawing.Point(4, 148)
        Me.ChkHZK_CenLine.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkHZK_CenLine.Name = "ChkHZK_CenLine"
        Me.ChkHZK_CenLine.Size = New System.Drawing.Size(124, 16)
        Me.ChkHZK_CenLine.TabIndex = 94
        Me.ChkHZK_CenLine.Text = "绘制中心线 延伸量"
        Me.ChkHZK_CenLine.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 96
        Me.Label4.Text = "中心半径"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCenRadius
        '
        Me.TextBoxCenRadius.BackColor = System.Drawing.Color.Moccasin
        Me.TextBoxCenRadius.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCenRadius.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxCenRadius.Location = New System.Drawing.Point(134, 170)
        Me.TextBoxCenRadius.Name = "TextBoxCenRadius"
        Me.TextBoxCenRadius.ReadOnly = True
        Me.TextBoxCenRadius.Size = New System.Drawing.Size(80, 21)
        Me.TextBoxCenRadius.TabIndex = 97
        Me.TextBoxCenRadius.Text = "5"
        Me.TextBoxCenRadius.WordWrap = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 99
        Me.Label6.Text = "半径偏移"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "角度偏移"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(110, 172)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 12)
        Me.Label8.TabIndex = 102
        Me.Label8.Text = "**"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label8, "通过两个点在半径上的增量来修改排布中心半径")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(94, 172)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 101
        Me.Label9.Text = "*"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label9, "选取一个目标点设置文字的排布半径，参考点为活字块原始中心半径")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 20
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label24.Location = New System.Drawing.Point(138, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 12)
        Me.Label24.TabIndex = 111
        Me.Label24.Text = "**"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label24, "通过两个点确定圆周上的距离(弧长)")
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label34.Location = New System.Drawing.Point(110, 128)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 12)
        Me.Label34.TabIndex = 132
        Me.Label34.Text = "**"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label34, "通过两个点的角度增量来修改活字块排布角度")
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("新宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(94, 84)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(11, 12)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "*"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label20, "选取一个目标点设置活字块半径增量，参考点为活字块原始中心半径")
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(6, 4)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 136
        Me.Label17.Text = "活字块名称"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label17, "三个因素会影响到本数值：1活字块半径  2活字块宽度  3活字块的圆倒角  当这三个数据中的任意一个发生变化时，要重新输入本数据，并回到主界面更新")
        '
        'TextBoxHoleCinkDia
        '
        Me.TextBoxHoleCinkDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHoleCinkDia.Location = New System.Drawing.Point(186, 88)
        Me.TextBoxHoleCinkDia.Name = "TextBoxHoleCinkDia"
        Me.TextBoxHoleCinkDia.ReadOnly = True
        Me.TextBoxHoleCinkDia.Size = New System.Drawing.Size(28, 21)
        Me.TextBoxHoleCinkDia.TabIndex = 146
        Me.TextBoxHoleCinkDia.Text = "16"
        Me.ToolTip1.SetToolTip(Me.TextBoxHoleCinkDia, "沉孔直径")
        '
        'TextBoxHoleDia
        '
        Me.TextBoxHoleDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHoleDia.Location = New System.Drawing.Point(124, 88)
        Me.TextBoxHoleDia.Name = "TextBoxHoleDia"
        Me.TextBoxHoleDia.ReadOnly = True
        Me.TextBoxHoleDia.Size = New System.Drawing.Size(28, 21)
        Me.TextBoxHoleDia.TabIndex = 145
        Me.TextBoxHoleDia.Text = "10"
        Me.ToolTip1.SetToolTip(Me.TextBoxHoleDia, "底孔直径")
        '
        'LabelSelectText
        '
        Me.LabelSelectText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSelectText.ImageIndex = 0
        Me.LabelSelectText.ImageList = Me.ImageListBtn
        Me.LabelSelectText.Location = New System.Drawing.Point(192, 80)
        Me.LabelSelectText.Name = "LabelSelectText"
        Me.LabelSelectText.Size = New System.Drawing.Size(24, 22)
        Me.LabelSelectText.TabIndex = 163
        Me.LabelSelectText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectText, "选择曲线文字")
        '
        'ImageListBtn
        '
        Me.ImageListBtn.ImageStream = CType(resources.GetObject("ImageListBtn.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListBtn.TransparentColor = System.Drawing.Color.White
        Me.ImageListBtn.Images.SetKeyName(0, "PickGreenMid.png")
        '
        'CheckBoxHzkToLine
        '
        Me.CheckBoxHzkToLine.AutoSize = True
        Me.CheckBoxHzkToLine.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxHzkToLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxHzkToLine.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxHzkToLine.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxHzkToLine.Location = New System.Drawing.Point(228, 476)
        Me.CheckBoxHzkToLine.Name = "CheckBoxHzkToLine"
        Me.CheckBoxHzkToLine.Size = New System.Drawing.Size(105, 16)
        Me.CheckBoxHzkToLine.TabIndex = 165
        Me.CheckBoxHzkToLine.Text = "创建直线活字块"
        Me.ToolTip1.SetToolTip(Me.CheckBoxHzkToLine, "活字块不进行圆弧化处理")
        Me.CheckBoxHzkToLine.UseVisualStyleBackColor = False
        '
        'CheckBoxVirtual
        '
        Me.CheckBoxVirtual.AutoSize = True
        Me.CheckBoxVirtual.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxVirtual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxVirtual.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxVirtual.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxVirtual.Location = New System.Drawing.Point(228, 586)
        Me.CheckBoxVirtual.Name = "CheckBoxVirtual"
        Me.CheckBoxVirtual.Size = New System.Drawing.Size(105, 16)
        Me.CheckBoxVirtual.TabIndex = 167
        Me.CheckBoxVirtual.Text = "仅用于轮廓指示"
        Me.ToolTip1.SetToolTip(Me.CheckBoxVirtual, "当前活字块不绘制实体曲线，仅仅用于显示轮廓限制的范围，用于避开排气线和排气孔")
        Me.CheckBoxVirtual.UseVisualStyleBackColor = False
        '
        'LabelDepth
        '
        Me.LabelDepth.AutoSize = True
        Me.LabelDepth.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDepth.Location = New System.Drawing.Point(4, 40)
        Me.LabelDepth.Name = "LabelDepth"
        Me.LabelDepth.Size = New System.Drawing.Size(53, 12)
        Me.LabelDepth.TabIndex = 138
        Me.LabelDepth.Text = "中部厚度"
        Me.LabelDepth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelDepth, "支持三种厚度：中部厚度，最薄处的厚度，最厚处的厚度。注意，根据曲面轮廓形状的不同，最薄或最厚的位置可能是中间、里圈或外圈！")
        '
        'TextBoxThick
        '
        Me.TextBoxThick.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxThick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxThick.Location = New System.Drawing.Point(62, 38)
        Me.TextBoxThick.Name = "TextBoxThick"
        Me.TextBoxThick.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxThick.TabIndex = 139
        Me.TextBoxThick.Text = "18"
        Me.ToolTip1.SetToolTip(Me.TextBoxThick, "本颜色文本框中的数据可以传递到活字槽和活字块加工界面")
        Me.TextBoxThick.WordWrap = False
        '
        'TextBoxBand
        '
        Me.TextBoxBand.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxBand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBand.Location = New System.Drawing.Point(178, 38)
        Me.TextBoxBand.Name = "TextBoxBand"
        Me.TextBoxBand.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxBand.TabIndex = 141
        Me.TextBoxBand.Text = "5"
        Me.ToolTip1.SetToolTip(Me.TextBoxBand, "本颜色文本框中的数据可以传递到活字槽和活字块加工界面")
        Me.TextBoxBand.WordWrap = False
        '
        'TextBoxDalbezoLinkDepth
        '
        Me.TextBoxDalbezoLinkDepth.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxDalbezoLinkDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDalbezoLinkDepth.Location = New System.Drawing.Point(62, 60)
        Me.TextBoxDalbezoLinkDepth.Name = "TextBoxDalbezoLinkDepth"
        Me.TextBoxDalbezoLinkDepth.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxDalbezoLinkDepth.TabIndex = 145
        Me.TextBoxDalbezoLinkDepth.Text = "10"
        Me.ToolTip1.SetToolTip(Me.TextBoxDalbezoLinkDepth, "本颜色文本框中的数据可以传递到活字槽和活字块加工界面")
        Me.TextBoxDalbezoLinkDepth.WordWrap = False
        '
        'TextBoxBoundaryOffsetDist
        '
        Me.TextBoxBoundaryOffsetDist.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxBoundaryOffsetDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBoundaryOffsetDist.Location = New System.Drawing.Point(62, 104)
        Me.TextBoxBoundaryOffsetDist.Name = "TextBoxBoundaryOffsetDist"
        Me.TextBoxBoundaryOffsetDist.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxBoundaryOffsetDist.TabIndex = 147
        Me.TextBoxBoundaryOffsetDist.Text = "1.5"
        Me.ToolTip1.SetToolTip(Me.TextBoxBoundaryOffsetDist, "本颜色文本框中的数据可以传递到活字槽和活字块加工界面")
        Me.TextBoxBoundaryOffsetDist.WordWrap = False
        '
        'TextBoxHoleDepth
        '
        Me.TextBoxHoleDepth.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxHoleDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHoleDepth.Location = New System.Drawing.Point(178, 60)
        Me.TextBoxHoleDepth.Name = "TextBoxHoleDepth"
        Me.TextBoxHoleDepth.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxHoleDepth.TabIndex = 143
        Me.TextBoxHoleDepth.Text = "12"
        Me.ToolTip1.SetToolTip(Me.TextBoxHoleDepth, "本颜色文本框中的数据可以传递到活字块加工界面")
        Me.TextBoxHoleDepth.WordWrap = False
        '
        'TextBoxLeftRightAngle
        '
        Me.TextBoxLeftRightAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLeftRightAngle.Location = New System.Drawing.Point(136, 258)
        Me.TextBoxLeftRightAngle.Name = "TextBoxLeftRightAngle"
        Me.TextBoxLeftRightAngle.Size = New System.Drawing.Size(80, 21)
        Me.TextBoxLeftRightAngle.TabIndex = 176
        Me.TextBoxLeftRightAngle.Text = "0.0"
        Me.ToolTip1.SetToolTip(Me.TextBoxLeftRightAngle, "注意：仅方活字块有效！")
        Me.TextBoxLeftRightAngle.WordWrap = False
        '
        'CheckBoxOnlyGetHzkSectionData
        '
        Me.CheckBoxOnlyGetHzkSectionData.AutoSize = True
        Me.CheckBoxOnlyGetHzkSectionData.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxOnlyGetHzkSectionData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxOnlyGetHzkSectionData.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxOnlyGetHzkSectionData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxOnlyGetHzkSectionData.Location = New System.Drawing.Point(302, 398)
        Me.CheckBoxOnlyGetHzkSectionData.Name = "CheckBoxOnlyGetHzkSectionData"
        Me.CheckBoxOnlyGetHzkSectionData.Size = New System.Drawing.Size(105, 16)
        Me.CheckBoxOnlyGetHzkSectionData.TabIndex = 177
        Me.CheckBoxOnlyGetHzkSectionData.Text = "只计算剖面数据"
        Me.ToolTip1.SetToolTip(Me.CheckBoxOnlyGetHzkSectionData, "勾选此项，不绘制剖面的实体曲线，只取得剖面数据")
        Me.CheckBoxOnlyGetHzkSectionData.UseVisualStyleBackColor = False
        '
        'TextBoxThreadDepth
        '
        Me.TextBoxThreadDepth.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxThreadDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxThreadDepth.Location = New System.Drawing.Point(62, 82)
        Me.TextBoxThreadDepth.Name = "TextBoxThreadDepth"
        Me.TextBoxThreadDepth.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxThreadDepth.TabIndex = 158
        Me.TextBoxThreadDepth.Text = "8"
        Me.ToolTip1.SetToolTip(Me.TextBoxThreadDepth, "本颜色文本框中的数据可以传递到活字块加工界面")
        Me.TextBoxThreadDepth.WordWrap = False
        '
        'CheckBoxCreateNormalHzk
        '
        Me.CheckBoxCreateNormalHzk.AutoSize = True
        Me.CheckBoxCreateNormalHzk.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxCreateNormalHzk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxCreateNormalHzk.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxCreateNormalHzk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxCreateNormalHzk.Location = New System.Drawing.Point(2, 16)
        Me.CheckBoxCreateNormalHzk.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxCreateNormalHzk.Name = "CheckBoxCreateNormalHzk"
        Me.CheckBoxCreateNormalHzk.Size = New System.Drawing.Size(81, 16)
        Me.CheckBoxCreateNormalHzk.TabIndex = 178
        Me.CheckBoxCreateNormalHzk.Text = "法向活字块"
        Me.ToolTip1.SetToolTip(Me.CheckBoxCreateNormalHzk, "将活字块变换到曲面对应点的法向位置")
        Me.CheckBoxCreateNormalHzk.UseVisualStyleBackColor = False
        '
        'LabelSaveSetup
        '
        Me.LabelSaveSetup.AutoSize = True
        Me.LabelSaveSetup.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSaveSetup.Location = New System.Drawing.Point(228, 614)
        Me.LabelSaveSetup.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelSaveSetup.Name = "LabelSaveSetup"
        Me.LabelSaveSetup.Size = New System.Drawing.Size(173, 12)
        Me.LabelSaveSetup.TabIndex = 171
        Me.LabelSaveSetup.Text = "将当前界面设置保存为启动模板"
        Me.LabelSaveSetup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSaveSetup, "将本界面配置保存为默认的启动设置")
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label25.Location = New System.Drawing.Point(0, 2)
        Me.Label25.Margin = New System.Windows.Forms.Padding(0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 12)
        Me.Label25.TabIndex = 180
        Me.Label25.Text = "底部小槽："
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label25, "法向活字槽底部小槽，用来破坏性退出镶嵌的钢片或铝片")
        '
        'Label49
        '
        Me.Label49.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label49.Location = New System.Drawing.Point(0, 0)
        Me.Label49.Margin = New System.Windows.Forms.Padding(0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(53, 16)
        Me.Label49.TabIndex = 188
        Me.Label49.Text = "底部形状"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label49, "可以根据用户的要求来设置槽底部曲面的形状")
        '
        'Label51
        '
        Me.Label51.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label51.Location = New System.Drawing.Point(0, 0)
        Me.Label51.Margin = New System.Windows.Forms.Padding(0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(53, 16)
        Me.Label51.TabIndex = 188
        Me.Label51.Text = "深度类型"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label51, "可以根据用户的要求来设置深度的标注位置")
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(4, 96)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "中心线角度"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label35, "中心线两个端点相对于圆心的夹角(注意！这个角度与外轮廓最大角度是不相等的)")
        '
        'TextBoxBottomDia
        '
        Me.TextBoxBottomDia.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxBottomDia.Location = New System.Drawing.Point(161, 15)
        Me.TextBoxBottomDia.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxBottomDia.Name = "TextBoxBottomDia"
        Me.TextBoxBottomDia.Size = New System.Drawing.Size(50, 14)
        Me.TextBoxBottomDia.TabIndex = 195
        Me.TextBoxBottomDia.Text = "5"
        Me.TextBoxBottomDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBoxBottomDia, "底部小槽中心的圆孔的直径")
        Me.TextBoxBottomDia.WordWrap = False
        '
        'TextBoxNormalHzkDepth
        '
        Me.TextBoxNormalHzkDepth.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxNormalHzkDepth.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxNormalHzkDepth.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxNormalHzkDepth.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxNormalHzkDepth.Name = "TextBoxNormalHzkDepth"
        Me.TextBoxNormalHzkDepth.Size = New System.Drawing.Size(58, 14)
        Me.TextBoxNormalHzkDepth.TabIndex = 184
        Me.TextBoxNormalHzkDepth.Text = "2.5"
        Me.TextBoxNormalHzkDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBoxNormalHzkDepth, "本颜色文本框中的数据可以传递到刻字加工界面")
        Me.TextBoxNormalHzkDepth.WordWrap = False
        '
        'TextBoxNormalHzkBotBoltDepth
        '
        Me.TextBoxNormalHzkBotBoltDepth.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxNormalHzkBotBoltDepth.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxNormalHzkBotBoltDepth.Location = New System.Drawing.Point(108, 15)
        Me.TextBoxNormalHzkBotBoltDepth.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxNormalHzkBotBoltDepth.Name = "TextBoxNormalHzkBotBoltDepth"
        Me.TextBoxNormalHzkBotBoltDepth.Size = New System.Drawing.Size(52, 14)
        Me.TextBoxNormalHzkBotBoltDepth.TabIndex = 186
        Me.TextBoxNormalHzkBotBoltDepth.Text = "5"
        Me.TextBoxNormalHzkBotBoltDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBoxNormalHzkBotBoltDepth, "本颜色文本框中的数据可以传递到刻字加工界面")
        Me.TextBoxNormalHzkBotBoltDepth.WordWrap = False
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label53.ImageIndex = 1
        Me.Label53.ImageList = Me.ImageList1
        Me.Label53.Location = New System.Drawing.Point(396, 584)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(20, 20)
        Me.Label53.TabIndex = 193
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label53, "当前位置视图")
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
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label54.ImageIndex = 0
        Me.Label54.ImageList = Me.ImageList1
        Me.Label54.Location = New System.Drawing.Point(422, 584)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(20, 20)
        Me.Label54.TabIndex = 192
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label54, "WCS零点位置视图")
        '
        'LabelSetWorkViewToNow
        '
        Me.LabelSetWorkViewToNow.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSetWorkViewToNow.ImageIndex = 2
        Me.LabelSetWorkViewToNow.ImageList = Me.ImageList1
        Me.LabelSetWorkViewToNow.Location = New System.Drawing.Point(370, 584)
        Me.LabelSetWorkViewToNow.Name = "LabelSetWorkViewToNow"
        Me.LabelSetWorkViewToNow.Size = New System.Drawing.Size(20, 20)
        Me.LabelSetWorkViewToNow.TabIndex = 191
        Me.LabelSetWorkViewToNow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSetWorkViewToNow, "指定位置的视图")
        '
        'TextBoxHoleNum
        '
        Me.TextBoxHoleNum.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxHoleNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHoleNum.Location = New System.Drawing.Point(164, 0)
        Me.TextBoxHoleNum.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TextBoxHoleNum.Name = "TextBoxHoleNum"
        Me.TextBoxHoleNum.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxHoleNum.TabIndex = 150
        Me.TextBoxHoleNum.Text = "2"
        Me.TextBoxHoleNum.WordWrap = False
        '
        'TextBoxAddSmallHzkHole
        '
        Me.TextBoxAddSmallHzkHole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAddSmallHzkHole.Location = New System.Drawing.Point(176, 40)
        Me.TextBoxAddSmallHzkHole.Name = "TextBoxAddSmallHzkHole"
        Me.TextBoxAddSmallHzkHole.Size = New System.Drawing.Size(38, 21)
        Me.TextBoxAddSmallHzkHole.TabIndex = 163
        Me.TextBoxAddSmallHzkHole.Text = "2"
        Me.TextBoxAddSmallHzkHole.WordWrap = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 103
        Me.Label10.Text = "周向数量"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxArcArrayNum
        '
        Me.TextBoxArcArrayNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxArcArrayNum.Location = New System.Drawing.Point(62, 16)
        Me.TextBoxArcArrayNum.Name = "TextBoxArcArrayNum"
        Me.TextBoxArcArrayNum.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxArcArrayNum.TabIndex = 105
        Me.TextBoxArcArrayNum.Text = "0"
        Me.TextBoxArcArrayNum.WordWrap = False
        '
        'TextBoxArcArrayLen
        '
        Me.TextBoxArcArrayLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxArcArrayLen.Location = New System.Drawing.Point(162, 16)
        Me.TextBoxArcArrayLen.Name = "TextBoxArcArrayLen"
        Me.TextBoxArcArrayLen.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxArcArrayLen.TabIndex = 106
        Me.TextBoxArcArrayLen.Text = "0"
        Me.TextBoxArcArrayLen.WordWrap = False
        '
        'TextBox_BoundOffset
        '
        Me.TextBox_BoundOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_BoundOffset.Location = New System.Drawing.Point(134, 60)
        Me.TextBox_BoundOffset.Name = "TextBox_BoundOffset"
        Me.TextBox_BoundOffset.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_BoundOffset.TabIndex = 117
        Me.TextBox_BoundOffset.Text = "0.5"
        Me.TextBox_BoundOffset.WordWrap = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(4, 62)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(113, 12)
        Me.Label28.TabIndex = 116
        Me.Label28.Text = "边框间距(向里偏移)"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_BoundNum
        '
        Me.TextBox_BoundNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_BoundNum.Location = New System.Drawing.Point(134, 38)
        Me.TextBox_BoundNum.Name = "TextBox_BoundNum"
        Me.TextBox_BoundNum.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_BoundNum.TabIndex = 115
        Me.TextBox_BoundNum.Text = "1"
        Me.TextBox_BoundNum.WordWrap = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(4, 40)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 12)
        Me.Label29.TabIndex = 114
        Me.Label29.Text = "边框圈数"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_ConerRad2
        '
        Me.TextBox_ConerRad2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_ConerRad2.Location = New System.Drawing.Point(178, 16)
        Me.TextBox_ConerRad2.Name = "TextBox_ConerRad2"
        Me.TextBox_ConerRad2.Size = New System.Drawing.Size(36, 21)
        Me.TextBox_ConerRad2.TabIndex = 119
        Me.TextBox_ConerRad2.Text = "5"
        Me.TextBox_ConerRad2.WordWrap = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(144, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 120
        Me.Label22.Text = "里圈"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox_Upd
        '
        Me.CheckBox_Upd.AutoSize = True
        Me.CheckBox_Upd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Upd.Location = New System.Drawing.Point(228, 640)
        Me.CheckBox_Upd.Name = "CheckBox_Upd"
        Me.CheckBox_Upd.Size = New System.Drawing.Size(69, 16)
        Me.CheckBox_Upd.TabIndex = 121
        Me.CheckBox_Upd.Text = "同步更新"
        Me.CheckBox_Upd.UseVisualStyleBackColor = True
        Me.CheckBox_Upd.Visible = False
        '
        'CheckBox_AutoHZK
        '
        Me.CheckBox_AutoHZK.AutoSize = True
        Me.CheckBox_AutoHZK.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_AutoHZK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_AutoHZK.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_AutoHZK.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBox_AutoHZK.Location = New System.Drawing.Point(4, 82)
        Me.CheckBox_AutoHZK.Name = "CheckBox_AutoHZK"
        Me.CheckBox_AutoHZK.Size = New System.Drawing.Size(93, 16)
        Me.CheckBox_AutoHZK.TabIndex = 122
        Me.CheckBox_AutoHZK.Text = "自动调整尺寸"
        Me.CheckBox_AutoHZK.UseVisualStyleBackColor = False
        '
        'TextBox_AutoLenDelat
        '
        Me.TextBox_AutoLenDelat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_AutoLenDelat.Location = New System.Drawing.Point(86, 122)
        Me.TextBox_AutoLenDelat.Name = "TextBox_AutoLenDelat"
        Me.TextBox_AutoLenDelat.Size = New System.Drawing.Size(72, 21)
        Me.TextBox_AutoLenDelat.TabIndex = 124
        Me.TextBox_AutoLenDelat.Text = "0"
        Me.TextBox_AutoLenDelat.WordWrap = False
        '
        'TextBox_AutoRadDelat
        '
        Me.TextBox_AutoRadDelat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_AutoRadDelat.Location = New System.Drawing.Point(86, 100)
        Me.TextBox_AutoRadDelat.Name = "TextBox_AutoRadDelat"
        Me.TextBox_AutoRadDelat.Size = New System.Drawing.Size(72, 21)
        Me.TextBox_AutoRadDelat.TabIndex = 123
        Me.TextBox_AutoRadDelat.Text = "0"
        Me.TextBox_AutoRadDelat.WordWrap = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 126
        Me.Label5.Text = "周向单边间隙"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label23.Location = New System.Drawing.Point(4, 102)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 12)
        Me.Label23.TabIndex = 125
        Me.Label23.Text = "径向单边间隙"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxArcAngle
        '
        Me.TextBoxArcAngle.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.TextBoxArcAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxArcAngle.Location = New System.Drawing.Point(76, 94)
        Me.TextBoxArcAngle.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxArcAngle.MaxLength = 0
        Me.TextBoxArcAngle.Name = "TextBoxArcAngle"
        Me.TextBoxArcAngle.ReadOnly = True
        Me.TextBoxArcAngle.Size = New System.Drawing.Size(136, 21)
        Me.TextBoxArcAngle.TabIndex = 0
        Me.TextBoxArcAngle.Text = "120"
        Me.TextBoxArcAngle.WordWrap = False
        '
        'Rdb_C
        '
        Me.Rdb_C.AutoSize = True
        Me.Rdb_C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_C.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rdb_C.Location = New System.Drawing.Point(138, 6)
        Me.Rdb_C.Name = "Rdb_C"
        Me.Rdb_C.Size = New System.Drawing.Size(70, 16)
        Me.Rdb_C.TabIndex = 129
        Me.Rdb_C.TabStop = True
        Me.Rdb_C.Text = "整圆活块"
        Me.Rdb_C.UseVisualStyleBackColor = True
        '
        'GroupBoxAutoNormalScale
        '
        Me.GroupBoxAutoNormalScale.Controls.Add(Me.Rdb_AccurateNormal)
        Me.GroupBoxAutoNormalScale.Controls.Add(Me.Rdb_RoughNormal)
        Me.GroupBoxAutoNormalScale.Controls.Add(Me.Rdb_NoneNormal)
        Me.GroupBoxAutoNormalScale.Location = New System.Drawing.Point(2, 36)
        Me.GroupBoxAutoNormalScale.Name = "GroupBoxAutoNormalScale"
        Me.GroupBoxAutoNormalScale.Size = New System.Drawing.Size(212, 48)
        Me.GroupBoxAutoNormalScale.TabIndex = 151
        Me.GroupBoxAutoNormalScale.TabStop = False
        Me.GroupBoxAutoNormalScale.Text = "自动法向角"
        '
        'Rdb_AccurateNormal
        '
        Me.Rdb_AccurateNormal.AutoSize = True
        Me.Rdb_AccurateNormal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_AccurateNormal.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rdb_AccurateNormal.Location = New System.Drawing.Point(136, 18)
        Me.Rdb_AccurateNormal.Name = "Rdb_AccurateNormal"
        Me.Rdb_AccurateNormal.Size = New System.Drawing.Size(70, 16)
        Me.Rdb_AccurateNormal.TabIndex = 132
        Me.Rdb_AccurateNormal.TabStop = True
        Me.Rdb_AccurateNormal.Text = "精确控制"
        Me.Rdb_AccurateNormal.UseVisualStyleBackColor = True
        '
        'Rdb_RoughNormal
        '
        Me.Rdb_RoughNormal.AutoSize = True
        Me.Rdb_RoughNormal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_RoughNormal.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rdb_RoughNormal.Location = New System.Drawing.Point(54, 18)
        Me.Rdb_RoughNormal.Name = "Rdb_RoughNormal"
        Me.Rdb_RoughNormal.Size = New System.Drawing.Size(70, 16)
        Me.Rdb_RoughNormal.TabIndex = 131
        Me.Rdb_RoughNormal.TabStop = True
        Me.Rdb_RoughNormal.Text = "粗略控制"
        Me.Rdb_RoughNormal.UseVisualStyleBackColor = True
        '
        'Rdb_NoneNormal
        '
        Me.Rdb_NoneNormal.AutoSize = True
        Me.Rdb_NoneNormal.Checked = True
        Me.Rdb_NoneNormal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_NoneNormal.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rdb_NoneNormal.Location = New System.Drawing.Point(6, 18)
        Me.Rdb_NoneNormal.Name = "Rdb_NoneNormal"
        Me.Rdb_NoneNormal.Size = New System.Drawing.Size(34, 16)
        Me.Rdb_NoneNormal.TabIndex = 130
        Me.Rdb_NoneNormal.TabStop = True
        Me.Rdb_NoneNormal.Text = "无"
        Me.Rdb_NoneNormal.UseVisualStyleBackColor = True
        '
        'Rdb_Y
        '
        Me.Rdb_Y.AutoSize = True
        Me.Rdb_Y.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_Y.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rdb_Y.Location = New System.Drawing.Point(72, 6)
        Me.Rdb_Y.Name = "Rdb_Y"
        Me.Rdb_Y.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_Y.TabIndex = 128
        Me.Rdb_Y.TabStop = True
        Me.Rdb_Y.Text = "圆活块"
        Me.Rdb_Y.UseVisualStyleBackColor = True
        '
        'Rdb_F
        '
        Me.Rdb_F.AutoSize = True
        Me.Rdb_F.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_F.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rdb_F.Location = New System.Drawing.Point(6, 6)
        Me.Rdb_F.Name = "Rdb_F"
        Me.Rdb_F.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_F.TabIndex = 127
        Me.Rdb_F.TabStop = True
        Me.Rdb_F.Text = "方活块"
        Me.Rdb_F.UseVisualStyleBackColor = True
        '
        'ChkBoxArcLenLock
        '
        Me.ChkBoxArcLenLock.AutoSize = True
        Me.ChkBoxArcLenLock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkBoxArcLenLock.Location = New System.Drawing.Point(4, 126)
        Me.ChkBoxArcLenLock.Name = "ChkBoxArcLenLock"
        Me.ChkBoxArcLenLock.Size = New System.Drawing.Size(69, 16)
        Me.ChkBoxArcLenLock.TabIndex = 130
        Me.ChkBoxArcLenLock.Text = "弧长偏移"
        Me.ChkBoxArcLenLock.UseVisualStyleBackColor = True
        '
        'TextBox_LockArcLen
        '
        Me.TextBox_LockArcLen.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBox_LockArcLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_LockArcLen.ForeColor = System.Drawing.Color.White
        Me.TextBox_LockArcLen.Location = New System.Drawing.Point(134, 126)
        Me.TextBox_LockArcLen.Name = "TextBox_LockArcLen"
        Me.TextBox_LockArcLen.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_LockArcLen.TabIndex = 131
        Me.TextBox_LockArcLen.Text = "0"
        Me.TextBox_LockArcLen.WordWrap = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label27.Location = New System.Drawing.Point(104, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 12)
        Me.Label27.TabIndex = 133
        Me.Label27.Text = "弧长"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_HzkName
        '
        Me.TextBox_HzkName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_HzkName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_HzkName.Location = New System.Drawing.Point(78, 2)
        Me.TextBox_HzkName.Name = "TextBox_HzkName"
        Me.TextBox_HzkName.Size = New System.Drawing.Size(144, 21)
        Me.TextBox_HzkName.TabIndex = 137
        Me.TextBox_HzkName.Text = "商标活块"
        Me.TextBox_HzkName.WordWrap = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label33.Location = New System.Drawing.Point(108, 40)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(65, 12)
        Me.Label33.TabIndex = 140
        Me.Label33.Text = "配合面宽度"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label38.Location = New System.Drawing.Point(156, 90)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 12)
        Me.Label38.TabIndex = 147
        Me.Label38.Text = "沉孔"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label37.Location = New System.Drawing.Point(108, 62)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 12)
        Me.Label37.TabIndex = 142
        Me.Label37.Text = "螺纹底孔深"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label36.Location = New System.Drawing.Point(92, 90)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(29, 12)
        Me.Label36.TabIndex = 144
        Me.Label36.Text = "通孔"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.CheckBoxAddHoleInSmallHzk)
        Me.GroupBox9.Controls.Add(Me.TextBoxAddSmallHzkHole)
        Me.GroupBox9.Controls.Add(Me.Label42)
        Me.GroupBox9.Controls.Add(Me.LabelMore)
        Me.GroupBox9.Controls.Add(Me.CheckBoxMoveHole)
        Me.GroupBox9.Controls.Add(Me.LabelHoleMove)
        Me.GroupBox9.Controls.Add(Me.CheckBoxDrawHole)
        Me.GroupBox9.Controls.Add(Me.ComboBoxBoltName)
        Me.GroupBox9.Controls.Add(Me.Label32)
        Me.GroupBox9.Controls.Add(Me.FlowLayoutPanel2)
        Me.GroupBox9.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox9.Controls.Add(Me.Label21)
        Me.GroupBox9.Controls.Add(Me.TextBoxEndDist)
        Me.GroupBox9.Controls.Add(Me.Label38)
        Me.GroupBox9.Controls.Add(Me.Label36)
        Me.GroupBox9.Controls.Add(Me.TextBoxHoleDia)
        Me.GroupBox9.Controls.Add(Me.TextBoxHoleCinkDia)
        Me.GroupBox9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox9.Location = New System.Drawing.Point(228, 144)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox9.Size = New System.Drawing.Size(220, 164)
        Me.GroupBox9.TabIndex = 153
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "活字块连接孔"
        '
        'CheckBoxAddHoleInSmallHzk
        '
        Me.CheckBoxAddHoleInSmallHzk.AutoSize = True
        Me.CheckBoxAddHoleInSmallHzk.Checked = True
        Me.CheckBoxAddHoleInSmallHzk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAddHoleInSmallHzk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAddHoleInSmallHzk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxAddHoleInSmallHzk.Location = New System.Drawing.Point(4, 40)
        Me.CheckBoxAddHoleInSmallHzk.Name = "CheckBoxAddHoleInSmallHzk"
        Me.CheckBoxAddHoleInSmallHzk.Size = New System.Drawing.Size(105, 16)
        Me.CheckBoxAddHoleInSmallHzk.TabIndex = 164
        Me.CheckBoxAddHoleInSmallHzk.Text = "小活块加顶出孔"
        Me.CheckBoxAddHoleInSmallHzk.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label42.Location = New System.Drawing.Point(118, 42)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(53, 12)
        Me.Label42.TabIndex = 162
        Me.Label42.Text = "边缘距离"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMore
        '
        Me.LabelMore.AutoSize = True
        Me.LabelMore.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelMore.Location = New System.Drawing.Point(84, 20)
        Me.LabelMore.Name = "LabelMore"
        Me.LabelMore.Size = New System.Drawing.Size(29, 12)
        Me.LabelMore.TabIndex = 159
        Me.LabelMore.Text = "更多"
        Me.LabelMore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxMoveHole
        '
        Me.CheckBoxMoveHole.AutoSize = True
        Me.CheckBoxMoveHole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxMoveHole.Location = New System.Drawing.Point(2, 140)
        Me.CheckBoxMoveHole.Name = "CheckBoxMoveHole"
        Me.CheckBoxMoveHole.Size = New System.Drawing.Size(105, 16)
        Me.CheckBoxMoveHole.TabIndex = 161
        Me.CheckBoxMoveHole.Text = "调整连接孔位置"
        Me.CheckBoxMoveHole.UseVisualStyleBackColor = True
        '
        'LabelHoleMove
        '
        Me.LabelHoleMove.AutoSize = True
        Me.LabelHoleMove.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelHoleMove.Location = New System.Drawing.Point(120, 142)
        Me.LabelHoleMove.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelHoleMove.Name = "LabelHoleMove"
        Me.LabelHoleMove.Size = New System.Drawing.Size(29, 12)
        Me.LabelHoleMove.TabIndex = 160
        Me.LabelHoleMove.Text = "设置"
        Me.LabelHoleMove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxDrawHole
        '
        Me.CheckBoxDrawHole.AutoSize = True
        Me.CheckBoxDrawHole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxDrawHole.Location = New System.Drawing.Point(4, 18)
        Me.CheckBoxDrawHole.Name = "CheckBoxDrawHole"
        Me.CheckBoxDrawHole.Size = New System.Drawing.Size(81, 16)
        Me.CheckBoxDrawHole.TabIndex = 155
        Me.CheckBoxDrawHole.Text = "绘制连接孔"
        Me.CheckBoxDrawHole.UseVisualStyleBackColor = True
        '
        'ComboBoxBoltName
        '
        Me.ComboBoxBoltName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBoltName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxBoltName.FormattingEnabled = True
        Me.ComboBoxBoltName.Items.AddRange(New Object() {"M4", "M6", "M8", "M10", "M12", "M16"})
        Me.ComboBoxBoltName.Location = New System.Drawing.Point(38, 88)
        Me.ComboBoxBoltName.Name = "ComboBoxBoltName"
        Me.ComboBoxBoltName.Size = New System.Drawing.Size(48, 20)
        Me.ComboBoxBoltName.TabIndex = 159
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label32.Location = New System.Drawing.Point(2, 90)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(29, 12)
        Me.Label32.TabIndex = 158
        Me.Label32.Text = "螺钉"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.Label31)
        Me.FlowLayoutPanel2.Controls.Add(Me.RdbDiaAuto)
        Me.FlowLayoutPanel2.Controls.Add(Me.RdbDiaManu)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(2, 66)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(186, 18)
        Me.FlowLayoutPanel2.TabIndex = 157
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label31.Location = New System.Drawing.Point(0, 2)
        Me.Label31.Margin = New System.Windows.Forms.Padding(0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 12)
        Me.Label31.TabIndex = 104
        Me.Label31.Text = "孔径："
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbDiaAuto
        '
        Me.RdbDiaAuto.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RdbDiaAuto.AutoSize = True
        Me.RdbDiaAuto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbDiaAuto.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdbDiaAuto.Location = New System.Drawing.Point(42, 0)
        Me.RdbDiaAuto.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.RdbDiaAuto.Name = "RdbDiaAuto"
        Me.RdbDiaAuto.Size = New System.Drawing.Size(70, 16)
        Me.RdbDiaAuto.TabIndex = 128
        Me.RdbDiaAuto.TabStop = True
        Me.RdbDiaAuto.Text = "自动判断"
        Me.RdbDiaAuto.UseVisualStyleBackColor = True
        '
        'RdbDiaManu
        '
        Me.RdbDiaManu.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RdbDiaManu.AutoSize = True
        Me.RdbDiaManu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbDiaManu.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdbDiaManu.Location = New System.Drawing.Point(114, 0)
        Me.RdbDiaManu.Margin = New System.Windows.Forms.Padding(1, 0, 2, 0)
        Me.RdbDiaManu.Name = "RdbDiaManu"
        Me.RdbDiaManu.Size = New System.Drawing.Size(70, 16)
        Me.RdbDiaManu.TabIndex = 129
        Me.RdbDiaManu.TabStop = True
        Me.RdbDiaManu.Text = "手工指定"
        Me.RdbDiaManu.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.Label26)
        Me.FlowLayoutPanel1.Controls.Add(Me.RdbNumAuto)
        Me.FlowLayoutPanel1.Controls.Add(Me.RdbNumManu)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBoxHoleNum)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 114)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(210, 21)
        Me.FlowLayoutPanel1.TabIndex = 156
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label26.Location = New System.Drawing.Point(0, 4)
        Me.Label26.Margin = New System.Windows.Forms.Padding(0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 12)
        Me.Label26.TabIndex = 104
        Me.Label26.Text = "数量："
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbNumAuto
        '
        Me.RdbNumAuto.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RdbNumAuto.AutoSize = True
        Me.RdbNumAuto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbNumAuto.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdbNumAuto.Location = New System.Drawing.Point(42, 2)
        Me.RdbNumAuto.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.RdbNumAuto.Name = "RdbNumAuto"
        Me.RdbNumAuto.Size = New System.Drawing.Size(70, 16)
        Me.RdbNumAuto.TabIndex = 128
        Me.RdbNumAuto.TabStop = True
        Me.RdbNumAuto.Text = "自动判断"
        Me.RdbNumAuto.UseVisualStyleBackColor = True
        '
        'RdbNumManu
        '
        Me.RdbNumManu.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RdbNumManu.AutoSize = True
        Me.RdbNumManu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbNumManu.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdbNumManu.Location = New System.Drawing.Point(114, 2)
        Me.RdbNumManu.Margin = New System.Windows.Forms.Padding(1, 0, 2, 0)
        Me.RdbNumManu.Name = "RdbNumManu"
        Me.RdbNumManu.Size = New System.Drawing.Size(46, 16)
        Me.RdbNumManu.TabIndex = 129
        Me.RdbNumManu.TabStop = True
        Me.RdbNumManu.Text = "指定"
        Me.RdbNumManu.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.Location = New System.Drawing.Point(118, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 12)
        Me.Label21.TabIndex = 151
        Me.Label21.Text = "边缘距离"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxEndDist
        '
        Me.TextBoxEndDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxEndDist.Location = New System.Drawing.Point(176, 18)
        Me.TextBoxEndDist.Name = "TextBoxEndDist"
        Me.TextBoxEndDist.Size = New System.Drawing.Size(38, 21)
        Me.TextBoxEndDist.TabIndex = 150
        Me.TextBoxEndDist.Text = "8"
        Me.TextBoxEndDist.WordWrap = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.TextBoxThreadDepth)
        Me.GroupBox11.Controls.Add(Me.Label16)
        Me.GroupBox11.Controls.Add(Me.CheckBoxBoundaryOffsetAuto)
        Me.GroupBox11.Controls.Add(Me.Label11)
        Me.GroupBox11.Controls.Add(Me.TextBoxBoundaryOffsetDist)
        Me.GroupBox11.Controls.Add(Me.Label41)
        Me.GroupBox11.Controls.Add(Me.TextBoxDalbezoLinkDepth)
        Me.GroupBox11.Controls.Add(Me.Label27)
        Me.GroupBox11.Controls.Add(Me.TextBoxArcArrayNum)
        Me.GroupBox11.Controls.Add(Me.LabelDepth)
        Me.GroupBox11.Controls.Add(Me.TextBoxThick)
        Me.GroupBox11.Controls.Add(Me.Label10)
        Me.GroupBox11.Controls.Add(Me.TextBoxArcArrayLen)
        Me.GroupBox11.Controls.Add(Me.Label33)
        Me.GroupBox11.Controls.Add(Me.Label37)
        Me.GroupBox11.Controls.Add(Me.TextBoxHoleDepth)
        Me.GroupBox11.Controls.Add(Me.TextBoxBand)
        Me.GroupBox11.Controls.Add(Me.Label24)
        Me.GroupBox11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox11.Location = New System.Drawing.Point(228, 4)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(220, 132)
        Me.GroupBox11.TabIndex = 154
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "活字块阵列数量以及装配参数"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(4, 84)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 157
        Me.Label16.Text = "攻丝深度"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxBoundaryOffsetAuto
        '
        Me.CheckBoxBoundaryOffsetAuto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxBoundaryOffsetAuto.AutoSize = True
        Me.CheckBoxBoundaryOffsetAuto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxBoundaryOffsetAuto.Location = New System.Drawing.Point(108, 106)
        Me.CheckBoxBoundaryOffsetAuto.Name = "CheckBoxBoundaryOffsetAuto"
        Me.CheckBoxBoundaryOffsetAuto.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxBoundaryOffsetAuto.TabIndex = 156
        Me.CheckBoxBoundaryOffsetAuto.Text = "自动避空"
        Me.CheckBoxBoundaryOffsetAuto.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 146
        Me.Label11.Text = "避空距离"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label41.Location = New System.Drawing.Point(4, 62)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 12)
        Me.Label41.TabIndex = 144
        Me.Label41.Text = "连接孔深"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxHzkLayer
        '
        Me.TextBoxHzkLayer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHzkLayer.Location = New System.Drawing.Point(174, 18)
        Me.TextBoxHzkLayer.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxHzkLayer.Name = "TextBoxHzkLayer"
        Me.TextBoxHzkLayer.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxHzkLayer.TabIndex = 157
        Me.TextBoxHzkLayer.Text = "254"
        Me.TextBoxHzkLayer.WordWrap = False
        '
        'PanelAuto
        '
        Me.PanelAuto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAuto.Controls.Add(Me.Rdb_C)
        Me.PanelAuto.Controls.Add(Me.Rdb_F)
        Me.PanelAuto.Controls.Add(Me.GroupBoxAutoNormalScale)
        Me.PanelAuto.Controls.Add(Me.Label23)
        Me.PanelAuto.Controls.Add(Me.Rdb_Y)
        Me.PanelAuto.Controls.Add(Me.TextBox_AutoLenDelat)
        Me.PanelAuto.Controls.Add(Me.Label5)
        Me.PanelAuto.Controls.Add(Me.TextBox_AutoRadDelat)
        Me.PanelAuto.Location = New System.Drawing.Point(2, 106)
        Me.PanelAuto.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelAuto.Name = "PanelAuto"
        Me.PanelAuto.Size = New System.Drawing.Size(220, 148)
        Me.PanelAuto.TabIndex = 158
        '
        'CheckBoxHideText
        '
        Me.CheckBoxHideText.AutoSize = True
        Me.CheckBoxHideText.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxHideText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxHideText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxHideText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxHideText.Location = New System.Drawing.Point(228, 454)
        Me.CheckBoxHideText.Name = "CheckBoxHideText"
        Me.CheckBoxHideText.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxHideText.TabIndex = 160
        Me.CheckBoxHideText.Text = "隐藏文字"
        Me.CheckBoxHideText.UseVisualStyleBackColor = False
        '
        'RdbLayerDefault
        '
        Me.RdbLayerDefault.AutoSize = True
        Me.RdbLayerDefault.Checked = True
        Me.RdbLayerDefault.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbLayerDefault.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdbLayerDefault.Location = New System.Drawing.Point(4, 20)
        Me.RdbLayerDefault.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbLayerDefault.Name = "RdbLayerDefault"
        Me.RdbLayerDefault.Size = New System.Drawing.Size(94, 16)
        Me.RdbLayerDefault.TabIndex = 129
        Me.RdbLayerDefault.TabStop = True
        Me.RdbLayerDefault.Text = "和字体同一层"
        Me.RdbLayerDefault.UseVisualStyleBackColor = True
        '
        'RdbLayerSpecify
        '
        Me.RdbLayerSpecify.AutoSize = True
        Me.RdbLayerSpecify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbLayerSpecify.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdbLayerSpecify.Location = New System.Drawing.Point(108, 20)
        Me.RdbLayerSpecify.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbLayerSpecify.Name = "RdbLayerSpecify"
        Me.RdbLayerSpecify.Size = New System.Drawing.Size(58, 16)
        Me.RdbLayerSpecify.TabIndex = 130
        Me.RdbLayerSpecify.Text = "指定层"
        Me.RdbLayerSpecify.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RdbLayerSpecify)
        Me.GroupBox2.Controls.Add(Me.RdbLayerDefault)
        Me.GroupBox2.Controls.Add(Me.TextBoxHzkLayer)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Location = New System.Drawing.Point(2, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.Size = New System.Drawing.Size(220, 44)
        Me.GroupBox2.TabIndex = 162
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "活字块图层"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label13)
        Me.GroupBox10.Controls.Add(Me.Label20)
        Me.GroupBox10.Controls.Add(Me.TextBox_RadDelat)
        Me.GroupBox10.Controls.Add(Me.Label19)
        Me.GroupBox10.Controls.Add(Me.TextBox_AngDelat)
        Me.GroupBox10.Controls.Add(Me.TextBox_ConerRad)
        Me.GroupBox10.Controls.Add(Me.Label2)
        Me.GroupBox10.Controls.Add(Me.Label3)
        Me.GroupBox10.Controls.Add(Me.ChkHZK_CenLine)
        Me.GroupBox10.Controls.Add(Me.TextBox_CenExten)
        Me.GroupBox10.Controls.Add(Me.Label4)
        Me.GroupBox10.Controls.Add(Me.TextBoxCenRadius)
        Me.GroupBox10.Controls.Add(Me.Label6)
        Me.GroupBox10.Controls.Add(Me.Label7)
        Me.GroupBox10.Controls.Add(Me.Label9)
        Me.GroupBox10.Controls.Add(Me.Label8)
        Me.GroupBox10.Controls.Add(Me.Label34)
        Me.GroupBox10.Controls.Add(Me.TextBox_LockArcLen)
        Me.GroupBox10.Controls.Add(Me.ChkBoxArcLenLock)
        Me.GroupBox10.Controls.Add(Me.Label29)
        Me.GroupBox10.Controls.Add(Me.Label22)
        Me.GroupBox10.Controls.Add(Me.TextBox_BoundNum)
        Me.GroupBox10.Controls.Add(Me.TextBox_ConerRad2)
        Me.GroupBox10.Controls.Add(Me.Label28)
        Me.GroupBox10.Controls.Add(Me.TextBox_BoundOffset)
        Me.GroupBox10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox10.Location = New System.Drawing.Point(2, 288)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(220, 196)
        Me.GroupBox10.TabIndex = 152
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "活字块基本参数"
        '
        'ChkHighLight
        '
        Me.ChkHighLight.AutoSize = True
        Me.ChkHighLight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkHighLight.ForeColor = System.Drawing.Color.Maroon
        Me.ChkHighLight.Location = New System.Drawing.Point(112, 82)
        Me.ChkHighLight.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkHighLight.Name = "ChkHighLight"
        Me.ChkHighLight.Size = New System.Drawing.Size(69, 16)
        Me.ChkHighLight.TabIndex = 164
        Me.ChkHighLight.Text = "高亮显示"
        Me.ChkHighLight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkHighLight.UseVisualStyleBackColor = True
        '
        'CheckBoxDrawQiCao
        '
        Me.CheckBoxDrawQiCao.AutoSize = True
        Me.CheckBoxDrawQiCao.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxDrawQiCao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxDrawQiCao.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxDrawQiCao.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxDrawQiCao.Location = New System.Drawing.Point(228, 314)
        Me.CheckBoxDrawQiCao.Name = "CheckBoxDrawQiCao"
        Me.CheckBoxDrawQiCao.Size = New System.Drawing.Size(93, 16)
        Me.CheckBoxDrawQiCao.TabIndex = 166
        Me.CheckBoxDrawQiCao.Text = "活字块排气槽"
        Me.CheckBoxDrawQiCao.UseVisualStyleBackColor = False
        '
        'CheckBoxDrawDalbezoQiCao
        '
        Me.CheckBoxDrawDalbezoQiCao.AutoSize = True
        Me.CheckBoxDrawDalbezoQiCao.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxDrawDalbezoQiCao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxDrawDalbezoQiCao.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxDrawDalbezoQiCao.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxDrawDalbezoQiCao.Location = New System.Drawing.Point(332, 314)
        Me.CheckBoxDrawDalbezoQiCao.Name = "CheckBoxDrawDalbezoQiCao"
        Me.CheckBoxDrawDalbezoQiCao.Size = New System.Drawing.Size(93, 16)
        Me.CheckBoxDrawDalbezoQiCao.TabIndex = 168
        Me.CheckBoxDrawDalbezoQiCao.Text = "活字槽排气槽"
        Me.CheckBoxDrawDalbezoQiCao.UseVisualStyleBackColor = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label43.Location = New System.Drawing.Point(404, 358)
        Me.Label43.Margin = New System.Windows.Forms.Padding(0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(41, 12)
        Me.Label43.TabIndex = 169
        Me.Label43.Text = "示意图"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxDrawSection
        '
        Me.CheckBoxDrawSection.AutoSize = True
        Me.CheckBoxDrawSection.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxDrawSection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxDrawSection.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxDrawSection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxDrawSection.Location = New System.Drawing.Point(228, 398)
        Me.CheckBoxDrawSection.Name = "CheckBoxDrawSection"
        Me.CheckBoxDrawSection.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxDrawSection.TabIndex = 172
        Me.CheckBoxDrawSection.Text = "绘制剖面"
        Me.CheckBoxDrawSection.UseVisualStyleBackColor = False
        '
        'TextBoxDrillToolTipAngle
        '
        Me.TextBoxDrillToolTipAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDrillToolTipAngle.Location = New System.Drawing.Point(362, 420)
        Me.TextBoxDrillToolTipAngle.MaxLength = 0
        Me.TextBoxDrillToolTipAngle.Name = "TextBoxDrillToolTipAngle"
        Me.TextBoxDrillToolTipAngle.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxDrillToolTipAngle.TabIndex = 174
        Me.TextBoxDrillToolTipAngle.Text = "120"
        Me.TextBoxDrillToolTipAngle.WordWrap = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label45.Location = New System.Drawing.Point(232, 422)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(125, 12)
        Me.Label45.TabIndex = 173
        Me.Label45.Text = "螺纹底孔钻头尖角度数"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MidThickContextMenuStrip
        '
        Me.MidThickContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HzkThickToolStripMenuItem_0, Me.HzkThickToolStripMenuItem_1, Me.HzkThickToolStripMenuItem_2, Me.HzkThickToolStripMenuItem_3, Me.HzkThickToolStripMenuItem_4})
        Me.MidThickContextMenuStrip.Name = "ContextMenuStrip1"
        Me.MidThickContextMenuStrip.Size = New System.Drawing.Size(125, 114)
        Me.MidThickContextMenuStrip.Text = "中部厚度"
        '
        'HzkThickToolStripMenuItem_0
        '
        Me.HzkThickToolStripMenuItem_0.Name = "HzkThickToolStripMenuItem_0"
        Me.HzkThickToolStripMenuItem_0.Size = New System.Drawing.Size(124, 22)
        Me.HzkThickToolStripMenuItem_0.Text = "中部厚度"
        '
        'HzkThickToolStripMenuItem_1
        '
        Me.HzkThickToolStripMenuItem_1.Name = "HzkThickToolStripMenuItem_1"
        Me.HzkThickToolStripMenuItem_1.Size = New System.Drawing.Size(124, 22)
        Me.HzkThickToolStripMenuItem_1.Text = "最薄处厚"
        '
        'HzkThickToolStripMenuItem_2
        '
        Me.HzkThickToolStripMenuItem_2.Name = "HzkThickToolStripMenuItem_2"
        Me.HzkThickToolStripMenuItem_2.Size = New System.Drawing.Size(124, 22)
        Me.HzkThickToolStripMenuItem_2.Text = "最厚处厚"
        '
        'HzkThickToolStripMenuItem_3
        '
        Me.HzkThickToolStripMenuItem_3.Name = "HzkThickToolStripMenuItem_3"
        Me.HzkThickToolStripMenuItem_3.Size = New System.Drawing.Size(124, 22)
        Me.HzkThickToolStripMenuItem_3.Text = "里圈厚度"
        '
        'HzkThickToolStripMenuItem_4
        '
        Me.HzkThickToolStripMenuItem_4.Name = "HzkThickToolStripMenuItem_4"
        Me.HzkThickToolStripMenuItem_4.Size = New System.Drawing.Size(124, 22)
        Me.HzkThickToolStripMenuItem_4.Text = "外圈厚度"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label44.Location = New System.Drawing.Point(4, 260)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(125, 12)
        Me.Label44.TabIndex = 175
        Me.Label44.Text = "方活字块左右边线斜度"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxNormalHzkBotBoltLen
        '
        Me.TextBoxNormalHzkBotBoltLen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxNormalHzkBotBoltLen.Location = New System.Drawing.Point(2, 15)
        Me.TextBoxNormalHzkBotBoltLen.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxNormalHzkBotBoltLen.Name = "TextBoxNormalHzkBotBoltLen"
        Me.TextBoxNormalHzkBotBoltLen.Size = New System.Drawing.Size(52, 14)
        Me.TextBoxNormalHzkBotBoltLen.TabIndex = 179
        Me.TextBoxNormalHzkBotBoltLen.Text = "5"
        Me.TextBoxNormalHzkBotBoltLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxNormalHzkBotBoltLen.WordWrap = False
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label30.Location = New System.Drawing.Point(13, 2)
        Me.Label30.Margin = New System.Windows.Forms.Padding(0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 12)
        Me.Label30.TabIndex = 181
        Me.Label30.Text = "长度"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label46.Location = New System.Drawing.Point(66, 2)
        Me.Label46.Margin = New System.Windows.Forms.Padding(0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(29, 12)
        Me.Label46.TabIndex = 183
        Me.Label46.Text = "宽度"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxNormalHzkBotBoltWidth
        '
        Me.TextBoxNormalHzkBotBoltWidth.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxNormalHzkBotBoltWidth.Location = New System.Drawing.Point(55, 15)
        Me.TextBoxNormalHzkBotBoltWidth.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxNormalHzkBotBoltWidth.Name = "TextBoxNormalHzkBotBoltWidth"
        Me.TextBoxNormalHzkBotBoltWidth.Size = New System.Drawing.Size(52, 14)
        Me.TextBoxNormalHzkBotBoltWidth.TabIndex = 182
        Me.TextBoxNormalHzkBotBoltWidth.Text = "5"
        Me.TextBoxNormalHzkBotBoltWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxNormalHzkBotBoltWidth.WordWrap = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(84, 18)
        Me.Label47.Margin = New System.Windows.Forms.Padding(0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(65, 12)
        Me.Label47.TabIndex = 185
        Me.Label47.Text = "活字槽深度"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label48.Location = New System.Drawing.Point(119, 2)
        Me.Label48.Margin = New System.Windows.Forms.Padding(0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(29, 12)
        Me.Label48.TabIndex = 187
        Me.Label48.Text = "深度"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel7)
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel6)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel5)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel4)
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel3)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Controls.Add(Me.CheckBoxCreateNormalHzk)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox3.Location = New System.Drawing.Point(2, 492)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.Size = New System.Drawing.Size(220, 170)
        Me.GroupBox3.TabIndex = 189
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "法向活字块设置"
        '
        'FlowLayoutPanel7
        '
        Me.FlowLayoutPanel7.AutoSize = True
        Me.FlowLayoutPanel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel7.Controls.Add(Me.TextBoxNormalHzkDepth)
        Me.FlowLayoutPanel7.Location = New System.Drawing.Point(154, 18)
        Me.FlowLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        Me.FlowLayoutPanel7.Size = New System.Drawing.Size(60, 16)
        Me.FlowLayoutPanel7.TabIndex = 191
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label30, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxBottomDia, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label52, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxNormalHzkBotBoltLen, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label46, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxNormalHzkBotBoltWidth, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label48, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxNormalHzkBotBoltDepth, 2, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 68)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(213, 31)
        Me.TableLayoutPanel1.TabIndex = 191
        '
        'Label52
        '
        Me.Label52.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label52.Location = New System.Drawing.Point(171, 2)
        Me.Label52.Margin = New System.Windows.Forms.Padding(0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 12)
        Me.Label52.TabIndex = 196
        Me.Label52.Text = "孔径"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel6
        '
        Me.FlowLayoutPanel6.AutoSize = True
        Me.FlowLayoutPanel6.Controls.Add(Me.Label25)
        Me.FlowLayoutPanel6.Controls.Add(Me.Rdb_Fang)
        Me.FlowLayoutPanel6.Controls.Add(Me.Rdb_Yuan)
        Me.FlowLayoutPanel6.Controls.Add(Me.Label39)
        Me.FlowLayoutPanel6.Location = New System.Drawing.Point(4, 46)
        Me.FlowLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel6.Size = New System.Drawing.Size(196, 16)
        Me.FlowLayoutPanel6.TabIndex = 195
        '
        'Rdb_Fang
        '
        Me.Rdb_Fang.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Rdb_Fang.AutoSize = True
        Me.Rdb_Fang.Checked = True
        Me.Rdb_Fang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_Fang.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rdb_Fang.Location = New System.Drawing.Point(65, 0)
        Me.Rdb_Fang.Margin = New System.Windows.Forms.Padding(0)
        Me.Rdb_Fang.Name = "Rdb_Fang"
        Me.Rdb_Fang.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_Fang.TabIndex = 191
        Me.Rdb_Fang.TabStop = True
        Me.Rdb_Fang.Text = "方头"
        Me.Rdb_Fang.UseVisualStyleBackColor = True
        '
        'Rdb_Yuan
        '
        Me.Rdb_Yuan.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Rdb_Yuan.AutoSize = True
        Me.Rdb_Yuan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_Yuan.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rdb_Yuan.Location = New System.Drawing.Point(115, 0)
        Me.Rdb_Yuan.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_Yuan.Name = "Rdb_Yuan"
        Me.Rdb_Yuan.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_Yuan.TabIndex = 190
        Me.Rdb_Yuan.Text = "圆头"
        Me.Rdb_Yuan.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label39.Location = New System.Drawing.Point(167, 2)
        Me.Label39.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 12)
        Me.Label39.TabIndex = 197
        Me.Label39.Text = "说明"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.AutoSize = True
        Me.FlowLayoutPanel5.Controls.Add(Me.Label51)
        Me.FlowLayoutPanel5.Controls.Add(Me.Rdb_DepthMid)
        Me.FlowLayoutPanel5.Controls.Add(Me.Rdb_DepthSide)
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(2, 146)
        Me.FlowLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(201, 16)
        Me.FlowLayoutPanel5.TabIndex = 194
        '
        'Rdb_DepthMid
        '
        Me.Rdb_DepthMid.AutoSize = True
        Me.Rdb_DepthMid.Checked = True
        Me.Rdb_DepthMid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_DepthMid.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rdb_DepthMid.Location = New System.Drawing.Point(57, 0)
        Me.Rdb_DepthMid.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_DepthMid.Name = "Rdb_DepthMid"
        Me.Rdb_DepthMid.Size = New System.Drawing.Size(70, 16)
        Me.Rdb_DepthMid.TabIndex = 190
        Me.Rdb_DepthMid.TabStop = True
        Me.Rdb_DepthMid.Text = "中心深度"
        Me.Rdb_DepthMid.UseVisualStyleBackColor = True
        '
        'Rdb_DepthSide
        '
        Me.Rdb_DepthSide.AutoSize = True
        Me.Rdb_DepthSide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_DepthSide.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rdb_DepthSide.Location = New System.Drawing.Point(131, 0)
        Me.Rdb_DepthSide.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_DepthSide.Name = "Rdb_DepthSide"
        Me.Rdb_DepthSide.Size = New System.Drawing.Size(70, 16)
        Me.Rdb_DepthSide.TabIndex = 191
        Me.Rdb_DepthSide.Text = "边沿深度"
        Me.Rdb_DepthSide.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.AutoSize = True
        Me.FlowLayoutPanel4.Controls.Add(Me.Label49)
        Me.FlowLayoutPanel4.Controls.Add(Me.RdbBotFace_Ini)
        Me.FlowLayoutPanel4.Controls.Add(Me.RdbBotFace_Plan)
        Me.FlowLayoutPanel4.Controls.Add(Me.RdbBotFace_Cone)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(2, 126)
        Me.FlowLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(203, 16)
        Me.FlowLayoutPanel4.TabIndex = 190
        '
        'RdbBotFace_Ini
        '
        Me.RdbBotFace_Ini.AutoSize = True
        Me.RdbBotFace_Ini.Checked = True
        Me.RdbBotFace_Ini.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbBotFace_Ini.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdbBotFace_Ini.Location = New System.Drawing.Point(57, 0)
        Me.RdbBotFace_Ini.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.RdbBotFace_Ini.Name = "RdbBotFace_Ini"
        Me.RdbBotFace_Ini.Size = New System.Drawing.Size(46, 16)
        Me.RdbBotFace_Ini.TabIndex = 189
        Me.RdbBotFace_Ini.TabStop = True
        Me.RdbBotFace_Ini.Text = "曲面"
        Me.RdbBotFace_Ini.UseVisualStyleBackColor = True
        '
        'RdbBotFace_Plan
        '
        Me.RdbBotFace_Plan.AutoSize = True
        Me.RdbBotFace_Plan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbBotFace_Plan.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdbBotFace_Plan.Location = New System.Drawing.Point(107, 0)
        Me.RdbBotFace_Plan.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.RdbBotFace_Plan.Name = "RdbBotFace_Plan"
        Me.RdbBotFace_Plan.Size = New System.Drawing.Size(46, 16)
        Me.RdbBotFace_Plan.TabIndex = 190
        Me.RdbBotFace_Plan.Text = "平面"
        Me.RdbBotFace_Plan.UseVisualStyleBackColor = True
        '
        'RdbBotFace_Cone
        '
        Me.RdbBotFace_Cone.AutoSize = True
        Me.RdbBotFace_Cone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbBotFace_Cone.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdbBotFace_Cone.Location = New System.Drawing.Point(157, 0)
        Me.RdbBotFace_Cone.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.RdbBotFace_Cone.Name = "RdbBotFace_Cone"
        Me.RdbBotFace_Cone.Size = New System.Drawing.Size(46, 16)
        Me.RdbBotFace_Cone.TabIndex = 191
        Me.RdbBotFace_Cone.Text = "锥面"
        Me.RdbBotFace_Cone.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.AutoSize = True
        Me.FlowLayoutPanel3.Controls.Add(Me.Label50)
        Me.FlowLayoutPanel3.Controls.Add(Me.Rdb_Mid)
        Me.FlowLayoutPanel3.Controls.Add(Me.Rdb_Start)
        Me.FlowLayoutPanel3.Controls.Add(Me.Rdb_End)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(2, 106)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(203, 16)
        Me.FlowLayoutPanel3.TabIndex = 193
        '
        'Label50
        '
        Me.Label50.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label50.Location = New System.Drawing.Point(0, 0)
        Me.Label50.Margin = New System.Windows.Forms.Padding(0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(53, 16)
        Me.Label50.TabIndex = 192
        Me.Label50.Text = "小槽位置"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Rdb_Mid
        '
        Me.Rdb_Mid.AutoSize = True
        Me.Rdb_Mid.Checked = True
        Me.Rdb_Mid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_Mid.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rdb_Mid.Location = New System.Drawing.Point(57, 0)
        Me.Rdb_Mid.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_Mid.Name = "Rdb_Mid"
        Me.Rdb_Mid.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_Mid.TabIndex = 193
        Me.Rdb_Mid.TabStop = True
        Me.Rdb_Mid.Text = "中间"
        Me.Rdb_Mid.UseVisualStyleBackColor = True
        '
        'Rdb_Start
        '
        Me.Rdb_Start.AutoSize = True
        Me.Rdb_Start.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_Start.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rdb_Start.Location = New System.Drawing.Point(107, 0)
        Me.Rdb_Start.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_Start.Name = "Rdb_Start"
        Me.Rdb_Start.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_Start.TabIndex = 194
        Me.Rdb_Start.Text = "起点"
        Me.Rdb_Start.UseVisualStyleBackColor = True
        '
        'Rdb_End
        '
        Me.Rdb_End.AutoSize = True
        Me.Rdb_End.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_End.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rdb_End.Location = New System.Drawing.Point(157, 0)
        Me.Rdb_End.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_End.Name = "Rdb_End"
        Me.Rdb_End.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_End.TabIndex = 195
        Me.Rdb_End.Text = "终点"
        Me.Rdb_End.UseVisualStyleBackColor = True
        '
        'PanelManu
        '
        Me.PanelManu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelManu.Controls.Add(Me.Label14)
        Me.PanelManu.Controls.Add(Me.Label35)
        Me.PanelManu.Controls.Add(Me.TextBox_Width)
        Me.PanelManu.Controls.Add(Me.TextBoxArcAngle)
        Me.PanelManu.Controls.Add(Me.Label12)
        Me.PanelManu.Controls.Add(Me.TextBoxArcLen)
        Me.PanelManu.Controls.Add(Me.Label15)
        Me.PanelManu.Controls.Add(Me.TextBoxLen)
        Me.PanelManu.Controls.Add(Me.TabControl1)
        Me.PanelManu.Location = New System.Drawing.Point(368, 426)
        Me.PanelManu.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelManu.Name = "PanelManu"
        Me.PanelManu.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.PanelManu.Size = New System.Drawing.Size(220, 148)
        Me.PanelManu.TabIndex = 190
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(232, 338)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(71, 12)
        Me.Label55.TabIndex = 195
        Me.Label55.Text = "定位边宽度B"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_SideWidth
        '
        Me.TextBox_SideWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_SideWidth.Location = New System.Drawing.Point(308, 336)
        Me.TextBox_SideWidth.Name = "TextBox_SideWidth"
        Me.TextBox_SideWidth.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_SideWidth.TabIndex = 194
        Me.TextBox_SideWidth.Text = "5"
        Me.TextBox_SideWidth.WordWrap = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(232, 360)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(71, 12)
        Me.Label56.TabIndex = 197
        Me.Label56.Text = "排气槽宽度G"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_SlotWidth
        '
        Me.TextBox_SlotWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_SlotWidth.Location = New System.Drawing.Point(308, 358)
        Me.TextBox_SlotWidth.Name = "TextBox_SlotWidth"
        Me.TextBox_SlotWidth.Size = New System.Drawing.Size(40, 21)
        Me.TextBox_SlotWidth.TabIndex = 196
        Me.TextBox_SlotWidth.Text = "12"
        Me.TextBox_SlotWidth.WordWrap = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RdbSlotWidthFixed)
        Me.Panel1.Controls.Add(Me.RdbSideWidthFixed)
        Me.Panel1.Location = New System.Drawing.Point(352, 336)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(52, 44)
        Me.Panel1.TabIndex = 198
        '
        'RdbSlotWidthFixed
        '
        Me.RdbSlotWidthFixed.AutoSize = True
        Me.RdbSlotWidthFixed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbSlotWidthFixed.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdbSlotWidthFixed.Location = New System.Drawing.Point(0, 22)
        Me.RdbSlotWidthFixed.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbSlotWidthFixed.Name = "RdbSlotWidthFixed"
        Me.RdbSlotWidthFixed.Size = New System.Drawing.Size(46, 16)
        Me.RdbSlotWidthFixed.TabIndex = 132
        Me.RdbSlotWidthFixed.Text = "定值"
        Me.RdbSlotWidthFixed.UseVisualStyleBackColor = True
        '
        'RdbSideWidthFixed
        '
        Me.RdbSideWidthFixed.AutoSize = True
        Me.RdbSideWidthFixed.Checked = True
        Me.RdbSideWidthFixed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbSideWidthFixed.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdbSideWidthFixed.Location = New System.Drawing.Point(0, 0)
        Me.RdbSideWidthFixed.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbSideWidthFixed.Name = "RdbSideWidthFixed"
        Me.RdbSideWidthFixed.Size = New System.Drawing.Size(46, 16)
        Me.RdbSideWidthFixed.TabIndex = 131
        Me.RdbSideWidthFixed.TabStop = True
        Me.RdbSideWidthFixed.Text = "定值"
        Me.RdbSideWidthFixed.UseVisualStyleBackColor = True
        '
        'FormHZK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(450, 663)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.TextBox_SlotWidth)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.TextBox_SideWidth)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.LabelSetWorkViewToNow)
        Me.Controls.Add(Me.PanelManu)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.CheckBoxOnlyGetHzkSectionData)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.TextBoxLeftRightAngle)
        Me.Controls.Add(Me.TextBoxDrillToolTipAngle)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.CheckBoxDrawSection)
        Me.Controls.Add(Me.LabelSaveSetup)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.CheckBoxDrawDalbezoQiCao)
        Me.Controls.Add(Me.CheckBoxVirtual)
        Me.Controls.Add(Me.CheckBoxDrawQiCao)
        Me.Controls.Add(Me.CheckBoxHzkToLine)
        Me.Controls.Add(Me.ChkHighLight)
        Me.Controls.Add(Me.LabelSelectText)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CheckBoxHideText)
        Me.Controls.Add(Me.PanelAuto)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.TextBox_HzkName)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.CheckBox_AutoHZK)
        Me.Controls.Add(Me.CheckBox_Upd)
        Me.Controls.Add(Me.BtnApply)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormHZK"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "活字块设计"
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBoxAutoNormalScale.ResumeLayout(False)
        Me.GroupBoxAutoNormalScale.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.PanelAuto.ResumeLayout(False)
        Me.PanelAuto.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.MidThickContextMenuStrip.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.FlowLayoutPanel7.ResumeLayout(False)
        Me.FlowLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel6.ResumeLayout(False)
        Me.FlowLayoutPanel6.PerformLayout()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.FlowLayoutPanel5.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.PanelManu.ResumeLayout(False)
        Me.PanelManu.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
