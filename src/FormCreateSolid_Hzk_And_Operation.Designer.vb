Partial Class FormCreateSolid_Hzk_And_Operation
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCreateSolid_Hzk_And_Operation))
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBoxHoleDepth = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.ImageList4 = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnCleanCut = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.ImageList_SaveOpen = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnOpen = New System.Windows.Forms.Button()
        Me.BtnSelectTextCurve = New System.Windows.Forms.Button()
        Me.BtnImportExistDalbezoParam = New System.Windows.Forms.Button()
        Me.BtnSelectTopFace = New System.Windows.Forms.Button()
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnSelectBotFace = New System.Windows.Forms.Button()
        Me.BtnSelectQiCao = New System.Windows.Forms.Button()
        Me.EdbSelectWidthLine = New System.Windows.Forms.Button()
        Me.BtnSelectHole = New System.Windows.Forms.Button()
        Me.BtnSelectCurve = New System.Windows.Forms.Button()
        Me.TextBoxHzkMinThick = New System.Windows.Forms.TextBox()
        Me.Rdb_OnThin = New System.Windows.Forms.RadioButton()
        Me.Rdb_OnThick = New System.Windows.Forms.RadioButton()
        Me.Rdb_OnMidThick = New System.Windows.Forms.RadioButton()
        Me.TextBoxSingleTaperAngle = New System.Windows.Forms.TextBox()
        Me.TextBoxMateWidth = New System.Windows.Forms.TextBox()
        Me.TextBoxDepth = New System.Windows.Forms.TextBox()
        Me.TextBoxHoleDesignDepth = New System.Windows.Forms.TextBox()
        Me.CheckBoxHzkBlankBody = New System.Windows.Forms.CheckBox()
        Me.Rdb_OnOutSide = New System.Windows.Forms.RadioButton()
        Me.Rdb_OnInside = New System.Windows.Forms.RadioButton()
        Me.TextBoxToolLenChangeAddressNum = New System.Windows.Forms.TextBox()
        Me.TextBoxSideOffsetValue = New System.Windows.Forms.TextBox()
        Me.TextBoxNewBaseMcs = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.LabelCreateNewBaseMcs = New System.Windows.Forms.Label()
        Me.LabelSelectCsysTo = New System.Windows.Forms.Label()
        Me.ImageList5 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LabelDisplayLocation = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ChkHilight = New System.Windows.Forms.CheckBox()
        Me.GroupBoxWorkFace = New System.Windows.Forms.GroupBox()
        Me.PanelGroupSetup = New System.Windows.Forms.Panel()
        Me.TabControlGroupSetup = New System.Windows.Forms.TabControl()
        Me.TabPageProg = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxProg = New System.Windows.Forms.TextBox()
        Me.LabelProg = New System.Windows.Forms.Label()
        Me.TabPageGeom = New System.Windows.Forms.TabPage()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.CheckBoxTransFormByCsys = New System.Windows.Forms.CheckBox()
        Me.LabelImportNewBaseMcs = New System.Windows.Forms.Label()
        Me.TextBoxMcs2 = New System.Windows.Forms.TextBox()
        Me.TextBoxMcs = New System.Windows.Forms.TextBox()
        Me.LabelSide = New System.Windows.Forms.Label()
        Me.LabelSide2 = New System.Windows.Forms.Label()
        Me.TabPageTool = New System.Windows.Forms.TabPage()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.LabelTool_FinishMill = New System.Windows.Forms.Label()
        Me.TextBox_FinishedMill = New System.Windows.Forms.TextBox()
        Me.Label_ToolQiCao = New System.Windows.Forms.Label()
        Me.TextBoxTool_KongDao = New System.Windows.Forms.TextBox()
        Me.Label_ToolKongDao = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBoxMainToolDia = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LabelDefaultCutter = New System.Windows.Forms.Label()
        Me.TextBoxTool_QiCao = New System.Windows.Forms.TextBox()
        Me.LabelCreateToolFromLib = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label_R = New System.Windows.Forms.Label()
        Me.LabelTool_HalfFinished = New System.Windows.Forms.Label()
        Me.TextBoxTool_MillHalfFinished = New System.Windows.Forms.TextBox()
        Me.TextBoxTool_Top_R = New System.Windows.Forms.TextBox()
        Me.LabelTool_Top_R = New System.Windows.Forms.Label()
        Me.TextBoxTool_Side_R = New System.Windows.Forms.TextBox()
        Me.LabelTool_Side_R = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPageMoth = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBoxMth = New System.Windows.Forms.TextBox()
        Me.LabelMth = New System.Windows.Forms.Label()
        Me.TabPageClassTag = New System.Windows.Forms.TabPage()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.TextBox_GS_Tag = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_QC_Tag = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox_KD_Tag = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox_K2_Tag = New System.Windows.Forms.TextBox()
        Me.LabelSetToDefault = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBox_JG_Tag = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBox_D_Tag = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextBox_JX_Tag = New System.Windows.Forms.TextBox()
        Me.TextBox_K1_Tag = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextBox_DJ3_Tag = New System.Windows.Forms.TextBox()
        Me.TextBox_DJ1_Tag = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBox_DJ2_Tag = New System.Windows.Forms.TextBox()
        Me.TextBox_ZK_Tag = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.BtnCreateOperation = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_FloorSideWidth = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TextBoxHzkBlankThick = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxMinDistToolTip = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TextBoxToolPathOverlapLen = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBoxCutFeed_D = New System.Windows.Forms.TextBox()
        Me.TextBoxSpindleRPM_D = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBoxStepOver_Finish = New System.Windows.Forms.TextBox()
        Me.TextBoxChmfSize = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.TextBoxDrillMinDist = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TextBoxClearncePlan = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.CheckBoxChmfDwell = New System.Windows.Forms.CheckBox()
        Me.TextBoxChmfDwell = New System.Windows.Forms.TextBox()
        Me.CheckBoxDell = New System.Windows.Forms.CheckBox()
        Me.TextBoxDwell = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TextBoxBoxRtrcto = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TextBoxStep = New System.Windows.Forms.TextBox()
        Me.CheckBoxBreakChp = New System.Windows.Forms.CheckBox()
        Me.TextBoxHzkName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.LabelCreateHzkSolidBody = New System.Windows.Forms.Label()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TextBoxCutFeed_ZK = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TextBoxSpindleRPM_ZK = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TabControl_CutParam = New System.Windows.Forms.TabControl()
        Me.TabPageMill = New System.Windows.Forms.TabPage()
        Me.TextBoxProfileTolearnce = New System.Windows.Forms.TextBox()
        Me.Panel_KongDao = New System.Windows.Forms.Panel()
        Me.TextBox_OffsetKongDao = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxStock_JG = New System.Windows.Forms.TextBox()
        Me.TextBoxLayerDepth_K2 = New System.Windows.Forms.TextBox()
        Me.TextBoxStock_K2 = New System.Windows.Forms.TextBox()
        Me.TextBoxBotExtend_Chmf = New System.Windows.Forms.TextBox()
        Me.TextBoxTopExtend_Chmf = New System.Windows.Forms.TextBox()
        Me.TextBoxBotExtend_Offset = New System.Windows.Forms.TextBox()
        Me.TextBoxLayerDepth_F = New System.Windows.Forms.TextBox()
        Me.TextBoxTopExtend_Offset = New System.Windows.Forms.TextBox()
        Me.TextBoxBotExtend_K1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBoxLayerDepth_Chmf = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBoxTopExtend_K1 = New System.Windows.Forms.TextBox()
        Me.TextBoxLayerDepth_Offset = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBoxLayerDepth_K1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TextBoxStock_K1 = New System.Windows.Forms.TextBox()
        Me.TextBoxStock_Offset = New System.Windows.Forms.TextBox()
        Me.TextBoxStock_Chmf = New System.Windows.Forms.TextBox()
        Me.TextBoxStock_F = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TextBoxTopExtend_K2 = New System.Windows.Forms.TextBox()
        Me.TextBoxBotExtend_K2 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TextBoxCutFeed_K1 = New System.Windows.Forms.TextBox()
        Me.TextBoxCutFeed_K2 = New System.Windows.Forms.TextBox()
        Me.TextBoxCutFeed_Offset = New System.Windows.Forms.TextBox()
        Me.TextBoxCutFeed_Chmf = New System.Windows.Forms.TextBox()
        Me.TextBoxCutFeed_F = New System.Windows.Forms.TextBox()
        Me.TextBoxSpindleRPM_K1 = New System.Windows.Forms.TextBox()
        Me.TextBoxSpindleRPM_K2 = New System.Windows.Forms.TextBox()
        Me.TextBoxSpindleRPM_Offset = New System.Windows.Forms.TextBox()
        Me.TextBoxSpindleRPM_Chmf = New System.Windows.Forms.TextBox()
        Me.TextBoxSpindleRPM_F = New System.Windows.Forms.TextBox()
        Me.TextBoxCutFeed_Finish = New System.Windows.Forms.TextBox()
        Me.TextBoxSpindleRPM_Finish = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBoxBotExtend_F = New System.Windows.Forms.TextBox()
        Me.TextBoxTopExtend_F = New System.Windows.Forms.TextBox()
        Me.TabPageDrill = New System.Windows.Forms.TabPage()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.TabPageTap = New System.Windows.Forms.TabPage()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TextBoxThreadDepth = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TextBoxThreadName = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TextBoxTapCutSpeed = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.ComboBoxSpindleType = New System.Windows.Forms.ComboBox()
        Me.TextBoxTapPitch = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.TextBoxTapDelay = New System.Windows.Forms.TextBox()
        Me.TextBoxTapSpindleSpeed = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.CheckBoxTapDelay = New System.Windows.Forms.CheckBox()
        Me.CheckBoxThreadTap = New System.Windows.Forms.CheckBox()
        Me.TabPageToolComp = New System.Windows.Forms.TabPage()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.TextBoxToolCompAddressNum = New System.Windows.Forms.TextBox()
        Me.CheckBoxToolCompOutContactData = New System.Windows.Forms.CheckBox()
        Me.CheckBoxToolCompOutPlan = New System.Windows.Forms.CheckBox()
        Me.CheckBoxToolCompSuppresIfMindist = New System.Windows.Forms.CheckBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.TextBoxToolCompMinAngle = New System.Windows.Forms.TextBox()
        Me.ComboBoxToolCompUnit = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TextBoxToolCompMinDist = New System.Windows.Forms.TextBox()
        Me.ComboBoxToolCompPosition = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.TabPageTemplateFile = New System.Windows.Forms.TabPage()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.LabelOpenTemplatePath = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBoxCircleAngle = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.TextBoxCircleDia = New System.Windows.Forms.TextBox()
        Me.RdbCircleDia = New System.Windows.Forms.RadioButton()
        Me.TextBoxToolDiaPercen = New System.Windows.Forms.TextBox()
        Me.RdbToolDiaPercent = New System.Windows.Forms.RadioButton()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_01 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ClosedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtbRePositionOperation = New System.Windows.Forms.Button()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBoxWorkFace.SuspendLayout()
        Me.PanelGroupSetup.SuspendLayout()
        Me.TabControlGroupSetup.SuspendLayout()
        Me.TabPageProg.SuspendLayout()
        Me.TabPageGeom.SuspendLayout()
        Me.TabPageTool.SuspendLayout()
        Me.TabPageMoth.SuspendLayout()
        Me.TabPageClassTag.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl_CutParam.SuspendLayout()
        Me.TabPageMill.SuspendLayout()
        Me.Panel_KongDao.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPageDrill.SuspendLayout()
        Me.TabPageTap.SuspendLayout()
        Me.TabPageToolComp.SuspendLayout()
        Me.TabPageTemplateFile.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ContextMenuStrip_01.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.White
        Me.ImageList2.Images.SetKeyName(0, "PickUp_Boundary.png")
        Me.ImageList2.Images.SetKeyName(1, "PickUp_UpDate.png")
        Me.ImageList2.Images.SetKeyName(2, "选连接孔.PNG")
        Me.ImageList2.Images.SetKeyName(3, "活字块宽度线.png")
        Me.ImageList2.Images.SetKeyName(4, "排气槽.png")
        Me.ImageList2.Images.SetKeyName(5, "删除活字块程序.bmp")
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
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 6000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 20
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "小提示"
        '
        'TextBoxHoleDepth
        '
        Me.TextBoxHoleDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHoleDepth.Location = New System.Drawing.Point(252, 142)
        Me.TextBoxHoleDepth.Name = "TextBoxHoleDepth"
        Me.TextBoxHoleDepth.ReadOnly = True
        Me.TextBoxHoleDepth.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxHoleDepth.TabIndex = 178
        Me.TextBoxHoleDepth.Text = "12"
        Me.ToolTip1.SetToolTip(Me.TextBoxHoleDepth, "深度自动计算")
        Me.TextBoxHoleDepth.WordWrap = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label54.Location = New System.Drawing.Point(158, 144)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(77, 12)
        Me.Label54.TabIndex = 179
        Me.Label54.Text = "最大安全深度"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label54, "这个深度自动计算")
        '
        'Label19
        '
        Me.Label19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label19.Location = New System.Drawing.Point(2, 89)
        Me.Label19.Margin = New System.Windows.Forms.Padding(1)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 19)
        Me.Label19.TabIndex = 125
        Me.Label19.Text = "铣导向"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label19, "支持右键菜单")
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.Location = New System.Drawing.Point(2, 67)
        Me.Label18.Margin = New System.Windows.Forms.Padding(1)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 19)
        Me.Label18.TabIndex = 123
        Me.Label18.Text = "铣空刀"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label18, "支持右键菜单")
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label74.Location = New System.Drawing.Point(136, 170)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(29, 12)
        Me.Label74.TabIndex = 189
        Me.Label74.Text = "精度"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label74, "这里指的是侧面的内外轮廓精度")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 122
        Me.Label4.Text = "配合宽度"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label4, "考虑到刀具在活字块两端在高度方向与配合面有重贴，配合面宽度应该比设计宽度多出0.5到1毫米")
        '
        'BtnDelete
        '
        Me.BtnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDelete.ImageIndex = 0
        Me.BtnDelete.ImageList = Me.ImageList4
        Me.BtnDelete.Location = New System.Drawing.Point(106, 660)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(22, 18)
        Me.BtnDelete.TabIndex = 169
        Me.ToolTip1.SetToolTip(Me.BtnDelete, "删除所有自动创建的活字块程序")
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'ImageList4
        '
        Me.ImageList4.ImageStream = CType(resources.GetObject("ImageList4.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList4.TransparentColor = System.Drawing.Color.White
        Me.ImageList4.Images.SetKeyName(0, "DeleteHS.png")
        '
        'BtnCleanCut
        '
        Me.BtnCleanCut.BackgroundImage = CType(resources.GetObject("BtnCleanCut.BackgroundImage"), System.Drawing.Image)
        Me.BtnCleanCut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnCleanCut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCleanCut.Location = New System.Drawing.Point(493, 146)
        Me.BtnCleanCut.Name = "BtnCleanCut"
        Me.BtnCleanCut.Size = New System.Drawing.Size(26, 26)
        Me.BtnCleanCut.TabIndex = 135
        Me.ToolTip1.SetToolTip(Me.BtnCleanCut, "删除空的刀具机床组")
        Me.BtnCleanCut.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnSave.ImageIndex = 1
        Me.BtnSave.ImageList = Me.ImageList_SaveOpen
        Me.BtnSave.Location = New System.Drawing.Point(316, 58)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(24, 24)
        Me.BtnSave.TabIndex = 168
        Me.ToolTip1.SetToolTip(Me.BtnSave, "保存配置文件")
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'ImageList_SaveOpen
        '
        Me.ImageList_SaveOpen.ImageStream = CType(resources.GetObject("ImageList_SaveOpen.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_SaveOpen.TransparentColor = System.Drawing.Color.White
        Me.ImageList_SaveOpen.Images.SetKeyName(0, "openfolderHS.png")
        Me.ImageList_SaveOpen.Images.SetKeyName(1, "saveHS.png")
        '
        'BtnOpen
        '
        Me.BtnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOpen.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnOpen.ImageIndex = 0
        Me.BtnOpen.ImageList = Me.ImageList_SaveOpen
        Me.BtnOpen.Location = New System.Drawing.Point(342, 58)
        Me.BtnOpen.Name = "BtnOpen"
        Me.BtnOpen.Size = New System.Drawing.Size(24, 24)
        Me.BtnOpen.TabIndex = 167
        Me.ToolTip1.SetToolTip(Me.BtnOpen, "打开配置文件")
        Me.BtnOpen.UseVisualStyleBackColor = True
        '
        'BtnSelectTextCurve
        '
        Me.BtnSelectTextCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectTextCurve.ImageIndex = 1
        Me.BtnSelectTextCurve.ImageList = Me.ImageList2
        Me.BtnSelectTextCurve.Location = New System.Drawing.Point(256, 28)
        Me.BtnSelectTextCurve.Name = "BtnSelectTextCurve"
        Me.BtnSelectTextCurve.Size = New System.Drawing.Size(26, 26)
        Me.BtnSelectTextCurve.TabIndex = 136
        Me.ToolTip1.SetToolTip(Me.BtnSelectTextCurve, "选择字体封闭轮廓曲线 - 与活字块实体关联")
        Me.BtnSelectTextCurve.UseVisualStyleBackColor = True
        Me.BtnSelectTextCurve.Visible = False
        '
        'BtnImportExistDalbezoParam
        '
        Me.BtnImportExistDalbezoParam.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BtnImportExistDalbezoParam.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnImportExistDalbezoParam.Image = My.Resources.Resources.FillDownHS
        Me.BtnImportExistDalbezoParam.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.BtnImportExistDalbezoParam.Location = New System.Drawing.Point(344, 2)
        Me.BtnImportExistDalbezoParam.Name = "BtnImportExistDalbezoParam"
        Me.BtnImportExistDalbezoParam.Size = New System.Drawing.Size(24, 24)
        Me.BtnImportExistDalbezoParam.TabIndex = 158
        Me.ToolTip1.SetToolTip(Me.BtnImportExistDalbezoParam, "重新修改所选择的活字槽")
        Me.BtnImportExistDalbezoParam.UseVisualStyleBackColor = False
        '
        'BtnSelectTopFace
        '
        Me.BtnSelectTopFace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectTopFace.ImageIndex = 0
        Me.BtnSelectTopFace.ImageList = Me.ImageList3
        Me.BtnSelectTopFace.Location = New System.Drawing.Point(6, 18)
        Me.BtnSelectTopFace.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnSelectTopFace.Name = "BtnSelectTopFace"
        Me.BtnSelectTopFace.Size = New System.Drawing.Size(30, 26)
        Me.BtnSelectTopFace.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.BtnSelectTopFace, "选择活字槽曲面")
        Me.BtnSelectTopFace.UseVisualStyleBackColor = True
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.White
        Me.ImageList3.Images.SetKeyName(0, "侧模上表面_没选20.png")
        Me.ImageList3.Images.SetKeyName(1, "侧模下表面_没选20.png")
        Me.ImageList3.Images.SetKeyName(2, "侧模上表面_已选20.png")
        Me.ImageList3.Images.SetKeyName(3, "侧模下表面_已选20.png")
        '
        'BtnSelectBotFace
        '
        Me.BtnSelectBotFace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectBotFace.ImageIndex = 1
        Me.BtnSelectBotFace.ImageList = Me.ImageList3
        Me.BtnSelectBotFace.Location = New System.Drawing.Point(42, 18)
        Me.BtnSelectBotFace.Name = "BtnSelectBotFace"
        Me.BtnSelectBotFace.Size = New System.Drawing.Size(30, 26)
        Me.BtnSelectBotFace.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.BtnSelectBotFace, "选择侧模底面")
        Me.BtnSelectBotFace.UseVisualStyleBackColor = True
        '
        'BtnSelectQiCao
        '
        Me.BtnSelectQiCao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectQiCao.ImageIndex = 4
        Me.BtnSelectQiCao.ImageList = Me.ImageList2
        Me.BtnSelectQiCao.Location = New System.Drawing.Point(64, 18)
        Me.BtnSelectQiCao.Name = "BtnSelectQiCao"
        Me.BtnSelectQiCao.Size = New System.Drawing.Size(26, 26)
        Me.BtnSelectQiCao.TabIndex = 147
        Me.ToolTip1.SetToolTip(Me.BtnSelectQiCao, "选择活字块排气槽，如果不选择，则加工默认排气槽")
        Me.BtnSelectQiCao.UseVisualStyleBackColor = True
        '
        'EdbSelectWidthLine
        '
        Me.EdbSelectWidthLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EdbSelectWidthLine.ImageIndex = 3
        Me.EdbSelectWidthLine.ImageList = Me.ImageList2
        Me.EdbSelectWidthLine.Location = New System.Drawing.Point(100, 18)
        Me.EdbSelectWidthLine.Name = "EdbSelectWidthLine"
        Me.EdbSelectWidthLine.Size = New System.Drawing.Size(26, 26)
        Me.EdbSelectWidthLine.TabIndex = 146
        Me.ToolTip1.SetToolTip(Me.EdbSelectWidthLine, "选择活字块宽度线段 - 当活字块过于复杂，自动判断宽度出现错误时，需要手动选取")
        Me.EdbSelectWidthLine.UseVisualStyleBackColor = True
        '
        'BtnSelectHole
        '
        Me.BtnSelectHole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectHole.ImageIndex = 2
        Me.BtnSelectHole.ImageList = Me.ImageList2
        Me.BtnSelectHole.Location = New System.Drawing.Point(34, 18)
        Me.BtnSelectHole.Name = "BtnSelectHole"
        Me.BtnSelectHole.Size = New System.Drawing.Size(26, 26)
        Me.BtnSelectHole.TabIndex = 145
        Me.ToolTip1.SetToolTip(Me.BtnSelectHole, "选择活字块连接孔 - 如果活块轮廓是参数化的，建议点选其中的一个目标孔即可。")
        Me.BtnSelectHole.UseVisualStyleBackColor = True
        '
        'BtnSelectCurve
        '
        Me.BtnSelectCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectCurve.ImageIndex = 0
        Me.BtnSelectCurve.ImageList = Me.ImageList2
        Me.BtnSelectCurve.Location = New System.Drawing.Point(4, 18)
        Me.BtnSelectCurve.Name = "BtnSelectCurve"
        Me.BtnSelectCurve.Size = New System.Drawing.Size(26, 26)
        Me.BtnSelectCurve.TabIndex = 136
        Me.ToolTip1.SetToolTip(Me.BtnSelectCurve, "选择普通活字块轮廓曲线")
        Me.BtnSelectCurve.UseVisualStyleBackColor = True
        '
        'TextBoxHzkMinThick
        '
        Me.TextBoxHzkMinThick.BackColor = System.Drawing.Color.Yellow
        Me.TextBoxHzkMinThick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHzkMinThick.Location = New System.Drawing.Point(60, 68)
        Me.TextBoxHzkMinThick.Name = "TextBoxHzkMinThick"
        Me.TextBoxHzkMinThick.Size = New System.Drawing.Size(34, 21)
        Me.TextBoxHzkMinThick.TabIndex = 166
        Me.TextBoxHzkMinThick.Text = "8"
        Me.ToolTip1.SetToolTip(Me.TextBoxHzkMinThick, "活字块最薄处厚度小于这个值时，出现报警提示")
        Me.TextBoxHzkMinThick.WordWrap = False
        '
        'Rdb_OnThin
        '
        Me.Rdb_OnThin.AutoSize = True
        Me.Rdb_OnThin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_OnThin.Location = New System.Drawing.Point(234, 20)
        Me.Rdb_OnThin.Margin = New System.Windows.Forms.Padding(0)
        Me.Rdb_OnThin.Name = "Rdb_OnThin"
        Me.Rdb_OnThin.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_OnThin.TabIndex = 130
        Me.Rdb_OnThin.Text = "薄处"
        Me.ToolTip1.SetToolTip(Me.Rdb_OnThin, "支持三种厚度：中部厚度，最薄处的厚度，最厚处的厚度。注意，根据曲面轮廓形状的不同，最薄或最厚的位置可能是中间、里圈或外圈！")
        Me.Rdb_OnThin.UseVisualStyleBackColor = True
        '
        'Rdb_OnThick
        '
        Me.Rdb_OnThick.AutoSize = True
        Me.Rdb_OnThick.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_OnThick.Location = New System.Drawing.Point(184, 20)
        Me.Rdb_OnThick.Margin = New System.Windows.Forms.Padding(0)
        Me.Rdb_OnThick.Name = "Rdb_OnThick"
        Me.Rdb_OnThick.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_OnThick.TabIndex = 129
        Me.Rdb_OnThick.Text = "厚处"
        Me.ToolTip1.SetToolTip(Me.Rdb_OnThick, "支持三种厚度：中部厚度，最薄处的厚度，最厚处的厚度。注意，根据曲面轮廓形状的不同，最薄或最厚的位置可能是中间、里圈或外圈！")
        Me.Rdb_OnThick.UseVisualStyleBackColor = True
        '
        'Rdb_OnMidThick
        '
        Me.Rdb_OnMidThick.AutoSize = True
        Me.Rdb_OnMidThick.Checked = True
        Me.Rdb_OnMidThick.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_OnMidThick.Location = New System.Drawing.Point(134, 20)
        Me.Rdb_OnMidThick.Margin = New System.Windows.Forms.Padding(0)
        Me.Rdb_OnMidThick.Name = "Rdb_OnMidThick"
        Me.Rdb_OnMidThick.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_OnMidThick.TabIndex = 128
        Me.Rdb_OnMidThick.TabStop = True
        Me.Rdb_OnMidThick.Text = "中部"
        Me.ToolTip1.SetToolTip(Me.Rdb_OnMidThick, "支持三种厚度：中部厚度，最薄处的厚度，最厚处的厚度。注意，根据曲面轮廓形状的不同，最薄或最厚的位置可能是中间、里圈或外圈！")
        Me.Rdb_OnMidThick.UseVisualStyleBackColor = True
        '
        'TextBoxSingleTaperAngle
        '
        Me.TextBoxSingleTaperAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSingleTaperAngle.Location = New System.Drawing.Point(148, 46)
        Me.TextBoxSingleTaperAngle.Name = "TextBoxSingleTaperAngle"
        Me.TextBoxSingleTaperAngle.Size = New System.Drawing.Size(48, 21)
        Me.TextBoxSingleTaperAngle.TabIndex = 125
        Me.TextBoxSingleTaperAngle.Text = "20"
        Me.ToolTip1.SetToolTip(Me.TextBoxSingleTaperAngle, "活字块中部会设计一个斜倒角，便于往活字槽中安装。输入零或者负数，表示不再创建导向角。")
        Me.TextBoxSingleTaperAngle.WordWrap = False
        '
        'TextBoxMateWidth
        '
        Me.TextBoxMateWidth.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxMateWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMateWidth.Location = New System.Drawing.Point(60, 46)
        Me.TextBoxMateWidth.Name = "TextBoxMateWidth"
        Me.TextBoxMateWidth.Size = New System.Drawing.Size(34, 21)
        Me.TextBoxMateWidth.TabIndex = 121
        Me.TextBoxMateWidth.Text = "5"
        Me.ToolTip1.SetToolTip(Me.TextBoxMateWidth, "本颜色文本框，可以接收从活字块设计界面传来的数据")
        Me.TextBoxMateWidth.WordWrap = False
        '
        'TextBoxDepth
        '
        Me.TextBoxDepth.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDepth.Location = New System.Drawing.Point(60, 20)
        Me.TextBoxDepth.Name = "TextBoxDepth"
        Me.TextBoxDepth.Size = New System.Drawing.Size(34, 21)
        Me.TextBoxDepth.TabIndex = 80
        Me.TextBoxDepth.Text = "18"
        Me.ToolTip1.SetToolTip(Me.TextBoxDepth, "本颜色文本框，可以接收从活字块设计界面传来的数据")
        Me.TextBoxDepth.WordWrap = False
        '
        'TextBoxHoleDesignDepth
        '
        Me.TextBoxHoleDesignDepth.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxHoleDesignDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHoleDesignDepth.Location = New System.Drawing.Point(106, 142)
        Me.TextBoxHoleDesignDepth.Name = "TextBoxHoleDesignDepth"
        Me.TextBoxHoleDesignDepth.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxHoleDesignDepth.TabIndex = 188
        Me.TextBoxHoleDesignDepth.Text = "12"
        Me.ToolTip1.SetToolTip(Me.TextBoxHoleDesignDepth, "本颜色文本框，可以接收从活字块设计界面传来的数据")
        Me.TextBoxHoleDesignDepth.WordWrap = False
        '
        'CheckBoxHzkBlankBody
        '
        Me.CheckBoxHzkBlankBody.AutoSize = True
        Me.CheckBoxHzkBlankBody.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxHzkBlankBody.Location = New System.Drawing.Point(6, 688)
        Me.CheckBoxHzkBlankBody.Name = "CheckBoxHzkBlankBody"
        Me.CheckBoxHzkBlankBody.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxHzkBlankBody.TabIndex = 174
        Me.CheckBoxHzkBlankBody.Text = "隐藏毛坯"
        Me.ToolTip1.SetToolTip(Me.CheckBoxHzkBlankBody, "隐藏活字块的毛坯体")
        Me.CheckBoxHzkBlankBody.UseVisualStyleBackColor = True
        '
        'Rdb_OnOutSide
        '
        Me.Rdb_OnOutSide.AutoSize = True
        Me.Rdb_OnOutSide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_OnOutSide.Location = New System.Drawing.Point(326, 20)
        Me.Rdb_OnOutSide.Margin = New System.Windows.Forms.Padding(0)
        Me.Rdb_OnOutSide.Name = "Rdb_OnOutSide"
        Me.Rdb_OnOutSide.Size = New System.Drawing.Size(34, 16)
        Me.Rdb_OnOutSide.TabIndex = 171
        Me.Rdb_OnOutSide.Text = "外"
        Me.ToolTip1.SetToolTip(Me.Rdb_OnOutSide, "支持三种深度：中部深度，最浅处的深度，最深处的深度。注意，根据曲面轮廓形状的不同，最浅或最深的位置可能是中间、里圈或外圈！")
        Me.Rdb_OnOutSide.UseVisualStyleBackColor = True
        '
        'Rdb_OnInside
        '
        Me.Rdb_OnInside.AutoSize = True
        Me.Rdb_OnInside.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_OnInside.Location = New System.Drawing.Point(286, 20)
        Me.Rdb_OnInside.Margin = New System.Windows.Forms.Padding(0)
        Me.Rdb_OnInside.Name = "Rdb_OnInside"
        Me.Rdb_OnInside.Size = New System.Drawing.Size(34, 16)
        Me.Rdb_OnInside.TabIndex = 170
        Me.Rdb_OnInside.Text = "里"
        Me.ToolTip1.SetToolTip(Me.Rdb_OnInside, "支持三种深度：中部深度，最浅处的深度，最深处的深度。注意，根据曲面轮廓形状的不同，最浅或最深的位置可能是中间、里圈或外圈！")
        Me.Rdb_OnInside.UseVisualStyleBackColor = True
        '
        'TextBoxToolLenChangeAddressNum
        '
        Me.TextBoxToolLenChangeAddressNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolLenChangeAddressNum.Location = New System.Drawing.Point(132, 128)
        Me.TextBoxToolLenChangeAddressNum.Name = "TextBoxToolLenChangeAddressNum"
        Me.TextBoxToolLenChangeAddressNum.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxToolLenChangeAddressNum.TabIndex = 159
        Me.TextBoxToolLenChangeAddressNum.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBoxToolLenChangeAddressNum, "输入负值，表示关闭补偿")
        Me.TextBoxToolLenChangeAddressNum.WordWrap = False
        '
        'TextBoxSideOffsetValue
        '
        Me.TextBoxSideOffsetValue.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxSideOffsetValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSideOffsetValue.Location = New System.Drawing.Point(314, 46)
        Me.TextBoxSideOffsetValue.Name = "TextBoxSideOffsetValue"
        Me.TextBoxSideOffsetValue.Size = New System.Drawing.Size(48, 21)
        Me.TextBoxSideOffsetValue.TabIndex = 123
        Me.TextBoxSideOffsetValue.Text = "1.0"
        Me.ToolTip1.SetToolTip(Me.TextBoxSideOffsetValue, "本颜色文本框，可以接收从活字块设计界面传来的数据")
        Me.TextBoxSideOffsetValue.WordWrap = False
        '
        'TextBoxNewBaseMcs
        '
        Me.TextBoxNewBaseMcs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxNewBaseMcs.Location = New System.Drawing.Point(96, 74)
        Me.TextBoxNewBaseMcs.MaxLength = 0
        Me.TextBoxNewBaseMcs.Name = "TextBoxNewBaseMcs"
        Me.TextBoxNewBaseMcs.Size = New System.Drawing.Size(190, 21)
        Me.TextBoxNewBaseMcs.TabIndex = 51
        Me.TextBoxNewBaseMcs.Text = "MCS_MILL"
        Me.ToolTip1.SetToolTip(Me.TextBoxNewBaseMcs, "排料坐标系，指的是活字块在板料上排列加工时的公共坐标系。需手动创建")
        Me.TextBoxNewBaseMcs.WordWrap = False
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label80.Location = New System.Drawing.Point(2, 76)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(89, 12)
        Me.Label80.TabIndex = 52
        Me.Label80.Text = "总的排料坐标系"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label80, "排料坐标系，指的是活字块在板料上排列加工时的公共坐标系。需手动创建")
        '
        'LabelCreateNewBaseMcs
        '
        Me.LabelCreateNewBaseMcs.AutoSize = True
        Me.LabelCreateNewBaseMcs.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCreateNewBaseMcs.Location = New System.Drawing.Point(318, 76)
        Me.LabelCreateNewBaseMcs.Name = "LabelCreateNewBaseMcs"
        Me.LabelCreateNewBaseMcs.Size = New System.Drawing.Size(29, 12)
        Me.LabelCreateNewBaseMcs.TabIndex = 53
        Me.LabelCreateNewBaseMcs.Text = "创建"
        Me.LabelCreateNewBaseMcs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelCreateNewBaseMcs, "排料坐标系，指的是活字块在板料上排列加工时的公共坐标系。需手动创建")
        '
        'LabelSelectCsysTo
        '
        Me.LabelSelectCsysTo.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSelectCsysTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSelectCsysTo.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectCsysTo.ImageIndex = 0
        Me.LabelSelectCsysTo.ImageList = Me.ImageList5
        Me.LabelSelectCsysTo.Location = New System.Drawing.Point(172, 48)
        Me.LabelSelectCsysTo.Name = "LabelSelectCsysTo"
        Me.LabelSelectCsysTo.Size = New System.Drawing.Size(22, 22)
        Me.LabelSelectCsysTo.TabIndex = 157
        Me.LabelSelectCsysTo.Tag = ""
        Me.LabelSelectCsysTo.Text = " "
        Me.LabelSelectCsysTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectCsysTo, "指定要变换到的目标坐标系")
        '
        'ImageList5
        '
        Me.ImageList5.ImageStream = CType(resources.GetObject("ImageList5.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList5.TransparentColor = System.Drawing.Color.White
        Me.ImageList5.Images.SetKeyName(0, "设置WCS2.PNG")
        '
        'Label21
        '
        Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.Location = New System.Drawing.Point(2, 111)
        Me.Label21.Margin = New System.Windows.Forms.Padding(1)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 19)
        Me.Label21.TabIndex = 136
        Me.Label21.Text = "半精铣"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label21, "包括半精铣和最终精铣")
        '
        'LabelDisplayLocation
        '
        Me.LabelDisplayLocation.AutoSize = True
        Me.LabelDisplayLocation.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDisplayLocation.Location = New System.Drawing.Point(202, 54)
        Me.LabelDisplayLocation.Name = "LabelDisplayLocation"
        Me.LabelDisplayLocation.Size = New System.Drawing.Size(29, 12)
        Me.LabelDisplayLocation.TabIndex = 159
        Me.LabelDisplayLocation.Text = "显示"
        Me.LabelDisplayLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelDisplayLocation, "排料位置，由方位和坐标点共同构成。建议使用坐标系")
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.BtnSelectQiCao)
        Me.GroupBox5.Controls.Add(Me.EdbSelectWidthLine)
        Me.GroupBox5.Controls.Add(Me.BtnSelectHole)
        Me.GroupBox5.Controls.Add(Me.BtnSelectCurve)
        Me.GroupBox5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(2, 34)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Size = New System.Drawing.Size(130, 50)
        Me.GroupBox5.TabIndex = 152
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "边界及连接孔"
        '
        'ChkHilight
        '
        Me.ChkHilight.AutoSize = True
        Me.ChkHilight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkHilight.Location = New System.Drawing.Point(250, 60)
        Me.ChkHilight.Name = "ChkHilight"
        Me.ChkHilight.Size = New System.Drawing.Size(45, 16)
        Me.ChkHilight.TabIndex = 144
        Me.ChkHilight.Text = "亮显"
        Me.ChkHilight.UseVisualStyleBackColor = True
        '
        'GroupBoxWorkFace
        '
        Me.GroupBoxWorkFace.Controls.Add(Me.BtnSelectTopFace)
        Me.GroupBoxWorkFace.Controls.Add(Me.BtnSelectBotFace)
        Me.GroupBoxWorkFace.Location = New System.Drawing.Point(140, 34)
        Me.GroupBoxWorkFace.Name = "GroupBoxWorkFace"
        Me.GroupBoxWorkFace.Size = New System.Drawing.Size(82, 50)
        Me.GroupBoxWorkFace.TabIndex = 154
        Me.GroupBoxWorkFace.TabStop = False
        Me.GroupBoxWorkFace.Text = "表面及底面"
        '
        'PanelGroupSetup
        '
        Me.PanelGroupSetup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelGroupSetup.Controls.Add(Me.TabControlGroupSetup)
        Me.PanelGroupSetup.Location = New System.Drawing.Point(2, 88)
        Me.PanelGroupSetup.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelGroupSetup.Name = "PanelGroupSetup"
        Me.PanelGroupSetup.Size = New System.Drawing.Size(366, 132)
        Me.PanelGroupSetup.TabIndex = 155
        '
        'TabControlGroupSetup
        '
        Me.TabControlGroupSetup.Controls.Add(Me.TabPageProg)
        Me.TabControlGroupSetup.Controls.Add(Me.TabPageGeom)
        Me.TabControlGroupSetup.Controls.Add(Me.TabPageTool)
        Me.TabControlGroupSetup.Controls.Add(Me.TabPageMoth)
        Me.TabControlGroupSetup.Controls.Add(Me.TabPageClassTag)
        Me.TabControlGroupSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlGroupSetup.ItemSize = New System.Drawing.Size(56, 24)
        Me.TabControlGroupSetup.Location = New System.Drawing.Point(0, 0)
        Me.TabControlGroupSetup.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TabControlGroupSetup.Name = "TabControlGroupSetup"
        Me.TabControlGroupSetup.Padding = New System.Drawing.Point(0, 0)
        Me.TabControlGroupSetup.SelectedIndex = 0
        Me.TabControlGroupSetup.ShowToolTips = True
        Me.TabControlGroupSetup.Size = New System.Drawing.Size(362, 128)
        Me.TabControlGroupSetup.TabIndex = 0
        '
        'TabPageProg
        '
        Me.TabPageProg.Controls.Add(Me.Label1)
        Me.TabPageProg.Controls.Add(Me.Label11)
        Me.TabPageProg.Controls.Add(Me.TextBoxProg)
        Me.TabPageProg.Controls.Add(Me.LabelProg)
        Me.TabPageProg.Location = New System.Drawing.Point(4, 28)
        Me.TabPageProg.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageProg.Name = "TabPageProg"
        Me.TabPageProg.Size = New System.Drawing.Size(354, 96)
        Me.TabPageProg.TabIndex = 0
        Me.TabPageProg.Text = " 程序 "
        Me.TabPageProg.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(269, 12)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "父程序组如果不存在，则自动创建默认的父程序组"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 12)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "活字块父程序组"
        '
        'TextBoxProg
        '
        Me.TextBoxProg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxProg.Location = New System.Drawing.Point(126, 8)
        Me.TextBoxProg.Name = "TextBoxProg"
        Me.TextBoxProg.Size = New System.Drawing.Size(224, 21)
        Me.TextBoxProg.TabIndex = 33
        Me.TextBoxProg.Text = "PROGRAM"
        Me.TextBoxProg.WordWrap = False
        '
        'LabelProg
        '
        Me.LabelProg.BackColor = System.Drawing.SystemColors.Control
        Me.LabelProg.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelProg.Image = My.Resources.Resources.FillDownHS
        Me.LabelProg.Location = New System.Drawing.Point(100, 8)
        Me.LabelProg.Name = "LabelProg"
        Me.LabelProg.Size = New System.Drawing.Size(18, 18)
        Me.LabelProg.TabIndex = 35
        Me.LabelProg.Tag = ""
        Me.LabelProg.Text = " "
        Me.LabelProg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageGeom
        '
        Me.TabPageGeom.Controls.Add(Me.LabelDisplayLocation)
        Me.TabPageGeom.Controls.Add(Me.Label87)
        Me.TabPageGeom.Controls.Add(Me.LabelSelectCsysTo)
        Me.TabPageGeom.Controls.Add(Me.CheckBoxTransFormByCsys)
        Me.TabPageGeom.Controls.Add(Me.LabelImportNewBaseMcs)
        Me.TabPageGeom.Controls.Add(Me.LabelCreateNewBaseMcs)
        Me.TabPageGeom.Controls.Add(Me.TextBoxNewBaseMcs)
        Me.TabPageGeom.Controls.Add(Me.Label80)
        Me.TabPageGeom.Controls.Add(Me.TextBoxMcs2)
        Me.TabPageGeom.Controls.Add(Me.TextBoxMcs)
        Me.TabPageGeom.Controls.Add(Me.LabelSide)
        Me.TabPageGeom.Controls.Add(Me.LabelSide2)
        Me.TabPageGeom.Location = New System.Drawing.Point(4, 28)
        Me.TabPageGeom.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageGeom.Name = "TabPageGeom"
        Me.TabPageGeom.Size = New System.Drawing.Size(354, 96)
        Me.TabPageGeom.TabIndex = 1
        Me.TabPageGeom.Text = " 坐标系 "
        Me.TabPageGeom.UseVisualStyleBackColor = True
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label87.Location = New System.Drawing.Point(240, 54)
        Me.Label87.Margin = New System.Windows.Forms.Padding(0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(77, 12)
        Me.Label87.TabIndex = 158
        Me.Label87.Text = "排料变换说明"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxTransFormByCsys
        '
        Me.CheckBoxTransFormByCsys.AutoSize = True
        Me.CheckBoxTransFormByCsys.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxTransFormByCsys.Location = New System.Drawing.Point(2, 50)
        Me.CheckBoxTransFormByCsys.Name = "CheckBoxTransFormByCsys"
        Me.CheckBoxTransFormByCsys.Size = New System.Drawing.Size(165, 16)
        Me.CheckBoxTransFormByCsys.TabIndex = 156
        Me.CheckBoxTransFormByCsys.Text = "将本活字块变换到排料位置"
        Me.CheckBoxTransFormByCsys.UseVisualStyleBackColor = True
        '
        'LabelImportNewBaseMcs
        '
        Me.LabelImportNewBaseMcs.BackColor = System.Drawing.SystemColors.Control
        Me.LabelImportNewBaseMcs.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelImportNewBaseMcs.Image = My.Resources.Resources.FillDownHS
        Me.LabelImportNewBaseMcs.Location = New System.Drawing.Point(292, 74)
        Me.LabelImportNewBaseMcs.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelImportNewBaseMcs.Name = "LabelImportNewBaseMcs"
        Me.LabelImportNewBaseMcs.Size = New System.Drawing.Size(18, 18)
        Me.LabelImportNewBaseMcs.TabIndex = 54
        Me.LabelImportNewBaseMcs.Tag = ""
        Me.LabelImportNewBaseMcs.Text = " "
        Me.LabelImportNewBaseMcs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMcs2
        '
        Me.TextBoxMcs2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMcs2.Location = New System.Drawing.Point(168, 22)
        Me.TextBoxMcs2.Name = "TextBoxMcs2"
        Me.TextBoxMcs2.ReadOnly = True
        Me.TextBoxMcs2.Size = New System.Drawing.Size(184, 21)
        Me.TextBoxMcs2.TabIndex = 48
        Me.TextBoxMcs2.Text = "MCS_MILL"
        Me.TextBoxMcs2.WordWrap = False
        '
        'TextBoxMcs
        '
        Me.TextBoxMcs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMcs.Location = New System.Drawing.Point(168, 0)
        Me.TextBoxMcs.Name = "TextBoxMcs"
        Me.TextBoxMcs.ReadOnly = True
        Me.TextBoxMcs.Size = New System.Drawing.Size(184, 21)
        Me.TextBoxMcs.TabIndex = 36
        Me.TextBoxMcs.Text = "MCS_MILL"
        Me.TextBoxMcs.WordWrap = False
        '
        'LabelSide
        '
        Me.LabelSide.AutoSize = True
        Me.LabelSide.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSide.Location = New System.Drawing.Point(2, 2)
        Me.LabelSide.Name = "LabelSide"
        Me.LabelSide.Size = New System.Drawing.Size(161, 12)
        Me.LabelSide.TabIndex = 47
        Me.LabelSide.Text = "活字块背面坐标系(自动创建)"
        Me.LabelSide.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelSide2
        '
        Me.LabelSide2.AutoSize = True
        Me.LabelSide2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSide2.Location = New System.Drawing.Point(2, 24)
        Me.LabelSide2.Name = "LabelSide2"
        Me.LabelSide2.Size = New System.Drawing.Size(161, 12)
        Me.LabelSide2.TabIndex = 50
        Me.LabelSide2.Text = "活字块正面坐标系(自动创建)"
        Me.LabelSide2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageTool
        '
        Me.TabPageTool.Controls.Add(Me.Label81)
        Me.TabPageTool.Controls.Add(Me.LabelTool_FinishMill)
        Me.TabPageTool.Controls.Add(Me.TextBox_FinishedMill)
        Me.TabPageTool.Controls.Add(Me.Label_ToolQiCao)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_KongDao)
        Me.TabPageTool.Controls.Add(Me.Label_ToolKongDao)
        Me.TabPageTool.Controls.Add(Me.Label75)
        Me.TabPageTool.Controls.Add(Me.Label32)
        Me.TabPageTool.Controls.Add(Me.TextBoxMainToolDia)
        Me.TabPageTool.Controls.Add(Me.Label38)
        Me.TabPageTool.Controls.Add(Me.Label26)
        Me.TabPageTool.Controls.Add(Me.LabelDefaultCutter)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_QiCao)
        Me.TabPageTool.Controls.Add(Me.LabelCreateToolFromLib)
        Me.TabPageTool.Controls.Add(Me.Label9)
        Me.TabPageTool.Controls.Add(Me.Label_R)
        Me.TabPageTool.Controls.Add(Me.LabelTool_HalfFinished)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_MillHalfFinished)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_Top_R)
        Me.TabPageTool.Controls.Add(Me.LabelTool_Top_R)
        Me.TabPageTool.Controls.Add(Me.TextBoxTool_Side_R)
        Me.TabPageTool.Controls.Add(Me.LabelTool_Side_R)
        Me.TabPageTool.Controls.Add(Me.Label3)
        Me.TabPageTool.Location = New System.Drawing.Point(4, 28)
        Me.TabPageTool.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageTool.Name = "TabPageTool"
        Me.TabPageTool.Size = New System.Drawing.Size(354, 96)
        Me.TabPageTool.TabIndex = 2
        Me.TabPageTool.Text = " 刀具 "
        Me.TabPageTool.UseVisualStyleBackColor = True
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label81.Location = New System.Drawing.Point(192, 46)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(53, 12)
        Me.Label81.TabIndex = 146
        Me.Label81.Text = "最终精铣"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTool_FinishMill
        '
        Me.LabelTool_FinishMill.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTool_FinishMill.Image = My.Resources.Resources.FillDownHS
        Me.LabelTool_FinishMill.Location = New System.Drawing.Point(260, 44)
        Me.LabelTool_FinishMill.Name = "LabelTool_FinishMill"
        Me.LabelTool_FinishMill.Size = New System.Drawing.Size(18, 18)
        Me.LabelTool_FinishMill.TabIndex = 145
        Me.LabelTool_FinishMill.Text = " "
        Me.LabelTool_FinishMill.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_FinishedMill
        '
        Me.TextBox_FinishedMill.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_FinishedMill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_FinishedMill.Location = New System.Drawing.Point(280, 44)
        Me.TextBox_FinishedMill.Name = "TextBox_FinishedMill"
        Me.TextBox_FinishedMill.Size = New System.Drawing.Size(70, 21)
        Me.TextBox_FinishedMill.TabIndex = 144
        Me.TextBox_FinishedMill.Text = "EM10"
        Me.TextBox_FinishedMill.WordWrap = False
        '
        'Label_ToolQiCao
        '
        Me.Label_ToolQiCao.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_ToolQiCao.Image = My.Resources.Resources.FillDownHS
        Me.Label_ToolQiCao.Location = New System.Drawing.Point(260, 0)
        Me.Label_ToolQiCao.Name = "Label_ToolQiCao"
        Me.Label_ToolQiCao.Size = New System.Drawing.Size(18, 18)
        Me.Label_ToolQiCao.TabIndex = 143
        Me.Label_ToolQiCao.Text = " "
        Me.Label_ToolQiCao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTool_KongDao
        '
        Me.TextBoxTool_KongDao.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_KongDao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_KongDao.Location = New System.Drawing.Point(280, 22)
        Me.TextBoxTool_KongDao.Name = "TextBoxTool_KongDao"
        Me.TextBoxTool_KongDao.Size = New System.Drawing.Size(70, 21)
        Me.TextBoxTool_KongDao.TabIndex = 140
        Me.TextBoxTool_KongDao.Text = "EM10"
        Me.TextBoxTool_KongDao.WordWrap = False
        '
        'Label_ToolKongDao
        '
        Me.Label_ToolKongDao.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_ToolKongDao.Image = My.Resources.Resources.FillDownHS
        Me.Label_ToolKongDao.Location = New System.Drawing.Point(260, 22)
        Me.Label_ToolKongDao.Name = "Label_ToolKongDao"
        Me.Label_ToolKongDao.Size = New System.Drawing.Size(18, 18)
        Me.Label_ToolKongDao.TabIndex = 141
        Me.Label_ToolKongDao.Text = " "
        Me.Label_ToolKongDao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label75.Location = New System.Drawing.Point(192, 24)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(65, 12)
        Me.Label75.TabIndex = 142
        Me.Label75.Text = "铣侧面空刀"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label32.Location = New System.Drawing.Point(130, 76)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 12)
        Me.Label32.TabIndex = 137
        Me.Label32.Text = "主刀直径"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMainToolDia
        '
        Me.TextBoxMainToolDia.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxMainToolDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMainToolDia.Location = New System.Drawing.Point(188, 74)
        Me.TextBoxMainToolDia.Name = "TextBoxMainToolDia"
        Me.TextBoxMainToolDia.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxMainToolDia.TabIndex = 136
        Me.TextBoxMainToolDia.Text = "10.0"
        Me.TextBoxMainToolDia.WordWrap = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label38.Location = New System.Drawing.Point(192, 2)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(53, 12)
        Me.Label38.TabIndex = 139
        Me.Label38.Text = "铣排气槽"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label26.Location = New System.Drawing.Point(92, 76)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 134
        Me.Label26.Text = "说明"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDefaultCutter
        '
        Me.LabelDefaultCutter.AutoSize = True
        Me.LabelDefaultCutter.Font = New System.Drawing.Font("宋体", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDefaultCutter.Location = New System.Drawing.Point(4, 76)
        Me.LabelDefaultCutter.Name = "LabelDefaultCutter"
        Me.LabelDefaultCutter.Size = New System.Drawing.Size(83, 12)
        Me.LabelDefaultCutter.TabIndex = 133
        Me.LabelDefaultCutter.Text = "创建默认刀具"
        Me.LabelDefaultCutter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTool_QiCao
        '
        Me.TextBoxTool_QiCao.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_QiCao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_QiCao.Location = New System.Drawing.Point(280, 0)
        Me.TextBoxTool_QiCao.Name = "TextBoxTool_QiCao"
        Me.TextBoxTool_QiCao.Size = New System.Drawing.Size(70, 21)
        Me.TextBoxTool_QiCao.TabIndex = 138
        Me.TextBoxTool_QiCao.Text = "EM10"
        Me.TextBoxTool_QiCao.WordWrap = False
        '
        'LabelCreateToolFromLib
        '
        Me.LabelCreateToolFromLib.AutoSize = True
        Me.LabelCreateToolFromLib.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCreateToolFromLib.Location = New System.Drawing.Point(270, 76)
        Me.LabelCreateToolFromLib.Name = "LabelCreateToolFromLib"
        Me.LabelCreateToolFromLib.Size = New System.Drawing.Size(77, 12)
        Me.LabelCreateToolFromLib.TabIndex = 66
        Me.LabelCreateToolFromLib.Text = "导入外部刀具"
        Me.LabelCreateToolFromLib.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "半精铣"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_R
        '
        Me.Label_R.AutoSize = True
        Me.Label_R.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_R.Location = New System.Drawing.Point(0, 2)
        Me.Label_R.Name = "Label_R"
        Me.Label_R.Size = New System.Drawing.Size(41, 12)
        Me.Label_R.TabIndex = 51
        Me.Label_R.Text = "铣底面"
        Me.Label_R.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTool_HalfFinished
        '
        Me.LabelTool_HalfFinished.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTool_HalfFinished.Image = My.Resources.Resources.FillDownHS
        Me.LabelTool_HalfFinished.Location = New System.Drawing.Point(58, 44)
        Me.LabelTool_HalfFinished.Name = "LabelTool_HalfFinished"
        Me.LabelTool_HalfFinished.Size = New System.Drawing.Size(18, 18)
        Me.LabelTool_HalfFinished.TabIndex = 65
        Me.LabelTool_HalfFinished.Text = " "
        Me.LabelTool_HalfFinished.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTool_MillHalfFinished
        '
        Me.TextBoxTool_MillHalfFinished.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_MillHalfFinished.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_MillHalfFinished.Location = New System.Drawing.Point(78, 44)
        Me.TextBoxTool_MillHalfFinished.Name = "TextBoxTool_MillHalfFinished"
        Me.TextBoxTool_MillHalfFinished.Size = New System.Drawing.Size(70, 21)
        Me.TextBoxTool_MillHalfFinished.TabIndex = 64
        Me.TextBoxTool_MillHalfFinished.Text = "EM20"
        Me.TextBoxTool_MillHalfFinished.WordWrap = False
        '
        'TextBoxTool_Top_R
        '
        Me.TextBoxTool_Top_R.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_Top_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_Top_R.Location = New System.Drawing.Point(78, 0)
        Me.TextBoxTool_Top_R.Name = "TextBoxTool_Top_R"
        Me.TextBoxTool_Top_R.Size = New System.Drawing.Size(70, 21)
        Me.TextBoxTool_Top_R.TabIndex = 37
        Me.TextBoxTool_Top_R.Text = "EM20"
        Me.TextBoxTool_Top_R.WordWrap = False
        '
        'LabelTool_Top_R
        '
        Me.LabelTool_Top_R.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTool_Top_R.Image = My.Resources.Resources.FillDownHS
        Me.LabelTool_Top_R.Location = New System.Drawing.Point(58, 0)
        Me.LabelTool_Top_R.Name = "LabelTool_Top_R"
        Me.LabelTool_Top_R.Size = New System.Drawing.Size(18, 18)
        Me.LabelTool_Top_R.TabIndex = 40
        Me.LabelTool_Top_R.Text = " "
        Me.LabelTool_Top_R.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTool_Side_R
        '
        Me.TextBoxTool_Side_R.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_Side_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_Side_R.Location = New System.Drawing.Point(78, 22)
        Me.TextBoxTool_Side_R.Name = "TextBoxTool_Side_R"
        Me.TextBoxTool_Side_R.Size = New System.Drawing.Size(70, 21)
        Me.TextBoxTool_Side_R.TabIndex = 52
        Me.TextBoxTool_Side_R.Text = "EM10"
        Me.TextBoxTool_Side_R.WordWrap = False
        '
        'LabelTool_Side_R
        '
        Me.LabelTool_Side_R.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTool_Side_R.Image = My.Resources.Resources.FillDownHS
        Me.LabelTool_Side_R.Location = New System.Drawing.Point(58, 22)
        Me.LabelTool_Side_R.Name = "LabelTool_Side_R"
        Me.LabelTool_Side_R.Size = New System.Drawing.Size(18, 18)
        Me.LabelTool_Side_R.TabIndex = 53
        Me.LabelTool_Side_R.Text = " "
        Me.LabelTool_Side_R.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "开粗落料"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageMoth
        '
        Me.TabPageMoth.Controls.Add(Me.Label8)
        Me.TabPageMoth.Controls.Add(Me.Label40)
        Me.TabPageMoth.Controls.Add(Me.TextBoxMth)
        Me.TabPageMoth.Controls.Add(Me.LabelMth)
        Me.TabPageMoth.Location = New System.Drawing.Point(4, 28)
        Me.TabPageMoth.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageMoth.Name = "TabPageMoth"
        Me.TabPageMoth.Size = New System.Drawing.Size(354, 96)
        Me.TabPageMoth.TabIndex = 3
        Me.TabPageMoth.Text = " 工艺 "
        Me.TabPageMoth.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(245, 12)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "工艺组如果不存在，则自动创建默认的工艺组"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label40.Location = New System.Drawing.Point(2, 8)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(77, 12)
        Me.Label40.TabIndex = 49
        Me.Label40.Text = "活字块工艺组"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMth
        '
        Me.TextBoxMth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMth.Location = New System.Drawing.Point(112, 6)
        Me.TextBoxMth.Name = "TextBoxMth"
        Me.TextBoxMth.Size = New System.Drawing.Size(238, 21)
        Me.TextBoxMth.TabIndex = 38
        Me.TextBoxMth.Text = "MILL_FINISH"
        Me.TextBoxMth.WordWrap = False
        '
        'LabelMth
        '
        Me.LabelMth.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelMth.Image = My.Resources.Resources.FillDownHS
        Me.LabelMth.Location = New System.Drawing.Point(88, 6)
        Me.LabelMth.Name = "LabelMth"
        Me.LabelMth.Size = New System.Drawing.Size(18, 18)
        Me.LabelMth.TabIndex = 41
        Me.LabelMth.Text = " "
        Me.LabelMth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageClassTag
        '
        Me.TabPageClassTag.Controls.Add(Me.Label59)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_GS_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label2)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_QC_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label14)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_KD_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label13)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_K2_Tag)
        Me.TabPageClassTag.Controls.Add(Me.LabelSetToDefault)
        Me.TabPageClassTag.Controls.Add(Me.Label35)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_JG_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label33)
        Me.TabPageClassTag.Controls.Add(Me.Label34)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_D_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label37)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_JX_Tag)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_K1_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label39)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_DJ3_Tag)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_DJ1_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label43)
        Me.TabPageClassTag.Controls.Add(Me.Label44)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_DJ2_Tag)
        Me.TabPageClassTag.Controls.Add(Me.TextBox_ZK_Tag)
        Me.TabPageClassTag.Controls.Add(Me.Label47)
        Me.TabPageClassTag.Location = New System.Drawing.Point(4, 28)
        Me.TabPageClassTag.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageClassTag.Name = "TabPageClassTag"
        Me.TabPageClassTag.Size = New System.Drawing.Size(354, 96)
        Me.TabPageClassTag.TabIndex = 4
        Me.TabPageClassTag.Text = " 程序名标识 "
        Me.TabPageClassTag.UseVisualStyleBackColor = True
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label59.Location = New System.Drawing.Point(212, 74)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(29, 12)
        Me.Label59.TabIndex = 102
        Me.Label59.Text = "攻丝"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_GS_Tag
        '
        Me.TextBox_GS_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_GS_Tag.Location = New System.Drawing.Point(258, 72)
        Me.TextBox_GS_Tag.Name = "TextBox_GS_Tag"
        Me.TextBox_GS_Tag.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_GS_Tag.TabIndex = 103
        Me.TextBox_GS_Tag.Text = "_GS"
        Me.TextBox_GS_Tag.WordWrap = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "排气槽"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_QC_Tag
        '
        Me.TextBox_QC_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_QC_Tag.Location = New System.Drawing.Point(50, 50)
        Me.TextBox_QC_Tag.Name = "TextBox_QC_Tag"
        Me.TextBox_QC_Tag.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_QC_Tag.TabIndex = 100
        Me.TextBox_QC_Tag.Text = "_QC"
        Me.TextBox_QC_Tag.WordWrap = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(108, 74)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 99
        Me.Label14.Text = "铣空刀"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_KD_Tag
        '
        Me.TextBox_KD_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_KD_Tag.Location = New System.Drawing.Point(154, 72)
        Me.TextBox_KD_Tag.Name = "TextBox_KD_Tag"
        Me.TextBox_KD_Tag.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_KD_Tag.TabIndex = 98
        Me.TextBox_KD_Tag.Text = "_KD"
        Me.TextBox_KD_Tag.WordWrap = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(108, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 12)
        Me.Label13.TabIndex = 97
        Me.Label13.Text = "开粗2"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_K2_Tag
        '
        Me.TextBox_K2_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_K2_Tag.Location = New System.Drawing.Point(154, 28)
        Me.TextBox_K2_Tag.Name = "TextBox_K2_Tag"
        Me.TextBox_K2_Tag.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_K2_Tag.TabIndex = 96
        Me.TextBox_K2_Tag.Text = "_K2"
        Me.TextBox_K2_Tag.WordWrap = False
        '
        'LabelSetToDefault
        '
        Me.LabelSetToDefault.AutoSize = True
        Me.LabelSetToDefault.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSetToDefault.Location = New System.Drawing.Point(316, 74)
        Me.LabelSetToDefault.Name = "LabelSetToDefault"
        Me.LabelSetToDefault.Size = New System.Drawing.Size(29, 12)
        Me.LabelSetToDefault.TabIndex = 95
        Me.LabelSetToDefault.Text = "默认"
        Me.LabelSetToDefault.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label35.Location = New System.Drawing.Point(212, 52)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(29, 12)
        Me.Label35.TabIndex = 93
        Me.Label35.Text = "精光"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_JG_Tag
        '
        Me.TextBox_JG_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_JG_Tag.Location = New System.Drawing.Point(258, 50)
        Me.TextBox_JG_Tag.Name = "TextBox_JG_Tag"
        Me.TextBox_JG_Tag.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_JG_Tag.TabIndex = 94
        Me.TextBox_JG_Tag.Text = "_JG"
        Me.TextBox_JG_Tag.WordWrap = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label33.Location = New System.Drawing.Point(212, 30)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(41, 12)
        Me.Label33.TabIndex = 92
        Me.Label33.Text = "铣侧面"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label34.Location = New System.Drawing.Point(2, 8)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 12)
        Me.Label34.TabIndex = 89
        Me.Label34.Text = "铣底面"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_D_Tag
        '
        Me.TextBox_D_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_D_Tag.Location = New System.Drawing.Point(50, 6)
        Me.TextBox_D_Tag.Name = "TextBox_D_Tag"
        Me.TextBox_D_Tag.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_D_Tag.TabIndex = 90
        Me.TextBox_D_Tag.Text = "_D"
        Me.TextBox_D_Tag.WordWrap = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label37.Location = New System.Drawing.Point(108, 8)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(35, 12)
        Me.Label37.TabIndex = 73
        Me.Label37.Text = "开粗1"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_JX_Tag
        '
        Me.TextBox_JX_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_JX_Tag.Location = New System.Drawing.Point(258, 28)
        Me.TextBox_JX_Tag.Name = "TextBox_JX_Tag"
        Me.TextBox_JX_Tag.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_JX_Tag.TabIndex = 86
        Me.TextBox_JX_Tag.Text = "_JX"
        Me.TextBox_JX_Tag.WordWrap = False
        '
        'TextBox_K1_Tag
        '
        Me.TextBox_K1_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_K1_Tag.Location = New System.Drawing.Point(154, 6)
        Me.TextBox_K1_Tag.Name = "TextBox_K1_Tag"
        Me.TextBox_K1_Tag.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_K1_Tag.TabIndex = 71
        Me.TextBox_K1_Tag.Text = "_K1"
        Me.TextBox_K1_Tag.WordWrap = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label39.Location = New System.Drawing.Point(2, 74)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(41, 12)
        Me.Label39.TabIndex = 85
        Me.Label39.Text = "孔倒角"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_DJ3_Tag
        '
        Me.TextBox_DJ3_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_DJ3_Tag.Location = New System.Drawing.Point(258, 6)
        Me.TextBox_DJ3_Tag.Name = "TextBox_DJ3_Tag"
        Me.TextBox_DJ3_Tag.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_DJ3_Tag.TabIndex = 72
        Me.TextBox_DJ3_Tag.Text = "_DJ3"
        Me.TextBox_DJ3_Tag.WordWrap = False
        '
        'TextBox_DJ1_Tag
        '
        Me.TextBox_DJ1_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_DJ1_Tag.Location = New System.Drawing.Point(50, 72)
        Me.TextBox_DJ1_Tag.Name = "TextBox_DJ1_Tag"
        Me.TextBox_DJ1_Tag.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_DJ1_Tag.TabIndex = 83
        Me.TextBox_DJ1_Tag.Text = "_DJ1"
        Me.TextBox_DJ1_Tag.WordWrap = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label43.Location = New System.Drawing.Point(2, 30)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(41, 12)
        Me.Label43.TabIndex = 82
        Me.Label43.Text = "钻底孔"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label44.Location = New System.Drawing.Point(108, 52)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(41, 12)
        Me.Label44.TabIndex = 76
        Me.Label44.Text = "底倒角"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_DJ2_Tag
        '
        Me.TextBox_DJ2_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_DJ2_Tag.Location = New System.Drawing.Point(154, 50)
        Me.TextBox_DJ2_Tag.Name = "TextBox_DJ2_Tag"
        Me.TextBox_DJ2_Tag.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_DJ2_Tag.TabIndex = 77
        Me.TextBox_DJ2_Tag.Text = "_DJ2"
        Me.TextBox_DJ2_Tag.WordWrap = False
        '
        'TextBox_ZK_Tag
        '
        Me.TextBox_ZK_Tag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_ZK_Tag.Location = New System.Drawing.Point(50, 28)
        Me.TextBox_ZK_Tag.Name = "TextBox_ZK_Tag"
        Me.TextBox_ZK_Tag.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_ZK_Tag.TabIndex = 80
        Me.TextBox_ZK_Tag.Text = "_ZK"
        Me.TextBox_ZK_Tag.WordWrap = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label47.Location = New System.Drawing.Point(212, 8)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(41, 12)
        Me.Label47.TabIndex = 79
        Me.Label47.Text = "铣导向"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnCreateOperation
        '
        Me.BtnCreateOperation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCreateOperation.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCreateOperation.Location = New System.Drawing.Point(204, 656)
        Me.BtnCreateOperation.Name = "BtnCreateOperation"
        Me.BtnCreateOperation.Size = New System.Drawing.Size(70, 24)
        Me.BtnCreateOperation.TabIndex = 156
        Me.BtnCreateOperation.Text = "创建操作"
        Me.BtnCreateOperation.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBack.Location = New System.Drawing.Point(278, 656)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(42, 24)
        Me.BtnBack.TabIndex = 157
        Me.BtnBack.Text = "返回"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Rdb_OnOutSide)
        Me.GroupBox1.Controls.Add(Me.Rdb_OnInside)
        Me.GroupBox1.Controls.Add(Me.TextBox_FloorSideWidth)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBoxHzkMinThick)
        Me.GroupBox1.Controls.Add(Me.Label45)
        Me.GroupBox1.Controls.Add(Me.Rdb_OnThin)
        Me.GroupBox1.Controls.Add(Me.TextBoxHzkBlankThick)
        Me.GroupBox1.Controls.Add(Me.Rdb_OnThick)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.Rdb_OnMidThick)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.TextBoxSingleTaperAngle)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TextBoxSideOffsetValue)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TextBoxMateWidth)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBoxDepth)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 226)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(366, 96)
        Me.GroupBox1.TabIndex = 159
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "活字块几何参数"
        '
        'TextBox_FloorSideWidth
        '
        Me.TextBox_FloorSideWidth.BackColor = System.Drawing.Color.LightYellow
        Me.TextBox_FloorSideWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_FloorSideWidth.Location = New System.Drawing.Point(314, 68)
        Me.TextBox_FloorSideWidth.Name = "TextBox_FloorSideWidth"
        Me.TextBox_FloorSideWidth.Size = New System.Drawing.Size(48, 21)
        Me.TextBox_FloorSideWidth.TabIndex = 168
        Me.TextBox_FloorSideWidth.Text = "6.0"
        Me.TextBox_FloorSideWidth.WordWrap = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(220, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 12)
        Me.Label5.TabIndex = 169
        Me.Label5.Text = "底部定位边宽度"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label45.Location = New System.Drawing.Point(2, 70)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(53, 12)
        Me.Label45.TabIndex = 167
        Me.Label45.Text = "最小厚度"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxHzkBlankThick
        '
        Me.TextBoxHzkBlankThick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHzkBlankThick.Location = New System.Drawing.Point(148, 68)
        Me.TextBoxHzkBlankThick.Name = "TextBoxHzkBlankThick"
        Me.TextBoxHzkBlankThick.Size = New System.Drawing.Size(48, 21)
        Me.TextBoxHzkBlankThick.TabIndex = 164
        Me.TextBoxHzkBlankThick.Text = "25"
        Me.TextBoxHzkBlankThick.WordWrap = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label42.Location = New System.Drawing.Point(102, 70)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(41, 12)
        Me.Label42.TabIndex = 165
        Me.Label42.Text = "板料厚"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(2, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 127
        Me.Label12.Text = "活字块厚"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(102, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "导向角"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(220, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 12)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "侧面空刀距离"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(100, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 85
        Me.Label17.Text = "位置"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMinDistToolTip
        '
        Me.TextBoxMinDistToolTip.BackColor = System.Drawing.Color.Yellow
        Me.TextBoxMinDistToolTip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMinDistToolTip.Location = New System.Drawing.Point(252, 120)
        Me.TextBoxMinDistToolTip.Name = "TextBoxMinDistToolTip"
        Me.TextBoxMinDistToolTip.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxMinDistToolTip.TabIndex = 117
        Me.TextBoxMinDistToolTip.Text = "3"
        Me.TextBoxMinDistToolTip.WordWrap = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(0, 122)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(245, 12)
        Me.Label15.TabIndex = 118
        Me.Label15.Text = "连接孔底部与活字块曲面最小距离(防止钻穿)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label52.Location = New System.Drawing.Point(224, 170)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(77, 12)
        Me.Label52.TabIndex = 187
        Me.Label52.Text = "刀路重合长度"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxToolPathOverlapLen
        '
        Me.TextBoxToolPathOverlapLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolPathOverlapLen.Location = New System.Drawing.Point(306, 168)
        Me.TextBoxToolPathOverlapLen.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxToolPathOverlapLen.Name = "TextBoxToolPathOverlapLen"
        Me.TextBoxToolPathOverlapLen.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxToolPathOverlapLen.TabIndex = 186
        Me.TextBoxToolPathOverlapLen.Text = "3.0"
        Me.TextBoxToolPathOverlapLen.WordWrap = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label51.Location = New System.Drawing.Point(2, 170)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(77, 12)
        Me.Label51.TabIndex = 185
        Me.Label51.Text = "最终精铣步距"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label36.Location = New System.Drawing.Point(206, 194)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(53, 12)
        Me.Label36.TabIndex = 184
        Me.Label36.Text = "主轴转速"
        '
        'TextBoxCutFeed_D
        '
        Me.TextBoxCutFeed_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutFeed_D.Location = New System.Drawing.Point(136, 192)
        Me.TextBoxCutFeed_D.Name = "TextBoxCutFeed_D"
        Me.TextBoxCutFeed_D.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxCutFeed_D.TabIndex = 168
        Me.TextBoxCutFeed_D.Text = "2000"
        Me.TextBoxCutFeed_D.WordWrap = False
        '
        'TextBoxSpindleRPM_D
        '
        Me.TextBoxSpindleRPM_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSpindleRPM_D.Location = New System.Drawing.Point(288, 192)
        Me.TextBoxSpindleRPM_D.Name = "TextBoxSpindleRPM_D"
        Me.TextBoxSpindleRPM_D.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxSpindleRPM_D.TabIndex = 166
        Me.TextBoxSpindleRPM_D.Text = "3600"
        Me.TextBoxSpindleRPM_D.WordWrap = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label30.Location = New System.Drawing.Point(2, 194)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(125, 12)
        Me.Label30.TabIndex = 167
        Me.Label30.Text = "铣活字块底面切削速度"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxStepOver_Finish
        '
        Me.TextBoxStepOver_Finish.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStepOver_Finish.Location = New System.Drawing.Point(86, 168)
        Me.TextBoxStepOver_Finish.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxStepOver_Finish.Name = "TextBoxStepOver_Finish"
        Me.TextBoxStepOver_Finish.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxStepOver_Finish.TabIndex = 128
        Me.TextBoxStepOver_Finish.Text = "0.02"
        Me.TextBoxStepOver_Finish.WordWrap = False
        '
        'TextBoxChmfSize
        '
        Me.TextBoxChmfSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChmfSize.Location = New System.Drawing.Point(184, 56)
        Me.TextBoxChmfSize.Name = "TextBoxChmfSize"
        Me.TextBoxChmfSize.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxChmfSize.TabIndex = 182
        Me.TextBoxChmfSize.Text = "1.0"
        Me.TextBoxChmfSize.WordWrap = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label56.Location = New System.Drawing.Point(126, 58)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(53, 12)
        Me.Label56.TabIndex = 183
        Me.Label56.Text = "倒角尺寸"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDrillMinDist
        '
        Me.TextBoxDrillMinDist.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxDrillMinDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDrillMinDist.Location = New System.Drawing.Point(84, 40)
        Me.TextBoxDrillMinDist.Name = "TextBoxDrillMinDist"
        Me.TextBoxDrillMinDist.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxDrillMinDist.TabIndex = 180
        Me.TextBoxDrillMinDist.Text = "3"
        Me.TextBoxDrillMinDist.WordWrap = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label55.Location = New System.Drawing.Point(2, 42)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(77, 12)
        Me.Label55.TabIndex = 181
        Me.Label55.Text = "最小安全距离"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxClearncePlan
        '
        Me.TextBoxClearncePlan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxClearncePlan.Location = New System.Drawing.Point(84, 18)
        Me.TextBoxClearncePlan.Name = "TextBoxClearncePlan"
        Me.TextBoxClearncePlan.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxClearncePlan.TabIndex = 176
        Me.TextBoxClearncePlan.Text = "20"
        Me.TextBoxClearncePlan.WordWrap = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label53.Location = New System.Drawing.Point(2, 20)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(77, 12)
        Me.Label53.TabIndex = 177
        Me.Label53.Text = "安全平面距离"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxChmfDwell
        '
        Me.CheckBoxChmfDwell.AutoSize = True
        Me.CheckBoxChmfDwell.Checked = True
        Me.CheckBoxChmfDwell.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxChmfDwell.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxChmfDwell.Location = New System.Drawing.Point(0, 56)
        Me.CheckBoxChmfDwell.Name = "CheckBoxChmfDwell"
        Me.CheckBoxChmfDwell.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxChmfDwell.TabIndex = 175
        Me.CheckBoxChmfDwell.Text = "倒角延时"
        Me.CheckBoxChmfDwell.UseVisualStyleBackColor = True
        '
        'TextBoxChmfDwell
        '
        Me.TextBoxChmfDwell.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChmfDwell.Location = New System.Drawing.Point(74, 56)
        Me.TextBoxChmfDwell.Name = "TextBoxChmfDwell"
        Me.TextBoxChmfDwell.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxChmfDwell.TabIndex = 174
        Me.TextBoxChmfDwell.Text = "0.5"
        Me.TextBoxChmfDwell.WordWrap = False
        '
        'CheckBoxDell
        '
        Me.CheckBoxDell.AutoSize = True
        Me.CheckBoxDell.Checked = True
        Me.CheckBoxDell.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDell.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxDell.Location = New System.Drawing.Point(236, 32)
        Me.CheckBoxDell.Name = "CheckBoxDell"
        Me.CheckBoxDell.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxDell.TabIndex = 171
        Me.CheckBoxDell.Text = "延时"
        Me.CheckBoxDell.UseVisualStyleBackColor = True
        '
        'TextBoxDwell
        '
        Me.TextBoxDwell.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDwell.Location = New System.Drawing.Point(286, 32)
        Me.TextBoxDwell.Name = "TextBoxDwell"
        Me.TextBoxDwell.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxDwell.TabIndex = 170
        Me.TextBoxDwell.Text = "0.5"
        Me.TextBoxDwell.WordWrap = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label49.Location = New System.Drawing.Point(126, 34)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(53, 12)
        Me.Label49.TabIndex = 169
        Me.Label49.Text = "单步退刀"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxBoxRtrcto
        '
        Me.TextBoxBoxRtrcto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBoxRtrcto.Location = New System.Drawing.Point(184, 32)
        Me.TextBoxBoxRtrcto.Name = "TextBoxBoxRtrcto"
        Me.TextBoxBoxRtrcto.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxBoxRtrcto.TabIndex = 168
        Me.TextBoxBoxRtrcto.Text = "0.5"
        Me.TextBoxBoxRtrcto.WordWrap = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label50.Location = New System.Drawing.Point(2, 34)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(53, 12)
        Me.Label50.TabIndex = 167
        Me.Label50.Text = "单步钻深"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxStep
        '
        Me.TextBoxStep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStep.Location = New System.Drawing.Point(74, 32)
        Me.TextBoxStep.Name = "TextBoxStep"
        Me.TextBoxStep.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxStep.TabIndex = 166
        Me.TextBoxStep.Text = "3.0"
        Me.TextBoxStep.WordWrap = False
        '
        'CheckBoxBreakChp
        '
        Me.CheckBoxBreakChp.AutoSize = True
        Me.CheckBoxBreakChp.Checked = True
        Me.CheckBoxBreakChp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxBreakChp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxBreakChp.Location = New System.Drawing.Point(0, 6)
        Me.CheckBoxBreakChp.Name = "CheckBoxBreakChp"
        Me.CheckBoxBreakChp.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxBreakChp.TabIndex = 165
        Me.CheckBoxBreakChp.Text = "打开断屑"
        Me.CheckBoxBreakChp.UseVisualStyleBackColor = True
        '
        'TextBoxHzkName
        '
        Me.TextBoxHzkName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHzkName.Location = New System.Drawing.Point(76, 4)
        Me.TextBoxHzkName.Name = "TextBoxHzkName"
        Me.TextBoxHzkName.Size = New System.Drawing.Size(264, 21)
        Me.TextBoxHzkName.TabIndex = 161
        Me.TextBoxHzkName.Text = "HW"
        Me.TextBoxHzkName.WordWrap = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 162
        Me.Label10.Text = "活字块名称"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnExit
        '
        Me.BtnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExit.Location = New System.Drawing.Point(324, 656)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(42, 24)
        Me.BtnExit.TabIndex = 163
        Me.BtnExit.Text = "退出"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'LabelCreateHzkSolidBody
        '
        Me.LabelCreateHzkSolidBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCreateHzkSolidBody.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCreateHzkSolidBody.Location = New System.Drawing.Point(4, 656)
        Me.LabelCreateHzkSolidBody.Name = "LabelCreateHzkSolidBody"
        Me.LabelCreateHzkSolidBody.Size = New System.Drawing.Size(96, 24)
        Me.LabelCreateHzkSolidBody.TabIndex = 166
        Me.LabelCreateHzkSolidBody.Text = "创建活字块实体"
        Me.LabelCreateHzkSolidBody.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'TextBoxCutFeed_ZK
        '
        Me.TextBoxCutFeed_ZK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutFeed_ZK.Location = New System.Drawing.Point(74, 88)
        Me.TextBoxCutFeed_ZK.Name = "TextBoxCutFeed_ZK"
        Me.TextBoxCutFeed_ZK.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxCutFeed_ZK.TabIndex = 186
        Me.TextBoxCutFeed_ZK.Text = "100"
        Me.TextBoxCutFeed_ZK.WordWrap = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label48.Location = New System.Drawing.Point(0, 90)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(53, 12)
        Me.Label48.TabIndex = 187
        Me.Label48.Text = "钻削速度"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxSpindleRPM_ZK
        '
        Me.TextBoxSpindleRPM_ZK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSpindleRPM_ZK.Location = New System.Drawing.Point(184, 88)
        Me.TextBoxSpindleRPM_ZK.Name = "TextBoxSpindleRPM_ZK"
        Me.TextBoxSpindleRPM_ZK.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxSpindleRPM_ZK.TabIndex = 184
        Me.TextBoxSpindleRPM_ZK.Text = "1200"
        Me.TextBoxSpindleRPM_ZK.WordWrap = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label31.Location = New System.Drawing.Point(126, 90)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 12)
        Me.Label31.TabIndex = 185
        Me.Label31.Text = "主轴转速"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl_CutParam
        '
        Me.TabControl_CutParam.Controls.Add(Me.TabPageMill)
        Me.TabControl_CutParam.Controls.Add(Me.TabPageDrill)
        Me.TabControl_CutParam.Controls.Add(Me.TabPageTap)
        Me.TabControl_CutParam.Controls.Add(Me.TabPageToolComp)
        Me.TabControl_CutParam.Controls.Add(Me.TabPageTemplateFile)
        Me.TabControl_CutParam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_CutParam.ItemSize = New System.Drawing.Size(60, 24)
        Me.TabControl_CutParam.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_CutParam.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl_CutParam.Name = "TabControl_CutParam"
        Me.TabControl_CutParam.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl_CutParam.SelectedIndex = 0
        Me.TabControl_CutParam.Size = New System.Drawing.Size(362, 248)
        Me.TabControl_CutParam.TabIndex = 171
        '
        'TabPageMill
        '
        Me.TabPageMill.Controls.Add(Me.TextBoxProfileTolearnce)
        Me.TabPageMill.Controls.Add(Me.Label74)
        Me.TabPageMill.Controls.Add(Me.Label52)
        Me.TabPageMill.Controls.Add(Me.Panel_KongDao)
        Me.TabPageMill.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPageMill.Controls.Add(Me.TextBoxToolPathOverlapLen)
        Me.TabPageMill.Controls.Add(Me.TextBoxSpindleRPM_D)
        Me.TabPageMill.Controls.Add(Me.Label51)
        Me.TabPageMill.Controls.Add(Me.TextBoxStepOver_Finish)
        Me.TabPageMill.Controls.Add(Me.Label36)
        Me.TabPageMill.Controls.Add(Me.Label30)
        Me.TabPageMill.Controls.Add(Me.TextBoxCutFeed_D)
        Me.TabPageMill.Location = New System.Drawing.Point(4, 28)
        Me.TabPageMill.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageMill.Name = "TabPageMill"
        Me.TabPageMill.Size = New System.Drawing.Size(354, 216)
        Me.TabPageMill.TabIndex = 0
        Me.TabPageMill.Text = "铣加工参数"
        Me.TabPageMill.UseVisualStyleBackColor = True
        '
        'TextBoxProfileTolearnce
        '
        Me.TextBoxProfileTolearnce.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxProfileTolearnce.Location = New System.Drawing.Point(170, 168)
        Me.TextBoxProfileTolearnce.Name = "TextBoxProfileTolearnce"
        Me.TextBoxProfileTolearnce.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxProfileTolearnce.TabIndex = 188
        Me.TextBoxProfileTolearnce.Text = "0.001"
        Me.TextBoxProfileTolearnce.WordWrap = False
        '
        'Panel_KongDao
        '
        Me.Panel_KongDao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_KongDao.Controls.Add(Me.TextBox_OffsetKongDao)
        Me.Panel_KongDao.Controls.Add(Me.Label69)
        Me.Panel_KongDao.Controls.Add(Me.Label68)
        Me.Panel_KongDao.Location = New System.Drawing.Point(13, 187)
        Me.Panel_KongDao.Name = "Panel_KongDao"
        Me.Panel_KongDao.Size = New System.Drawing.Size(290, 26)
        Me.Panel_KongDao.TabIndex = 174
        '
        'TextBox_OffsetKongDao
        '
        Me.TextBox_OffsetKongDao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_OffsetKongDao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_OffsetKongDao.Location = New System.Drawing.Point(249, 10)
        Me.TextBox_OffsetKongDao.Name = "TextBox_OffsetKongDao"
        Me.TextBox_OffsetKongDao.Size = New System.Drawing.Size(36, 21)
        Me.TextBox_OffsetKongDao.TabIndex = 126
        Me.TextBox_OffsetKongDao.Text = "1.0"
        Me.TextBox_OffsetKongDao.WordWrap = False
        '
        'Label69
        '
        Me.Label69.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label69.Location = New System.Drawing.Point(2, 12)
        Me.Label69.Margin = New System.Windows.Forms.Padding(1)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(149, 12)
        Me.Label69.TabIndex = 125
        Me.Label69.Text = "空刀和导向加工，两者合并"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label68.Location = New System.Drawing.Point(190, 12)
        Me.Label68.Margin = New System.Windows.Forms.Padding(1)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(53, 12)
        Me.Label68.TabIndex = 124
        Me.Label68.Text = "每圈间距"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxStock_JG, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxLayerDepth_K2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxStock_K2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxBotExtend_Chmf, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxTopExtend_Chmf, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxBotExtend_Offset, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxLayerDepth_F, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxTopExtend_Offset, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxBotExtend_K1, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label23, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxLayerDepth_Chmf, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label24, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxTopExtend_K1, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxLayerDepth_Offset, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label18, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label25, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label27, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxLayerDepth_K1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label21, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label41, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxStock_K1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxStock_Offset, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxStock_Chmf, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxStock_F, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label46, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxTopExtend_K2, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxBotExtend_K2, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label57, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label58, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxCutFeed_K1, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxCutFeed_K2, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxCutFeed_Offset, 5, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxCutFeed_Chmf, 5, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxCutFeed_F, 5, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxSpindleRPM_K1, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxSpindleRPM_K2, 6, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxSpindleRPM_Offset, 6, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxSpindleRPM_Chmf, 6, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxSpindleRPM_F, 6, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxCutFeed_Finish, 5, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxSpindleRPM_Finish, 6, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label22, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label28, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label29, 4, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxBotExtend_F, 4, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxTopExtend_F, 3, 5)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 4)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(348, 154)
        Me.TableLayoutPanel1.TabIndex = 163
        '
        'TextBoxStock_JG
        '
        Me.TextBoxStock_JG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStock_JG.Location = New System.Drawing.Point(58, 132)
        Me.TextBoxStock_JG.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxStock_JG.Name = "TextBoxStock_JG"
        Me.TextBoxStock_JG.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxStock_JG.TabIndex = 185
        Me.TextBoxStock_JG.Text = "0.0"
        Me.TextBoxStock_JG.WordWrap = False
        '
        'TextBoxLayerDepth_K2
        '
        Me.TextBoxLayerDepth_K2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLayerDepth_K2.Location = New System.Drawing.Point(103, 44)
        Me.TextBoxLayerDepth_K2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLayerDepth_K2.Name = "TextBoxLayerDepth_K2"
        Me.TextBoxLayerDepth_K2.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxLayerDepth_K2.TabIndex = 166
        Me.TextBoxLayerDepth_K2.Text = "0.6"
        Me.TextBoxLayerDepth_K2.WordWrap = False
        '
        'TextBoxStock_K2
        '
        Me.TextBoxStock_K2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStock_K2.Location = New System.Drawing.Point(58, 44)
        Me.TextBoxStock_K2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxStock_K2.Name = "TextBoxStock_K2"
        Me.TextBoxStock_K2.ReadOnly = True
        Me.TextBoxStock_K2.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxStock_K2.TabIndex = 165
        Me.TextBoxStock_K2.Text = "同上"
        Me.TextBoxStock_K2.WordWrap = False
        '
        'TextBoxBotExtend_Chmf
        '
        Me.TextBoxBotExtend_Chmf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBotExtend_Chmf.Location = New System.Drawing.Point(193, 88)
        Me.TextBoxBotExtend_Chmf.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxBotExtend_Chmf.Name = "TextBoxBotExtend_Chmf"
        Me.TextBoxBotExtend_Chmf.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxBotExtend_Chmf.TabIndex = 135
        Me.TextBoxBotExtend_Chmf.Text = "0.0"
        Me.TextBoxBotExtend_Chmf.WordWrap = False
        '
        'TextBoxTopExtend_Chmf
        '
        Me.TextBoxTopExtend_Chmf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTopExtend_Chmf.Location = New System.Drawing.Point(148, 88)
        Me.TextBoxTopExtend_Chmf.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTopExtend_Chmf.Name = "TextBoxTopExtend_Chmf"
        Me.TextBoxTopExtend_Chmf.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxTopExtend_Chmf.TabIndex = 134
        Me.TextBoxTopExtend_Chmf.Text = "-0.05"
        Me.TextBoxTopExtend_Chmf.WordWrap = False
        '
        'TextBoxBotExtend_Offset
        '
        Me.TextBoxBotExtend_Offset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBotExtend_Offset.Location = New System.Drawing.Point(193, 66)
        Me.TextBoxBotExtend_Offset.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxBotExtend_Offset.Name = "TextBoxBotExtend_Offset"
        Me.TextBoxBotExtend_Offset.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxBotExtend_Offset.TabIndex = 133
        Me.TextBoxBotExtend_Offset.Text = "0.0"
        Me.TextBoxBotExtend_Offset.WordWrap = False
        '
        'TextBoxLayerDepth_F
        '
        Me.TextBoxLayerDepth_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLayerDepth_F.Location = New System.Drawing.Point(103, 110)
        Me.TextBoxLayerDepth_F.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLayerDepth_F.Name = "TextBoxLayerDepth_F"
        Me.TextBoxLayerDepth_F.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxLayerDepth_F.TabIndex = 137
        Me.TextBoxLayerDepth_F.Text = "1.5"
        Me.TextBoxLayerDepth_F.WordWrap = False
        '
        'TextBoxTopExtend_Offset
        '
        Me.TextBoxTopExtend_Offset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTopExtend_Offset.Location = New System.Drawing.Point(148, 66)
        Me.TextBoxTopExtend_Offset.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTopExtend_Offset.Name = "TextBoxTopExtend_Offset"
        Me.TextBoxTopExtend_Offset.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxTopExtend_Offset.TabIndex = 132
        Me.TextBoxTopExtend_Offset.Text = "0.0"
        Me.TextBoxTopExtend_Offset.WordWrap = False
        '
        'TextBoxBotExtend_K1
        '
        Me.TextBoxBotExtend_K1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBotExtend_K1.Location = New System.Drawing.Point(193, 22)
        Me.TextBoxBotExtend_K1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxBotExtend_K1.Name = "TextBoxBotExtend_K1"
        Me.TextBoxBotExtend_K1.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxBotExtend_K1.TabIndex = 131
        Me.TextBoxBotExtend_K1.Text = "0.0"
        Me.TextBoxBotExtend_K1.WordWrap = False
        '
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label23.Location = New System.Drawing.Point(2, 5)
        Me.Label23.Margin = New System.Windows.Forms.Padding(1, 4, 1, 4)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 122
        Me.Label23.Text = "刀路"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLayerDepth_Chmf
        '
        Me.TextBoxLayerDepth_Chmf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLayerDepth_Chmf.Location = New System.Drawing.Point(103, 88)
        Me.TextBoxLayerDepth_Chmf.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLayerDepth_Chmf.Name = "TextBoxLayerDepth_Chmf"
        Me.TextBoxLayerDepth_Chmf.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxLayerDepth_Chmf.TabIndex = 126
        Me.TextBoxLayerDepth_Chmf.Text = "0.3"
        Me.TextBoxLayerDepth_Chmf.WordWrap = False
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label24.Location = New System.Drawing.Point(110, 2)
        Me.Label24.Margin = New System.Windows.Forms.Padding(1)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 18)
        Me.Label24.TabIndex = 123
        Me.Label24.Text = "层深"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTopExtend_K1
        '
        Me.TextBoxTopExtend_K1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTopExtend_K1.Location = New System.Drawing.Point(148, 22)
        Me.TextBoxTopExtend_K1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTopExtend_K1.Name = "TextBoxTopExtend_K1"
        Me.TextBoxTopExtend_K1.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxTopExtend_K1.TabIndex = 129
        Me.TextBoxTopExtend_K1.Text = "0.0"
        Me.TextBoxTopExtend_K1.WordWrap = False
        '
        'TextBoxLayerDepth_Offset
        '
        Me.TextBoxLayerDepth_Offset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLayerDepth_Offset.Location = New System.Drawing.Point(103, 66)
        Me.TextBoxLayerDepth_Offset.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLayerDepth_Offset.Name = "TextBoxLayerDepth_Offset"
        Me.TextBoxLayerDepth_Offset.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxLayerDepth_Offset.TabIndex = 124
        Me.TextBoxLayerDepth_Offset.Text = "1.2"
        Me.TextBoxLayerDepth_Offset.WordWrap = False
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label25.Location = New System.Drawing.Point(149, 2)
        Me.Label25.Margin = New System.Windows.Forms.Padding(1)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 18)
        Me.Label25.TabIndex = 124
        Me.Label25.Text = "顶延伸"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label27.Location = New System.Drawing.Point(194, 2)
        Me.Label27.Margin = New System.Windows.Forms.Padding(1)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 18)
        Me.Label27.TabIndex = 125
        Me.Label27.Text = "底延伸"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLayerDepth_K1
        '
        Me.TextBoxLayerDepth_K1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLayerDepth_K1.Location = New System.Drawing.Point(103, 22)
        Me.TextBoxLayerDepth_K1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLayerDepth_K1.Name = "TextBoxLayerDepth_K1"
        Me.TextBoxLayerDepth_K1.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxLayerDepth_K1.TabIndex = 122
        Me.TextBoxLayerDepth_K1.Text = "0.6"
        Me.TextBoxLayerDepth_K1.WordWrap = False
        '
        'Label20
        '
        Me.Label20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label20.Location = New System.Drawing.Point(2, 133)
        Me.Label20.Margin = New System.Windows.Forms.Padding(1, 1, 2, 1)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 19)
        Me.Label20.TabIndex = 127
        Me.Label20.Text = "最终精铣"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label41.Location = New System.Drawing.Point(65, 2)
        Me.Label41.Margin = New System.Windows.Forms.Padding(1)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(29, 18)
        Me.Label41.TabIndex = 145
        Me.Label41.Text = "余量"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxStock_K1
        '
        Me.TextBoxStock_K1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStock_K1.Location = New System.Drawing.Point(58, 22)
        Me.TextBoxStock_K1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxStock_K1.Name = "TextBoxStock_K1"
        Me.TextBoxStock_K1.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxStock_K1.TabIndex = 146
        Me.TextBoxStock_K1.Text = "0.5"
        Me.TextBoxStock_K1.WordWrap = False
        '
        'TextBoxStock_Offset
        '
        Me.TextBoxStock_Offset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStock_Offset.Location = New System.Drawing.Point(58, 66)
        Me.TextBoxStock_Offset.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxStock_Offset.Name = "TextBoxStock_Offset"
        Me.TextBoxStock_Offset.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxStock_Offset.TabIndex = 147
        Me.TextBoxStock_Offset.Text = "0.0"
        Me.TextBoxStock_Offset.WordWrap = False
        '
        'TextBoxStock_Chmf
        '
        Me.TextBoxStock_Chmf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStock_Chmf.Location = New System.Drawing.Point(58, 88)
        Me.TextBoxStock_Chmf.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxStock_Chmf.Name = "TextBoxStock_Chmf"
        Me.TextBoxStock_Chmf.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxStock_Chmf.TabIndex = 148
        Me.TextBoxStock_Chmf.Text = "0.0"
        Me.TextBoxStock_Chmf.WordWrap = False
        '
        'TextBoxStock_F
        '
        Me.TextBoxStock_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStock_F.Location = New System.Drawing.Point(58, 110)
        Me.TextBoxStock_F.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxStock_F.Name = "TextBoxStock_F"
        Me.TextBoxStock_F.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxStock_F.TabIndex = 149
        Me.TextBoxStock_F.Text = "0.15"
        Me.TextBoxStock_F.WordWrap = False
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(2, 23)
        Me.Label16.Margin = New System.Windows.Forms.Padding(1)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 19)
        Me.Label16.TabIndex = 121
        Me.Label16.Text = "开粗1"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label46.Location = New System.Drawing.Point(2, 45)
        Me.Label46.Margin = New System.Windows.Forms.Padding(1)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(35, 19)
        Me.Label46.TabIndex = 150
        Me.Label46.Text = "开粗2"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTopExtend_K2
        '
        Me.TextBoxTopExtend_K2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTopExtend_K2.Location = New System.Drawing.Point(148, 44)
        Me.TextBoxTopExtend_K2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTopExtend_K2.Name = "TextBoxTopExtend_K2"
        Me.TextBoxTopExtend_K2.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxTopExtend_K2.TabIndex = 167
        Me.TextBoxTopExtend_K2.Text = "0.0"
        Me.TextBoxTopExtend_K2.WordWrap = False
        '
        'TextBoxBotExtend_K2
        '
        Me.TextBoxBotExtend_K2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBotExtend_K2.Location = New System.Drawing.Point(193, 44)
        Me.TextBoxBotExtend_K2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxBotExtend_K2.Name = "TextBoxBotExtend_K2"
        Me.TextBoxBotExtend_K2.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxBotExtend_K2.TabIndex = 168
        Me.TextBoxBotExtend_K2.Text = "0.0"
        Me.TextBoxBotExtend_K2.WordWrap = False
        '
        'Label57
        '
        Me.Label57.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label57.Location = New System.Drawing.Point(238, 2)
        Me.Label57.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(53, 18)
        Me.Label57.TabIndex = 170
        Me.Label57.Text = "切削速度"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label58
        '
        Me.Label58.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label58.Location = New System.Drawing.Point(293, 2)
        Me.Label58.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(53, 18)
        Me.Label58.TabIndex = 171
        Me.Label58.Text = "主轴转速"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCutFeed_K1
        '
        Me.TextBoxCutFeed_K1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutFeed_K1.Location = New System.Drawing.Point(238, 22)
        Me.TextBoxCutFeed_K1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxCutFeed_K1.Name = "TextBoxCutFeed_K1"
        Me.TextBoxCutFeed_K1.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxCutFeed_K1.TabIndex = 172
        Me.TextBoxCutFeed_K1.Text = "2000"
        Me.TextBoxCutFeed_K1.WordWrap = False
        '
        'TextBoxCutFeed_K2
        '
        Me.TextBoxCutFeed_K2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutFeed_K2.Location = New System.Drawing.Point(238, 44)
        Me.TextBoxCutFeed_K2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxCutFeed_K2.Name = "TextBoxCutFeed_K2"
        Me.TextBoxCutFeed_K2.ReadOnly = True
        Me.TextBoxCutFeed_K2.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxCutFeed_K2.TabIndex = 173
        Me.TextBoxCutFeed_K2.Text = "同上"
        Me.TextBoxCutFeed_K2.WordWrap = False
        '
        'TextBoxCutFeed_Offset
        '
        Me.TextBoxCutFeed_Offset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutFeed_Offset.Location = New System.Drawing.Point(238, 66)
        Me.TextBoxCutFeed_Offset.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxCutFeed_Offset.Name = "TextBoxCutFeed_Offset"
        Me.TextBoxCutFeed_Offset.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxCutFeed_Offset.TabIndex = 174
        Me.TextBoxCutFeed_Offset.Text = "2000"
        Me.TextBoxCutFeed_Offset.WordWrap = False
        '
        'TextBoxCutFeed_Chmf
        '
        Me.TextBoxCutFeed_Chmf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutFeed_Chmf.Location = New System.Drawing.Point(238, 88)
        Me.TextBoxCutFeed_Chmf.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxCutFeed_Chmf.Name = "TextBoxCutFeed_Chmf"
        Me.TextBoxCutFeed_Chmf.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxCutFeed_Chmf.TabIndex = 175
        Me.TextBoxCutFeed_Chmf.Text = "2000"
        Me.TextBoxCutFeed_Chmf.WordWrap = False
        '
        'TextBoxCutFeed_F
        '
        Me.TextBoxCutFeed_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutFeed_F.Location = New System.Drawing.Point(238, 110)
        Me.TextBoxCutFeed_F.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxCutFeed_F.Name = "TextBoxCutFeed_F"
        Me.TextBoxCutFeed_F.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxCutFeed_F.TabIndex = 176
        Me.TextBoxCutFeed_F.Text = "2000"
        Me.TextBoxCutFeed_F.WordWrap = False
        '
        'TextBoxSpindleRPM_K1
        '
        Me.TextBoxSpindleRPM_K1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSpindleRPM_K1.Location = New System.Drawing.Point(293, 22)
        Me.TextBoxSpindleRPM_K1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxSpindleRPM_K1.Name = "TextBoxSpindleRPM_K1"
        Me.TextBoxSpindleRPM_K1.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxSpindleRPM_K1.TabIndex = 177
        Me.TextBoxSpindleRPM_K1.Text = "4500"
        Me.TextBoxSpindleRPM_K1.WordWrap = False
        '
        'TextBoxSpindleRPM_K2
        '
        Me.TextBoxSpindleRPM_K2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSpindleRPM_K2.Location = New System.Drawing.Point(293, 44)
        Me.TextBoxSpindleRPM_K2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxSpindleRPM_K2.Name = "TextBoxSpindleRPM_K2"
        Me.TextBoxSpindleRPM_K2.ReadOnly = True
        Me.TextBoxSpindleRPM_K2.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxSpindleRPM_K2.TabIndex = 178
        Me.TextBoxSpindleRPM_K2.Text = "同上"
        Me.TextBoxSpindleRPM_K2.WordWrap = False
        '
        'TextBoxSpindleRPM_Offset
        '
        Me.TextBoxSpindleRPM_Offset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSpindleRPM_Offset.Location = New System.Drawing.Point(293, 66)
        Me.TextBoxSpindleRPM_Offset.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxSpindleRPM_Offset.Name = "TextBoxSpindleRPM_Offset"
        Me.TextBoxSpindleRPM_Offset.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxSpindleRPM_Offset.TabIndex = 179
        Me.TextBoxSpindleRPM_Offset.Text = "4500"
        Me.TextBoxSpindleRPM_Offset.WordWrap = False
        '
        'TextBoxSpindleRPM_Chmf
        '
        Me.TextBoxSpindleRPM_Chmf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSpindleRPM_Chmf.Location = New System.Drawing.Point(293, 88)
        Me.TextBoxSpindleRPM_Chmf.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxSpindleRPM_Chmf.Name = "TextBoxSpindleRPM_Chmf"
        Me.TextBoxSpindleRPM_Chmf.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxSpindleRPM_Chmf.TabIndex = 180
        Me.TextBoxSpindleRPM_Chmf.Text = "4500"
        Me.TextBoxSpindleRPM_Chmf.WordWrap = False
        '
        'TextBoxSpindleRPM_F
        '
        Me.TextBoxSpindleRPM_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSpindleRPM_F.Location = New System.Drawing.Point(293, 110)
        Me.TextBoxSpindleRPM_F.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxSpindleRPM_F.Name = "TextBoxSpindleRPM_F"
        Me.TextBoxSpindleRPM_F.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxSpindleRPM_F.TabIndex = 181
        Me.TextBoxSpindleRPM_F.Text = "4500"
        Me.TextBoxSpindleRPM_F.WordWrap = False
        '
        'TextBoxCutFeed_Finish
        '
        Me.TextBoxCutFeed_Finish.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutFeed_Finish.Location = New System.Drawing.Point(238, 132)
        Me.TextBoxCutFeed_Finish.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxCutFeed_Finish.Name = "TextBoxCutFeed_Finish"
        Me.TextBoxCutFeed_Finish.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxCutFeed_Finish.TabIndex = 182
        Me.TextBoxCutFeed_Finish.Text = "2000"
        Me.TextBoxCutFeed_Finish.WordWrap = False
        '
        'TextBoxSpindleRPM_Finish
        '
        Me.TextBoxSpindleRPM_Finish.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSpindleRPM_Finish.Location = New System.Drawing.Point(293, 132)
        Me.TextBoxSpindleRPM_Finish.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxSpindleRPM_Finish.Name = "TextBoxSpindleRPM_Finish"
        Me.TextBoxSpindleRPM_Finish.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxSpindleRPM_Finish.TabIndex = 183
        Me.TextBoxSpindleRPM_Finish.Text = "4500"
        Me.TextBoxSpindleRPM_Finish.WordWrap = False
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label22.Location = New System.Drawing.Point(164, 133)
        Me.Label22.Margin = New System.Windows.Forms.Padding(1)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(11, 19)
        Me.Label22.TabIndex = 184
        Me.Label22.Text = "/"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label28.Location = New System.Drawing.Point(119, 133)
        Me.Label28.Margin = New System.Windows.Forms.Padding(1)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(11, 19)
        Me.Label28.TabIndex = 185
        Me.Label28.Text = "/"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label29.Location = New System.Drawing.Point(209, 133)
        Me.Label29.Margin = New System.Windows.Forms.Padding(1)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(11, 19)
        Me.Label29.TabIndex = 186
        Me.Label29.Text = "/"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxBotExtend_F
        '
        Me.TextBoxBotExtend_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBotExtend_F.Location = New System.Drawing.Point(193, 110)
        Me.TextBoxBotExtend_F.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxBotExtend_F.Name = "TextBoxBotExtend_F"
        Me.TextBoxBotExtend_F.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxBotExtend_F.TabIndex = 139
        Me.TextBoxBotExtend_F.Text = "0.0"
        Me.TextBoxBotExtend_F.WordWrap = False
        '
        'TextBoxTopExtend_F
        '
        Me.TextBoxTopExtend_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTopExtend_F.Location = New System.Drawing.Point(148, 110)
        Me.TextBoxTopExtend_F.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTopExtend_F.Name = "TextBoxTopExtend_F"
        Me.TextBoxTopExtend_F.Size = New System.Drawing.Size(44, 21)
        Me.TextBoxTopExtend_F.TabIndex = 138
        Me.TextBoxTopExtend_F.Text = "0.0"
        Me.TextBoxTopExtend_F.WordWrap = False
        '
        'TabPageDrill
        '
        Me.TabPageDrill.Controls.Add(Me.Label77)
        Me.TabPageDrill.Controls.Add(Me.TextBoxHoleDesignDepth)
        Me.TabPageDrill.Controls.Add(Me.TextBoxCutFeed_ZK)
        Me.TabPageDrill.Controls.Add(Me.CheckBoxBreakChp)
        Me.TabPageDrill.Controls.Add(Me.Label48)
        Me.TabPageDrill.Controls.Add(Me.TextBoxChmfDwell)
        Me.TabPageDrill.Controls.Add(Me.TextBoxSpindleRPM_ZK)
        Me.TabPageDrill.Controls.Add(Me.CheckBoxDell)
        Me.TabPageDrill.Controls.Add(Me.Label31)
        Me.TabPageDrill.Controls.Add(Me.CheckBoxChmfDwell)
        Me.TabPageDrill.Controls.Add(Me.TextBoxChmfSize)
        Me.TabPageDrill.Controls.Add(Me.TextBoxDwell)
        Me.TabPageDrill.Controls.Add(Me.Label56)
        Me.TabPageDrill.Controls.Add(Me.Label49)
        Me.TabPageDrill.Controls.Add(Me.Label15)
        Me.TabPageDrill.Controls.Add(Me.TextBoxBoxRtrcto)
        Me.TabPageDrill.Controls.Add(Me.TextBoxMinDistToolTip)
        Me.TabPageDrill.Controls.Add(Me.Label54)
        Me.TabPageDrill.Controls.Add(Me.Label50)
        Me.TabPageDrill.Controls.Add(Me.TextBoxStep)
        Me.TabPageDrill.Controls.Add(Me.TextBoxHoleDepth)
        Me.TabPageDrill.Location = New System.Drawing.Point(4, 28)
        Me.TabPageDrill.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageDrill.Name = "TabPageDrill"
        Me.TabPageDrill.Size = New System.Drawing.Size(354, 216)
        Me.TabPageDrill.TabIndex = 1
        Me.TabPageDrill.Text = "钻加参数"
        Me.TabPageDrill.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label77.Location = New System.Drawing.Point(0, 144)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(101, 12)
        Me.Label77.TabIndex = 189
        Me.Label77.Text = "螺纹底孔设计深度"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageTap
        '
        Me.TabPageTap.Controls.Add(Me.Label66)
        Me.TabPageTap.Controls.Add(Me.TextBoxThreadDepth)
        Me.TabPageTap.Controls.Add(Me.Label65)
        Me.TabPageTap.Controls.Add(Me.TextBoxThreadName)
        Me.TabPageTap.Controls.Add(Me.Label64)
        Me.TabPageTap.Controls.Add(Me.TextBoxTapCutSpeed)
        Me.TabPageTap.Controls.Add(Me.Label63)
        Me.TabPageTap.Controls.Add(Me.Label62)
        Me.TabPageTap.Controls.Add(Me.ComboBoxSpindleType)
        Me.TabPageTap.Controls.Add(Me.TextBoxTapPitch)
        Me.TabPageTap.Controls.Add(Me.Label60)
        Me.TabPageTap.Controls.Add(Me.TextBoxTapDelay)
        Me.TabPageTap.Controls.Add(Me.TextBoxTapSpindleSpeed)
        Me.TabPageTap.Controls.Add(Me.Label61)
        Me.TabPageTap.Controls.Add(Me.CheckBoxTapDelay)
        Me.TabPageTap.Controls.Add(Me.CheckBoxThreadTap)
        Me.TabPageTap.Location = New System.Drawing.Point(4, 28)
        Me.TabPageTap.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageTap.Name = "TabPageTap"
        Me.TabPageTap.Size = New System.Drawing.Size(354, 216)
        Me.TabPageTap.TabIndex = 2
        Me.TabPageTap.Text = "攻丝参数"
        Me.TabPageTap.UseVisualStyleBackColor = True
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label66.Location = New System.Drawing.Point(64, 42)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(11, 12)
        Me.Label66.TabIndex = 210
        Me.Label66.Text = "M"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxThreadDepth
        '
        Me.TextBoxThreadDepth.BackColor = System.Drawing.Color.Aqua
        Me.TextBoxThreadDepth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxThreadDepth.Location = New System.Drawing.Point(262, 42)
        Me.TextBoxThreadDepth.Name = "TextBoxThreadDepth"
        Me.TextBoxThreadDepth.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxThreadDepth.TabIndex = 208
        Me.TextBoxThreadDepth.Text = "3.0"
        Me.TextBoxThreadDepth.WordWrap = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label65.Location = New System.Drawing.Point(204, 44)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(53, 12)
        Me.Label65.TabIndex = 209
        Me.Label65.Text = "攻丝深度"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxThreadName
        '
        Me.TextBoxThreadName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxThreadName.Location = New System.Drawing.Point(78, 40)
        Me.TextBoxThreadName.Name = "TextBoxThreadName"
        Me.TextBoxThreadName.Size = New System.Drawing.Size(38, 21)
        Me.TextBoxThreadName.TabIndex = 207
        Me.TextBoxThreadName.Text = "8"
        Me.TextBoxThreadName.WordWrap = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label64.Location = New System.Drawing.Point(2, 42)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(53, 12)
        Me.Label64.TabIndex = 206
        Me.Label64.Text = "螺纹名称"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTapCutSpeed
        '
        Me.TextBoxTapCutSpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTapCutSpeed.Location = New System.Drawing.Point(110, 92)
        Me.TextBoxTapCutSpeed.Name = "TextBoxTapCutSpeed"
        Me.TextBoxTapCutSpeed.ReadOnly = True
        Me.TextBoxTapCutSpeed.Size = New System.Drawing.Size(64, 21)
        Me.TextBoxTapCutSpeed.TabIndex = 205
        Me.TextBoxTapCutSpeed.Text = "60"
        Me.TextBoxTapCutSpeed.WordWrap = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label63.Location = New System.Drawing.Point(2, 94)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(101, 12)
        Me.Label63.TabIndex = 204
        Me.Label63.Text = "进给速度折合数值"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label62.Location = New System.Drawing.Point(116, 68)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(77, 12)
        Me.Label62.TabIndex = 203
        Me.Label62.Text = "进给速度类型"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxSpindleType
        '
        Me.ComboBoxSpindleType.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxSpindleType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSpindleType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxSpindleType.FormattingEnabled = True
        Me.ComboBoxSpindleType.Items.AddRange(New Object() {"毫米/分钟", "毫米/转"})
        Me.ComboBoxSpindleType.Location = New System.Drawing.Point(202, 66)
        Me.ComboBoxSpindleType.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxSpindleType.Name = "ComboBoxSpindleType"
        Me.ComboBoxSpindleType.Size = New System.Drawing.Size(98, 20)
        Me.ComboBoxSpindleType.TabIndex = 202
        '
        'TextBoxTapPitch
        '
        Me.TextBoxTapPitch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTapPitch.Location = New System.Drawing.Point(158, 40)
        Me.TextBoxTapPitch.Name = "TextBoxTapPitch"
        Me.TextBoxTapPitch.Size = New System.Drawing.Size(38, 21)
        Me.TextBoxTapPitch.TabIndex = 200
        Me.TextBoxTapPitch.Text = "1.0"
        Me.TextBoxTapPitch.WordWrap = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label60.Location = New System.Drawing.Point(124, 42)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(29, 12)
        Me.Label60.TabIndex = 201
        Me.Label60.Text = "螺距"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTapDelay
        '
        Me.TextBoxTapDelay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTapDelay.Location = New System.Drawing.Point(181, 6)
        Me.TextBoxTapDelay.Name = "TextBoxTapDelay"
        Me.TextBoxTapDelay.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxTapDelay.TabIndex = 188
        Me.TextBoxTapDelay.Text = "0.5"
        Me.TextBoxTapDelay.WordWrap = False
        '
        'TextBoxTapSpindleSpeed
        '
        Me.TextBoxTapSpindleSpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTapSpindleSpeed.Location = New System.Drawing.Point(62, 66)
        Me.TextBoxTapSpindleSpeed.Name = "TextBoxTapSpindleSpeed"
        Me.TextBoxTapSpindleSpeed.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxTapSpindleSpeed.TabIndex = 198
        Me.TextBoxTapSpindleSpeed.Text = "60"
        Me.TextBoxTapSpindleSpeed.WordWrap = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label61.Location = New System.Drawing.Point(2, 68)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(53, 12)
        Me.Label61.TabIndex = 199
        Me.Label61.Text = "主轴转速"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxTapDelay
        '
        Me.CheckBoxTapDelay.AutoSize = True
        Me.CheckBoxTapDelay.Checked = True
        Me.CheckBoxTapDelay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxTapDelay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxTapDelay.Location = New System.Drawing.Point(105, 6)
        Me.CheckBoxTapDelay.Name = "CheckBoxTapDelay"
        Me.CheckBoxTapDelay.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxTapDelay.TabIndex = 189
        Me.CheckBoxTapDelay.Text = "攻丝延时"
        Me.CheckBoxTapDelay.UseVisualStyleBackColor = True
        '
        'CheckBoxThreadTap
        '
        Me.CheckBoxThreadTap.AutoSize = True
        Me.CheckBoxThreadTap.Checked = True
        Me.CheckBoxThreadTap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxThreadTap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxThreadTap.Location = New System.Drawing.Point(2, 6)
        Me.CheckBoxThreadTap.Name = "CheckBoxThreadTap"
        Me.CheckBoxThreadTap.Size = New System.Drawing.Size(93, 16)
        Me.CheckBoxThreadTap.TabIndex = 166
        Me.CheckBoxThreadTap.Text = "创建攻丝程序"
        Me.CheckBoxThreadTap.UseVisualStyleBackColor = True
        '
        'TabPageToolComp
        '
        Me.TabPageToolComp.Controls.Add(Me.Label79)
        Me.TabPageToolComp.Controls.Add(Me.TextBoxToolLenChangeAddressNum)
        Me.TabPageToolComp.Controls.Add(Me.Label67)
        Me.TabPageToolComp.Controls.Add(Me.Label73)
        Me.TabPageToolComp.Controls.Add(Me.TextBoxToolCompAddressNum)
        Me.TabPageToolComp.Controls.Add(Me.CheckBoxToolCompOutContactData)
        Me.TabPageToolComp.Controls.Add(Me.CheckBoxToolCompOutPlan)
        Me.TabPageToolComp.Controls.Add(Me.CheckBoxToolCompSuppresIfMindist)
        Me.TabPageToolComp.Controls.Add(Me.Label72)
        Me.TabPageToolComp.Controls.Add(Me.TextBoxToolCompMinAngle)
        Me.TabPageToolComp.Controls.Add(Me.ComboBoxToolCompUnit)
        Me.TabPageToolComp.Controls.Add(Me.Label71)
        Me.TabPageToolComp.Controls.Add(Me.TextBoxToolCompMinDist)
        Me.TabPageToolComp.Controls.Add(Me.ComboBoxToolCompPosition)
        Me.TabPageToolComp.Controls.Add(Me.Label70)
        Me.TabPageToolComp.Location = New System.Drawing.Point(4, 28)
        Me.TabPageToolComp.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageToolComp.Name = "TabPageToolComp"
        Me.TabPageToolComp.Size = New System.Drawing.Size(354, 216)
        Me.TabPageToolComp.TabIndex = 3
        Me.TabPageToolComp.Text = "刀具补偿"
        Me.TabPageToolComp.UseVisualStyleBackColor = True
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label79.Location = New System.Drawing.Point(2, 130)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(125, 12)
        Me.Label79.TabIndex = 160
        Me.Label79.Text = "刀具长度补偿寄存器号"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label67.Location = New System.Drawing.Point(2, 102)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(245, 12)
        Me.Label67.TabIndex = 158
        Me.Label67.Text = "注意：刀具半径补偿只在精铣配合面时起作用"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label73.Location = New System.Drawing.Point(240, 4)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(53, 12)
        Me.Label73.TabIndex = 157
        Me.Label73.Text = "寄存器号"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxToolCompAddressNum
        '
        Me.TextBoxToolCompAddressNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolCompAddressNum.Location = New System.Drawing.Point(298, 2)
        Me.TextBoxToolCompAddressNum.Name = "TextBoxToolCompAddressNum"
        Me.TextBoxToolCompAddressNum.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxToolCompAddressNum.TabIndex = 156
        Me.TextBoxToolCompAddressNum.Text = "0"
        Me.TextBoxToolCompAddressNum.WordWrap = False
        '
        'CheckBoxToolCompOutContactData
        '
        Me.CheckBoxToolCompOutContactData.AutoSize = True
        Me.CheckBoxToolCompOutContactData.Checked = True
        Me.CheckBoxToolCompOutContactData.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxToolCompOutContactData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxToolCompOutContactData.Location = New System.Drawing.Point(2, 76)
        Me.CheckBoxToolCompOutContactData.Name = "CheckBoxToolCompOutContactData"
        Me.CheckBoxToolCompOutContactData.Size = New System.Drawing.Size(123, 16)
        Me.CheckBoxToolCompOutContactData.TabIndex = 155
        Me.CheckBoxToolCompOutContactData.Text = "输出接触/跟踪数据"
        Me.CheckBoxToolCompOutContactData.UseVisualStyleBackColor = True
        '
        'CheckBoxToolCompOutPlan
        '
        Me.CheckBoxToolCompOutPlan.AutoSize = True
        Me.CheckBoxToolCompOutPlan.Checked = True
        Me.CheckBoxToolCompOutPlan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxToolCompOutPlan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxToolCompOutPlan.Location = New System.Drawing.Point(232, 54)
        Me.CheckBoxToolCompOutPlan.Name = "CheckBoxToolCompOutPlan"
        Me.CheckBoxToolCompOutPlan.Size = New System.Drawing.Size(117, 16)
        Me.CheckBoxToolCompOutPlan.TabIndex = 154
        Me.CheckBoxToolCompOutPlan.Text = "输出半径补偿平面"
        Me.CheckBoxToolCompOutPlan.UseVisualStyleBackColor = True
        '
        'CheckBoxToolCompSuppresIfMindist
        '
        Me.CheckBoxToolCompSuppresIfMindist.AutoSize = True
        Me.CheckBoxToolCompSuppresIfMindist.Checked = True
        Me.CheckBoxToolCompSuppresIfMindist.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxToolCompSuppresIfMindist.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxToolCompSuppresIfMindist.Location = New System.Drawing.Point(2, 54)
        Me.CheckBoxToolCompSuppresIfMindist.Name = "CheckBoxToolCompSuppresIfMindist"
        Me.CheckBoxToolCompSuppresIfMindist.Size = New System.Drawing.Size(225, 16)
        Me.CheckBoxToolCompSuppresIfMindist.TabIndex = 153
        Me.CheckBoxToolCompSuppresIfMindist.Text = "如果小于最小值，则抑制刀具半径补偿"
        Me.CheckBoxToolCompSuppresIfMindist.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label72.Location = New System.Drawing.Point(226, 28)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(53, 12)
        Me.Label72.TabIndex = 152
        Me.Label72.Text = "最小角度"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxToolCompMinAngle
        '
        Me.TextBoxToolCompMinAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolCompMinAngle.Location = New System.Drawing.Point(284, 26)
        Me.TextBoxToolCompMinAngle.Name = "TextBoxToolCompMinAngle"
        Me.TextBoxToolCompMinAngle.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxToolCompMinAngle.TabIndex = 151
        Me.TextBoxToolCompMinAngle.Text = "0.0"
        Me.TextBoxToolCompMinAngle.WordWrap = False
        '
        'ComboBoxToolCompUnit
        '
        Me.ComboBoxToolCompUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxToolCompUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxToolCompUnit.FormattingEnabled = True
        Me.ComboBoxToolCompUnit.Items.AddRange(New Object() {"mm", "刀具直径%"})
        Me.ComboBoxToolCompUnit.Location = New System.Drawing.Point(130, 26)
        Me.ComboBoxToolCompUnit.Name = "ComboBoxToolCompUnit"
        Me.ComboBoxToolCompUnit.Size = New System.Drawing.Size(88, 20)
        Me.ComboBoxToolCompUnit.TabIndex = 150
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label71.Location = New System.Drawing.Point(4, 28)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(53, 12)
        Me.Label71.TabIndex = 149
        Me.Label71.Text = "最小移动"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxToolCompMinDist
        '
        Me.TextBoxToolCompMinDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolCompMinDist.Location = New System.Drawing.Point(62, 26)
        Me.TextBoxToolCompMinDist.Name = "TextBoxToolCompMinDist"
        Me.TextBoxToolCompMinDist.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxToolCompMinDist.TabIndex = 148
        Me.TextBoxToolCompMinDist.Text = "0.0"
        Me.TextBoxToolCompMinDist.WordWrap = False
        '
        'ComboBoxToolCompPosition
        '
        Me.ComboBoxToolCompPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxToolCompPosition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxToolCompPosition.FormattingEnabled = True
        Me.ComboBoxToolCompPosition.Items.AddRange(New Object() {"无", "所有精加工刀路", "最终精加工刀路"})
        Me.ComboBoxToolCompPosition.Location = New System.Drawing.Point(108, 2)
        Me.ComboBoxToolCompPosition.Name = "ComboBoxToolCompPosition"
        Me.ComboBoxToolCompPosition.Size = New System.Drawing.Size(126, 20)
        Me.ComboBoxToolCompPosition.TabIndex = 147
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label70.Location = New System.Drawing.Point(2, 4)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(101, 12)
        Me.Label70.TabIndex = 146
        Me.Label70.Text = "刀具半径补偿位置"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageTemplateFile
        '
        Me.TabPageTemplateFile.Controls.Add(Me.TextBox3)
        Me.TabPageTemplateFile.Controls.Add(Me.Label85)
        Me.TabPageTemplateFile.Controls.Add(Me.Label86)
        Me.TabPageTemplateFile.Controls.Add(Me.LabelOpenTemplatePath)
        Me.TabPageTemplateFile.Controls.Add(Me.TextBox2)
        Me.TabPageTemplateFile.Controls.Add(Me.Label84)
        Me.TabPageTemplateFile.Controls.Add(Me.Label83)
        Me.TabPageTemplateFile.Controls.Add(Me.TextBox1)
        Me.TabPageTemplateFile.Controls.Add(Me.Label82)
        Me.TabPageTemplateFile.Location = New System.Drawing.Point(4, 28)
        Me.TabPageTemplateFile.Name = "TabPageTemplateFile"
        Me.TabPageTemplateFile.Size = New System.Drawing.Size(354, 216)
        Me.TabPageTemplateFile.TabIndex = 4
        Me.TabPageTemplateFile.Text = "模板文件"
        Me.TabPageTemplateFile.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Location = New System.Drawing.Point(134, 74)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(216, 21)
        Me.TextBox3.TabIndex = 173
        Me.TextBox3.Text = "drill_dalbezo.prt"
        Me.TextBox3.WordWrap = False
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label85.Location = New System.Drawing.Point(4, 76)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(125, 12)
        Me.Label85.TabIndex = 174
        Me.Label85.Text = "钻孔攻丝操作模板文件"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label86.Location = New System.Drawing.Point(172, 110)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(101, 12)
        Me.Label86.TabIndex = 172
        Me.Label86.Text = "模板文件使用说明"
        '
        'LabelOpenTemplatePath
        '
        Me.LabelOpenTemplatePath.AutoSize = True
        Me.LabelOpenTemplatePath.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelOpenTemplatePath.Location = New System.Drawing.Point(4, 110)
        Me.LabelOpenTemplatePath.Name = "LabelOpenTemplatePath"
        Me.LabelOpenTemplatePath.Size = New System.Drawing.Size(149, 12)
        Me.LabelOpenTemplatePath.TabIndex = 171
        Me.LabelOpenTemplatePath.Text = "打开模板文件所在的文件夹"
        Me.LabelOpenTemplatePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Location = New System.Drawing.Point(134, 50)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(216, 21)
        Me.TextBox2.TabIndex = 169
        Me.TextBox2.Text = "mill_planar_DALBEZO.prt"
        Me.TextBox2.WordWrap = False
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label84.Location = New System.Drawing.Point(4, 52)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(113, 12)
        Me.Label84.TabIndex = 170
        Me.Label84.Text = "平面铣操作模板文件"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label83.Location = New System.Drawing.Point(4, 6)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(245, 12)
        Me.Label83.TabIndex = 168
        Me.Label83.Text = "界面上没有的参数，可以在模板文件中设置："
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(134, 26)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(216, 21)
        Me.TextBox1.TabIndex = 166
        Me.TextBox1.Text = "BoundaryOpen.prt"
        Me.TextBox1.WordWrap = False
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label82.Location = New System.Drawing.Point(4, 28)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(113, 12)
        Me.Label82.TabIndex = 167
        Me.Label82.Text = "固定轴操作模板文件"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.TabControl_CutParam)
        Me.Panel1.Location = New System.Drawing.Point(2, 402)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(366, 252)
        Me.Panel1.TabIndex = 172
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBoxCircleAngle)
        Me.GroupBox2.Controls.Add(Me.Label78)
        Me.GroupBox2.Controls.Add(Me.TextBoxCircleDia)
        Me.GroupBox2.Controls.Add(Me.RdbCircleDia)
        Me.GroupBox2.Controls.Add(Me.TextBoxToolDiaPercen)
        Me.GroupBox2.Controls.Add(Me.RdbToolDiaPercent)
        Me.GroupBox2.Controls.Add(Me.Label76)
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Controls.Add(Me.TextBoxClearncePlan)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.TextBoxDrillMinDist)
        Me.GroupBox2.Location = New System.Drawing.Point(2, 330)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.Size = New System.Drawing.Size(366, 68)
        Me.GroupBox2.TabIndex = 173
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "非切削参数"
        '
        'TextBoxCircleAngle
        '
        Me.TextBoxCircleAngle.BackColor = System.Drawing.Color.PaleGreen
        Me.TextBoxCircleAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCircleAngle.Location = New System.Drawing.Point(326, 18)
        Me.TextBoxCircleAngle.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxCircleAngle.Name = "TextBoxCircleAngle"
        Me.TextBoxCircleAngle.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxCircleAngle.TabIndex = 183
        Me.TextBoxCircleAngle.Text = "30"
        Me.TextBoxCircleAngle.WordWrap = False
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label78.Location = New System.Drawing.Point(268, 20)
        Me.Label78.Margin = New System.Windows.Forms.Padding(2, 2, 4, 2)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(53, 12)
        Me.Label78.TabIndex = 182
        Me.Label78.Text = "圆弧角度"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCircleDia
        '
        Me.TextBoxCircleDia.BackColor = System.Drawing.Color.PaleGreen
        Me.TextBoxCircleDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCircleDia.Location = New System.Drawing.Point(326, 40)
        Me.TextBoxCircleDia.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxCircleDia.Name = "TextBoxCircleDia"
        Me.TextBoxCircleDia.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxCircleDia.TabIndex = 144
        Me.TextBoxCircleDia.Text = "30"
        Me.TextBoxCircleDia.WordWrap = False
        '
        'RdbCircleDia
        '
        Me.RdbCircleDia.AutoSize = True
        Me.RdbCircleDia.Checked = True
        Me.RdbCircleDia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbCircleDia.Location = New System.Drawing.Point(252, 42)
        Me.RdbCircleDia.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.RdbCircleDia.Name = "RdbCircleDia"
        Me.RdbCircleDia.Size = New System.Drawing.Size(70, 16)
        Me.RdbCircleDia.TabIndex = 143
        Me.RdbCircleDia.TabStop = True
        Me.RdbCircleDia.Text = "圆弧半径"
        Me.RdbCircleDia.UseVisualStyleBackColor = True
        '
        'TextBoxToolDiaPercen
        '
        Me.TextBoxToolDiaPercen.BackColor = System.Drawing.Color.PaleGreen
        Me.TextBoxToolDiaPercen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolDiaPercen.Location = New System.Drawing.Point(210, 40)
        Me.TextBoxToolDiaPercen.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxToolDiaPercen.Name = "TextBoxToolDiaPercen"
        Me.TextBoxToolDiaPercen.Size = New System.Drawing.Size(36, 21)
        Me.TextBoxToolDiaPercen.TabIndex = 135
        Me.TextBoxToolDiaPercen.Text = "90"
        Me.TextBoxToolDiaPercen.WordWrap = False
        '
        'RdbToolDiaPercent
        '
        Me.RdbToolDiaPercent.AutoSize = True
        Me.RdbToolDiaPercent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbToolDiaPercent.Location = New System.Drawing.Point(130, 42)
        Me.RdbToolDiaPercent.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.RdbToolDiaPercent.Name = "RdbToolDiaPercent"
        Me.RdbToolDiaPercent.Size = New System.Drawing.Size(76, 16)
        Me.RdbToolDiaPercent.TabIndex = 142
        Me.RdbToolDiaPercent.Text = "刀具直径%"
        Me.RdbToolDiaPercent.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label76.Location = New System.Drawing.Point(132, 20)
        Me.Label76.Margin = New System.Windows.Forms.Padding(2, 2, 4, 2)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(107, 12)
        Me.Label76.TabIndex = 136
        Me.Label76.Text = "进退刀圆弧： 半径"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContextMenuStrip_01
        '
        Me.ContextMenuStrip_01.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClosedToolStripMenuItem, Me.ExpendToolStripMenuItem})
        Me.ContextMenuStrip_01.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip_01.Size = New System.Drawing.Size(185, 48)
        Me.ContextMenuStrip_01.Text = "更多"
        '
        'ClosedToolStripMenuItem
        '
        Me.ClosedToolStripMenuItem.Name = "ClosedToolStripMenuItem"
        Me.ClosedToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ClosedToolStripMenuItem.Text = "合并铣空刀和铣导向"
        '
        'ExpendToolStripMenuItem
        '
        Me.ExpendToolStripMenuItem.Name = "ExpendToolStripMenuItem"
        Me.ExpendToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ExpendToolStripMenuItem.Text = "恢复铣空刀和铣导向"
        '
        'BtbRePositionOperation
        '
        Me.BtbRePositionOperation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtbRePositionOperation.Location = New System.Drawing.Point(190, 682)
        Me.BtbRePositionOperation.Name = "BtbRePositionOperation"
        Me.BtbRePositionOperation.Size = New System.Drawing.Size(176, 24)
        Me.BtbRePositionOperation.TabIndex = 158
        Me.BtbRePositionOperation.Text = "将现有操作重定位到排料位置"
        Me.BtbRePositionOperation.UseVisualStyleBackColor = True
        '
        'FormCreateSolid_Hzk_And_Operation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 709)
        Me.Controls.Add(Me.BtbRePositionOperation)
        Me.Controls.Add(Me.CheckBoxHzkBlankBody)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnCleanCut)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnOpen)
        Me.Controls.Add(Me.BtnSelectTextCurve)
        Me.Controls.Add(Me.LabelCreateHzkSolidBody)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.TextBoxHzkName)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnImportExistDalbezoParam)
        Me.Controls.Add(Me.ChkHilight)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnCreateOperation)
        Me.Controls.Add(Me.PanelGroupSetup)
        Me.Controls.Add(Me.GroupBoxWorkFace)
        Me.Controls.Add(Me.GroupBox5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCreateSolid_Hzk_And_Operation"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "铣活字块 - 非关联"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBoxWorkFace.ResumeLayout(False)
        Me.PanelGroupSetup.ResumeLayout(False)
        Me.TabControlGroupSetup.ResumeLayout(False)
        Me.TabPageProg.ResumeLayout(False)
        Me.TabPageProg.PerformLayout()
        Me.TabPageGeom.ResumeLayout(False)
        Me.TabPageGeom.PerformLayout()
        Me.TabPageTool.ResumeLayout(False)
        Me.TabPageTool.PerformLayout()
        Me.TabPageMoth.ResumeLayout(False)
        Me.TabPageMoth.PerformLayout()
        Me.TabPageClassTag.ResumeLayout(False)
        Me.TabPageClassTag.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl_CutParam.ResumeLayout(False)
        Me.TabPageMill.ResumeLayout(False)
        Me.TabPageMill.PerformLayout()
        Me.Panel_KongDao.ResumeLayout(False)
        Me.Panel_KongDao.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPageDrill.ResumeLayout(False)
        Me.TabPageDrill.PerformLayout()
        Me.TabPageTap.ResumeLayout(False)
        Me.TabPageTap.PerformLayout()
        Me.TabPageToolComp.ResumeLayout(False)
        Me.TabPageToolComp.PerformLayout()
        Me.TabPageTemplateFile.ResumeLayout(False)
        Me.TabPageTemplateFile.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ContextMenuStrip_01.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBoxHoleDepth As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents ImageList4 As System.Windows.Forms.ImageList
    Friend WithEvents BtnCleanCut As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents ImageList_SaveOpen As System.Windows.Forms.ImageList
    Friend WithEvents BtnOpen As System.Windows.Forms.Button
    Friend WithEvents BtnSelectTextCurve As System.Windows.Forms.Button
    Friend WithEvents BtnImportExistDalbezoParam As System.Windows.Forms.Button
    Friend WithEvents BtnSelectTopFace As System.Windows.Forms.Button
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents BtnSelectBotFace As System.Windows.Forms.Button
    Friend WithEvents BtnSelectQiCao As System.Windows.Forms.Button
    Friend WithEvents EdbSelectWidthLine As System.Windows.Forms.Button
    Friend WithEvents BtnSelectHole As System.Windows.Forms.Button
    Friend WithEvents BtnSelectCurve As System.Windows.Forms.Button
    Friend WithEvents TextBoxHzkMinThick As System.Windows.Forms.TextBox
    Friend WithEvents Rdb_OnThin As System.Windows.Forms.RadioButton
    Friend WithEvents Rdb_OnThick As System.Windows.Forms.RadioButton
    Friend WithEvents Rdb_OnMidThick As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxSingleTaperAngle As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMateWidth As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDepth As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHoleDesignDepth As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxHzkBlankBody As System.Windows.Forms.CheckBox
    Friend WithEvents Rdb_OnOutSide As System.Windows.Forms.RadioButton
    Friend WithEvents Rdb_OnInside As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxToolLenChangeAddressNum As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSideOffsetValue As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxNewBaseMcs As System.Windows.Forms.TextBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents LabelCreateNewBaseMcs As System.Windows.Forms.Label
    Friend WithEvents LabelSelectCsysTo As System.Windows.Forms.Label
    Friend WithEvents ImageList5 As System.Windows.Forms.ImageList
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LabelDisplayLocation As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkHilight As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxWorkFace As System.Windows.Forms.GroupBox
    Friend WithEvents PanelGroupSetup As System.Windows.Forms.Panel
    Friend WithEvents TabControlGroupSetup As System.Windows.Forms.TabControl
    Friend WithEvents TabPageProg As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxProg As System.Windows.Forms.TextBox
    Friend WithEvents LabelProg As System.Windows.Forms.Label
    Friend WithEvents TabPageGeom As System.Windows.Forms.TabPage
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxTransFormByCsys As System.Windows.Forms.CheckBox
    Friend WithEvents LabelImportNewBaseMcs As System.Windows.Forms.Label
    Friend WithEvents TextBoxMcs2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMcs As System.Windows.Forms.TextBox
    Friend WithEvents LabelSide As System.Windows.Forms.Label
    Friend WithEvents LabelSide2 As System.Windows.Forms.Label
    Friend WithEvents TabPageTool As System.Windows.Forms.TabPage
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents LabelTool_FinishMill As System.Windows.Forms.Label
    Friend WithEvents TextBox_FinishedMill As System.Windows.Forms.TextBox
    Friend WithEvents Label_ToolQiCao As System.Windows.Forms.Label
    Friend WithEvents TextBoxTool_KongDao As System.Windows.Forms.TextBox
    Friend WithEvents Label_ToolKongDao As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMainToolDia As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents LabelDefaultCutter As System.Windows.Forms.Label
    Friend WithEvents TextBoxTool_QiCao As System.Windows.Forms.TextBox
    Friend WithEvents LabelCreateToolFromLib As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label_R As System.Windows.Forms.Label
    Friend WithEvents LabelTool_HalfFinished As System.Windows.Forms.Label
    Friend WithEvents TextBoxTool_MillHalfFinished As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTool_Top_R As System.Windows.Forms.TextBox
    Friend WithEvents LabelTool_Top_R As System.Windows.Forms.Label
    Friend WithEvents TextBoxTool_Side_R As System.Windows.Forms.TextBox
    Friend WithEvents LabelTool_Side_R As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabPageMoth As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMth As System.Windows.Forms.TextBox
    Friend WithEvents LabelMth As System.Windows.Forms.Label
    Friend WithEvents TabPageClassTag As System.Windows.Forms.TabPage
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents TextBox_GS_Tag As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_QC_Tag As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox_KD_Tag As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox_K2_Tag As System.Windows.Forms.TextBox
    Friend WithEvents LabelSetToDefault As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TextBox_JG_Tag As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TextBox_D_Tag As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TextBox_JX_Tag As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_K1_Tag As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TextBox_DJ3_Tag As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DJ1_Tag As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TextBox_DJ2_Tag As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ZK_Tag As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents BtnCreateOperation As System.Windows.Forms.Button
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_FloorSideWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TextBoxHzkBlankThick As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMinDistToolTip As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents TextBoxToolPathOverlapLen As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCutFeed_D As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSpindleRPM_D As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TextBoxStepOver_Finish As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxChmfSize As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDrillMinDist As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents TextBoxClearncePlan As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxChmfDwell As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxChmfDwell As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxDell As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxDwell As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents TextBoxBoxRtrcto As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TextBoxStep As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxBreakChp As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxHzkName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents LabelCreateHzkSolidBody As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBoxCutFeed_ZK As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSpindleRPM_ZK As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TabControl_CutParam As System.Windows.Forms.TabControl
    Friend WithEvents TabPageMill As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxProfileTolearnce As System.Windows.Forms.TextBox
    Friend WithEvents Panel_KongDao As System.Windows.Forms.Panel
    Friend WithEvents TextBox_OffsetKongDao As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBoxStock_JG As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLayerDepth_K2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxStock_K2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBotExtend_Chmf As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTopExtend_Chmf As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBotExtend_Offset As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLayerDepth_F As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTopExtend_Offset As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBotExtend_K1 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLayerDepth_Chmf As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTopExtend_K1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLayerDepth_Offset As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLayerDepth_K1 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TextBoxStock_K1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxStock_Offset As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxStock_Chmf As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxStock_F As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTopExtend_K2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBotExtend_K2 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCutFeed_K1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCutFeed_K2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCutFeed_Offset As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCutFeed_Chmf As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCutFeed_F As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSpindleRPM_K1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSpindleRPM_K2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSpindleRPM_Offset As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSpindleRPM_Chmf As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSpindleRPM_F As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCutFeed_Finish As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSpindleRPM_Finish As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBoxBotExtend_F As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTopExtend_F As System.Windows.Forms.TextBox
    Friend WithEvents TabPageDrill As System.Windows.Forms.TabPage
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents TabPageTap As System.Windows.Forms.TabPage
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents TextBoxThreadDepth As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents TextBoxThreadName As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTapCutSpeed As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSpindleType As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxTapPitch As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTapDelay As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTapSpindleSpeed As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxTapDelay As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxThreadTap As System.Windows.Forms.CheckBox
    Friend WithEvents TabPageToolComp As System.Windows.Forms.TabPage
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents TextBoxToolCompAddressNum As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxToolCompOutContactData As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxToolCompOutPlan As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxToolCompSuppresIfMindist As System.Windows.Forms.CheckBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents TextBoxToolCompMinAngle As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxToolCompUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents TextBoxToolCompMinDist As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxToolCompPosition As System.Windows.Forms.ComboBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents TabPageTemplateFile As System.Windows.Forms.TabPage
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents LabelOpenTemplatePath As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxCircleAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCircleDia As System.Windows.Forms.TextBox
    Friend WithEvents RdbCircleDia As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxToolDiaPercen As System.Windows.Forms.TextBox
    Friend WithEvents RdbToolDiaPercent As System.Windows.Forms.RadioButton
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip_01 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ClosedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpendToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtbRePositionOperation As System.Windows.Forms.Button
End Class
