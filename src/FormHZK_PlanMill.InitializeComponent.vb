Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports System.Math
Imports NXOpen.CAM

Partial Public Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormHZK_PlanMill))
        Me.LabelCreateToolFromLib = New System.Windows.Forms.Label()
        Me.TextBoxTool_Chf = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxTool_BackDrill = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxTool_Hole = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxTool_F = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxTool_Clear = New System.Windows.Forms.TextBox()
        Me.Label_R = New System.Windows.Forms.Label()
        Me.LabelSide2 = New System.Windows.Forms.Label()
        Me.TextBoxMcs2 = New System.Windows.Forms.TextBox()
        Me.LabelSide = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBoxMth = New System.Windows.Forms.TextBox()
        Me.TextBoxTool_R = New System.Windows.Forms.TextBox()
        Me.TextBoxMcs = New System.Windows.Forms.TextBox()
        Me.TextBoxProg = New System.Windows.Forms.TextBox()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnGreateOper = New System.Windows.Forms.Button()
        Me.LabelOperName = New System.Windows.Forms.Label()
        Me.TextBoxOperName = New System.Windows.Forms.TextBox()
        Me.TextBoxMillMinDist_F2 = New System.Windows.Forms.TextBox()
        Me.TextBoxMillMinDist_F1 = New System.Windows.Forms.TextBox()
        Me.TextBoxMillMinDist_C = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBoxMillMinDist_R = New System.Windows.Forms.TextBox()
        Me.TextBoxRetractHeight_F2 = New System.Windows.Forms.TextBox()
        Me.TextBoxRetractHeight_F1 = New System.Windows.Forms.TextBox()
        Me.TextBoxRetractHeight_C = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBoxRetractHeight_R = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RdbMidLayer = New System.Windows.Forms.RadioButton()
        Me.ImageListLayer = New System.Windows.Forms.ImageList(Me.components)
        Me.RdbTopLayer = New System.Windows.Forms.RadioButton()
        Me.TextBoxCommonNum_F2 = New System.Windows.Forms.TextBox()
        Me.TextBoxCommonNum_F = New System.Windows.Forms.TextBox()
        Me.TextBoxCommonNum_C = New System.Windows.Forms.TextBox()
        Me.TextBoxCommonNum_R = New System.Windows.Forms.TextBox()
        Me.ComboBox_F2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_F = New System.Windows.Forms.ComboBox()
        Me.ComboBox_C = New System.Windows.Forms.ComboBox()
        Me.ComboBox_R = New System.Windows.Forms.ComboBox()
        Me.TextBoxEnageHeight_F2 = New System.Windows.Forms.TextBox()
        Me.TextBoxEnageHeight_F1 = New System.Windows.Forms.TextBox()
        Me.TextBoxEnageHeight_C = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBoxEnageHeight_R = New System.Windows.Forms.TextBox()
        Me.TextBoxStepOver_F2 = New System.Windows.Forms.TextBox()
        Me.TextBoxStepOver_F = New System.Windows.Forms.TextBox()
        Me.TextBoxStepOver_C = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBoxStepOver_R = New System.Windows.Forms.TextBox()
        Me.TextBoxFloorStock_F2 = New System.Windows.Forms.TextBox()
        Me.TextBoxCommonDepth_F2 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBoxPartStock_F2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBoxFloorStock_F = New System.Windows.Forms.TextBox()
        Me.TextBoxFloorStock_C = New System.Windows.Forms.TextBox()
        Me.TextBoxFloorStock_R = New System.Windows.Forms.TextBox()
        Me.TextBoxPartStock_F = New System.Windows.Forms.TextBox()
        Me.TextBoxPartStock_C = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBoxPartStock_R = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxCommonDepth_F = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBoxCommonDepth_C = New System.Windows.Forms.TextBox()
        Me.Label_K = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxCommonDepth_R = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBoxHoleDepth = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxDepth = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBoxBottomGroveDepth = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBoxExtend_C = New System.Windows.Forms.TextBox()
        Me.GroupBoxBoundary = New System.Windows.Forms.GroupBox()
        Me.BtnSelectHoleSink = New System.Windows.Forms.Button()
        Me.BtnSelectHole = New System.Windows.Forms.Button()
        Me.BtnSelectCurveInside = New System.Windows.Forms.Button()
        Me.BtnSelectCurveOutside = New System.Windows.Forms.Button()
        Me.BtnSelectRadialSectionLine = New System.Windows.Forms.Button()
        Me.GroupBoxOperSet = New System.Windows.Forms.GroupBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.CheckBox_NotMillPaiQiCao = New System.Windows.Forms.CheckBox()
        Me.TextBoxBotPushOutHoleDepth = New System.Windows.Forms.TextBox()
        Me.CheckBox_PushOutHoleChangeToPreDrill = New System.Windows.Forms.CheckBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.TextBoxBotConnectionHoleDepth = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.LabelChangeProgIndex = New System.Windows.Forms.Label()
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.CheckBox_ConnectHoleChangeToPreDrill = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CheckBoxChfDwell = New System.Windows.Forms.CheckBox()
        Me.CheckBoxBackDwell = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDell = New System.Windows.Forms.CheckBox()
        Me.Label_Line4 = New System.Windows.Forms.Label()
        Me.Label_Line3 = New System.Windows.Forms.Label()
        Me.Label_Line2 = New System.Windows.Forms.Label()
        Me.Label_Line1 = New System.Windows.Forms.Label()
        Me.LabelSelectArc2 = New System.Windows.Forms.Label()
        Me.TextBox_ChmfSize2 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TextBox_ChmfSize = New System.Windows.Forms.TextBox()
        Me.TextBoxHoleDia = New System.Windows.Forms.TextBox()
        Me.CheckBox_BackChf2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_QC = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DM = New System.Windows.Forms.CheckBox()
        Me.LabelSelectArc = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBoxSinkDia = New System.Windows.Forms.TextBox()
        Me.TextBoxChfDwell = New System.Windows.Forms.TextBox()
        Me.TextBoxBackDwell = New System.Windows.Forms.TextBox()
        Me.TextBoxDwell = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxBoxBackRtrcto = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBoxBackStep = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxBoxRtrcto = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxStep = New System.Windows.Forms.TextBox()
        Me.CheckBoxBreakChpBack = New System.Windows.Forms.CheckBox()
        Me.CheckBoxBreakChp = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BackChf = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Back = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Hole = New System.Windows.Forms.CheckBox()
        Me.CheckBox_F = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Clear = New System.Windows.Forms.CheckBox()
        Me.CheckBox_R = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBoxToolDiaPercen = New System.Windows.Forms.TextBox()
        Me.PanelGroupSetup = New System.Windows.Forms.Panel()
        Me.TabControlGroupSetup = New System.Windows.Forms.TabControl()
        Me.TabPageProg = New System.Windows.Forms.TabPage()
        Me.Rdb_CreateByDalbezoName = New System.Windows.Forms.RadioButton()
        Me.CheckBoxCreateSubProgram = New System.Windows.Forms.CheckBox()
        Me.Rdb_CreateByCutterName = New System.Windows.Forms.RadioButton()
        Me.LabelProg = New System.Windows.Forms.Label()
        Me.TabPageGeom = New System.Windows.Forms.TabPage()
        Me.TextBoxSideMoldBackStock = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.LabelMcs = New System.Windows.Forms.Label()
        Me.LabelMcs2 = New System.Windows.Forms.Label()
        Me.TabPageTool = New System.Windows.Forms.TabPage()
        Me.LabelCreateDefaultTool = New System.Windows.Forms.Label()
        Me.TextBoxBaseToolDia = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBoxTool_PreDrill = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBoxTool_QC = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBoxTool_MillFloor = New System.Windows.Forms.TextBox()
        Me.LabelTool_PreDrill = New System.Windows.Forms.Label()
        Me.LabelTool_QiCao = New System.Windows.Forms.Label()
        Me.LabelTool_Floor = New System.Windows.Forms.Label()
        Me.LabelTool_BackSink = New System.Windows.Forms.Label()
        Me.LabelTool_R = New System.Windows.Forms.Label()
        Me.LabelTool_BackDill = New System.Windows.Forms.Label()
        Me.LabelTool_C = New System.Windows.Forms.Label()
        Me.LabelTool_Hole = New System.Windows.Forms.Label()
        Me.LabelTool_F = New System.Windows.Forms.Label()
        Me.TabPageMoth = New System.Windows.Forms.TabPage()
        Me.LabelMth = New System.Windows.Forms.Label()
        Me.TabPageClassTag = New System.Windows.Forms.TabPage()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.TextBox_DC_Tag = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TextBox_DJ_Tag2 = New System.Windows.Forms.TextBox()
        Me.LabelSetToDefault = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBox_QC_Tag = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBox_D_Tag = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextBox_DJ_Tag = New System.Windows.Forms.TextBox()
        Me.TextBox_K_Tag = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextBox_Q_Tag = New System.Windows.Forms.TextBox()
        Me.TextBox_CK_Tag = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBox_C_Tag = New System.Windows.Forms.TextBox()
        Me.TextBox_DK_Tag = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TabPageOption = New System.Windows.Forms.TabPage()
        Me.BtnCreateToolByLib = New System.Windows.Forms.Button()
        Me.CheckBoxToolAuto = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnImportDalbezoAttribParam = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.ImageList_SaveOpen = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnOpen = New System.Windows.Forms.Button()
        Me.BtnSelectTopFace = New System.Windows.Forms.Button()
        Me.ImageList4 = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnSelectBotFace = New System.Windows.Forms.Button()
        Me.RdbThick_Max = New System.Windows.Forms.RadioButton()
        Me.RdbThick_Min = New System.Windows.Forms.RadioButton()
        Me.RdbThick_Mid = New System.Windows.Forms.RadioButton()
        Me.LabelCheck = New System.Windows.Forms.Label()
        Me.RdbThick_Inside = New System.Windows.Forms.RadioButton()
        Me.RdbThick_OutSide = New System.Windows.Forms.RadioButton()
        Me.TextBoxToolLenChangeAddressNum = New System.Windows.Forms.TextBox()
        Me.TextBoxSideWidth = New System.Windows.Forms.TextBox()
        Me.LabelLoadDefaultConfig = New System.Windows.Forms.Label()
        Me.TextBoxClampAngle = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBoxZvalue = New System.Windows.Forms.TextBox()
        Me.TextBoxRelative = New System.Windows.Forms.TextBox()
        Me.Rdb_Zvalue = New System.Windows.Forms.RadioButton()
        Me.RdbRelative = New System.Windows.Forms.RadioButton()
        Me.CheckBoxEngOnShape = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxEngSafeDist = New System.Windows.Forms.TextBox()
        Me.GroupBoxWorkFace = New System.Windows.Forms.GroupBox()
        Me.BtnCreateSection = New System.Windows.Forms.Button()
        Me.CheckBoxHilight = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LabelWarning = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControlCutMove = New System.Windows.Forms.TabControl()
        Me.TabPageNoneCutting = New System.Windows.Forms.TabPage()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.TextBoxInitialEnageZValue = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Rdb_EnageLoc_OutArc = New System.Windows.Forms.RadioButton()
        Me.Rdb_EnageLoc_InsArc = New System.Windows.Forms.RadioButton()
        Me.Rdb_EnageLoc_Line = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TextBoxEnageRectArcAngle = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.RdbToolDiaPercent = New System.Windows.Forms.RadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxOverLapLen = New System.Windows.Forms.TextBox()
        Me.RdbCircleDia = New System.Windows.Forms.RadioButton()
        Me.TextBoxCircleDia = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.CheckBoxPreDrill = New System.Windows.Forms.CheckBox()
        Me.Rdb_PreDrillCen = New System.Windows.Forms.RadioButton()
        Me.Rdb_PreDrillDef = New System.Windows.Forms.RadioButton()
        Me.LabelSelectPrePoint = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TextBoxPreDrillDepthOffset = New System.Windows.Forms.TextBox()
        Me.TabPageCuttingParam = New System.Windows.Forms.TabPage()
        Me.TextBoxMillMinDistB_F2 = New System.Windows.Forms.TextBox()
        Me.TextBoxMillMinDistB_F1 = New System.Windows.Forms.TextBox()
        Me.TextBoxMillMinDistB_C = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.TextBoxMillMinDistB_R = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.TextBoxFloorClampAngle = New System.Windows.Forms.TextBox()
        Me.TextBoxQiCaoClampAngle = New System.Windows.Forms.TextBox()
        Me.TabPageFeedrat = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox_Spindle_D = New System.Windows.Forms.TextBox()
        Me.TextBox_Spindle_C = New System.Windows.Forms.TextBox()
        Me.TextBox_Spindle_Q = New System.Windows.Forms.TextBox()
        Me.TextBox_Spindle_K = New System.Windows.Forms.TextBox()
        Me.TextBox_Spindle_DK = New System.Windows.Forms.TextBox()
        Me.TextBox_Spindle_QC = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TextBox_Feadrate_K = New System.Windows.Forms.TextBox()
        Me.TextBox_Feadrate_Q = New System.Windows.Forms.TextBox()
        Me.TextBox_Feadrate_C = New System.Windows.Forms.TextBox()
        Me.TextBox_Feadrate_D = New System.Windows.Forms.TextBox()
        Me.TextBox_Feadrate_QC = New System.Windows.Forms.TextBox()
        Me.TextBox_Feadrate_DK = New System.Windows.Forms.TextBox()
        Me.TextBox_Feadrate_CK = New System.Windows.Forms.TextBox()
        Me.TextBox_Feadrate_DJ = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox_Spindle_CK = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.CheckBoxOnlyOnSideMill = New System.Windows.Forms.CheckBox()
        Me.TextBoxMaxAngle = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TextBoxMinAngle = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TextBoxStepNum = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TextBoxSpeedSlowToPer = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TextBoxToolDiaPer = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.CheckBoxConerSpeedControl = New System.Windows.Forms.CheckBox()
        Me.CheckBoxArcSpeedControl = New System.Windows.Forms.CheckBox()
        Me.TextBoxArcMaxScale = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TextBoxArcMinScale = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TabPageToolRadComp = New System.Windows.Forms.TabPage()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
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
        Me.Label87 = New System.Windows.Forms.Label()
        Me.LabelDalbezoName = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.GroupBoxBoundary.SuspendLayout()
        Me.GroupBoxOperSet.SuspendLayout()
        Me.PanelGroupSetup.SuspendLayout()
        Me.TabControlGroupSetup.SuspendLayout()
        Me.TabPageProg.SuspendLayout()
        Me.TabPageGeom.SuspendLayout()
        Me.TabPageTool.SuspendLayout()
        Me.TabPageMoth.SuspendLayout()
        Me.TabPageClassTag.SuspendLayout()
        Me.TabPageOption.SuspendLayout()
        Me.GroupBoxWorkFace.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControlCutMove.SuspendLayout()
        Me.TabPageNoneCutting.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TabPageCuttingParam.SuspendLayout()
        Me.TabPageFeedrat.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPageToolRadComp.SuspendLayout()
        Me.TabPageTemplateFile.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelCreateToolFromLib
        '
        Me.LabelCreateToolFromLib.AutoSize = True
        Me.LabelCreateToolFromLib.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCreateToolFromLib.Location = New System.Drawing.Point(236, 90)
        Me.LabelCreateToolFromLib.Name = "LabelCreateToolFromLib"
        Me.LabelCreateToolFromLib.Size = New System.Drawing.Size(125, 12)
        Me.LabelCreateToolFromLib.TabIndex = 66
        Me.LabelCreateToolFromLib.Text = "从外部刀具库创建刀具"
        Me.LabelCreateToolFromLib.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTool_Chf
        '
        Me.TextBoxTool_Chf.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_Chf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_Chf.Location = New System.Drawing.Point(266, 66)
        Me.TextBoxTool_Chf.Name = "TextBoxTool_Chf"
        Me.TextBoxTool_Chf.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTool_Chf.TabIndex = 64
        Me.TextBoxTool_Chf.Text = "DM20"
        Me.TextBoxTool_Chf.WordWrap = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(188, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "后背沉孔"
        Me.ToolTip1.SetToolTip(Me.Label7, "点击，创建后背沉孔刀具")
        '
        'TextBoxTool_BackDrill
        '
        Me.TextBoxTool_BackDrill.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_BackDrill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_BackDrill.Location = New System.Drawing.Point(266, 44)
        Me.TextBoxTool_BackDrill.Name = "TextBoxTool_BackDrill"
        Me.TextBoxTool_BackDrill.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTool_BackDrill.TabIndex = 61
        Me.TextBoxTool_BackDrill.Text = "DM16"
        Me.TextBoxTool_BackDrill.WordWrap = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(188, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "钻底孔"
        Me.ToolTip1.SetToolTip(Me.Label5, "点击，创建连接孔和顶出孔刀具")
        '
        'TextBoxTool_Hole
        '
        Me.TextBoxTool_Hole.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_Hole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_Hole.Location = New System.Drawing.Point(266, 22)
        Me.TextBoxTool_Hole.Name = "TextBoxTool_Hole"
        Me.TextBoxTool_Hole.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTool_Hole.TabIndex = 58
        Me.TextBoxTool_Hole.Text = "DM6"
        Me.ToolTip1.SetToolTip(Me.TextBoxTool_Hole, "底孔，包括连接孔和顶出孔。两者直径相等，可使用同一钻头加工")
        Me.TextBoxTool_Hole.WordWrap = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "清根侧面"
        Me.ToolTip1.SetToolTip(Me.Label3, "点击，创建清根刀具")
        '
        'TextBoxTool_F
        '
        Me.TextBoxTool_F.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_F.Location = New System.Drawing.Point(80, 44)
        Me.TextBoxTool_F.Name = "TextBoxTool_F"
        Me.TextBoxTool_F.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTool_F.TabIndex = 55
        Me.TextBoxTool_F.Text = "EM10"
        Me.TextBoxTool_F.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "精铣侧面"
        Me.ToolTip1.SetToolTip(Me.Label1, "点击，创建精铣侧面刀具")
        '
        'TextBoxTool_Clear
        '
        Me.TextBoxTool_Clear.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_Clear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_Clear.Location = New System.Drawing.Point(80, 22)
        Me.TextBoxTool_Clear.Name = "TextBoxTool_Clear"
        Me.TextBoxTool_Clear.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTool_Clear.TabIndex = 52
        Me.TextBoxTool_Clear.Text = "EM10"
        Me.TextBoxTool_Clear.WordWrap = False
        '
        'Label_R
        '
        Me.Label_R.AutoSize = True
        Me.Label_R.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_R.Location = New System.Drawing.Point(2, 2)
        Me.Label_R.Name = "Label_R"
        Me.Label_R.Size = New System.Drawing.Size(29, 12)
        Me.Label_R.TabIndex = 51
        Me.Label_R.Text = "粗铣"
        Me.ToolTip1.SetToolTip(Me.Label_R, "点击，创建粗铣刀具")
        '
        'LabelSide2
        '
        Me.LabelSide2.AutoSize = True
        Me.LabelSide2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSide2.Location = New System.Drawing.Point(2, 28)
        Me.LabelSide2.Name = "LabelSide2"
        Me.LabelSide2.Size = New System.Drawing.Size(29, 12)
        Me.LabelSide2.TabIndex = 50
        Me.LabelSide2.Text = "背面"
        '
        'TextBoxMcs2
        '
        Me.TextBoxMcs2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMcs2.Location = New System.Drawing.Point(60, 26)
        Me.TextBoxMcs2.Name = "TextBoxMcs2"
        Me.TextBoxMcs2.Size = New System.Drawing.Size(180, 21)
        Me.TextBoxMcs2.TabIndex = 48
        Me.TextBoxMcs2.Text = "MCS_MILL"
        Me.TextBoxMcs2.WordWrap = False
        '
        'LabelSide
        '
        Me.LabelSide.AutoSize = True
        Me.LabelSide.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSide.Location = New System.Drawing.Point(2, 4)
        Me.LabelSide.Name = "LabelSide"
        Me.LabelSide.Size = New System.Drawing.Size(29, 12)
        Me.LabelSide.TabIndex = 47
        Me.LabelSide.Text = "正面"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.White
        Me.ImageList.Images.SetKeyName(0, "LIGHTOFF.ICO")
        Me.ImageList.Images.SetKeyName(1, "LIGHTON.ICO")
        Me.ImageList.Images.SetKeyName(2, "检查活字块剖面.png")
        Me.ImageList.Images.SetKeyName(3, "DeleteHS.png")
        Me.ImageList.Images.SetKeyName(4, "Warning.bmp")
        '
        'TextBoxMth
        '
        Me.TextBoxMth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMth.Location = New System.Drawing.Point(28, 2)
        Me.TextBoxMth.Name = "TextBoxMth"
        Me.TextBoxMth.Size = New System.Drawing.Size(180, 21)
        Me.TextBoxMth.TabIndex = 38
        Me.TextBoxMth.Text = "MILL_FINISH"
        Me.TextBoxMth.WordWrap = False
        '
        'TextBoxTool_R
        '
        Me.TextBoxTool_R.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTool_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTool_R.Location = New System.Drawing.Point(80, 0)
        Me.TextBoxTool_R.Name = "TextBoxTool_R"
        Me.TextBoxTool_R.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTool_R.TabIndex = 37
        Me.TextBoxTool_R.Text = "EM20"
        Me.TextBoxTool_R.WordWrap = False
        '
        'TextBoxMcs
        '
        Me.TextBoxMcs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMcs.Location = New System.Drawing.Point(60, 2)
        Me.TextBoxMcs.Name = "TextBoxMcs"
        Me.TextBoxMcs.Size = New System.Drawing.Size(180, 21)
        Me.TextBoxMcs.TabIndex = 36
        Me.TextBoxMcs.Text = "MCS_MILL"
        Me.TextBoxMcs.WordWrap = False
        '
        'TextBoxProg
        '
        Me.TextBoxProg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxProg.Location = New System.Drawing.Point(26, 2)
        Me.TextBoxProg.Name = "TextBoxProg"
        Me.TextBoxProg.Size = New System.Drawing.Size(180, 21)
        Me.TextBoxProg.TabIndex = 33
        Me.TextBoxProg.Text = "PROGRAM"
        Me.TextBoxProg.WordWrap = False
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.White
        Me.ImageList2.Images.SetKeyName(0, "侧模上表面.png")
        Me.ImageList2.Images.SetKeyName(1, "侧模下底面.png")
        Me.ImageList2.Images.SetKeyName(2, "活字槽外轮廓.png")
        Me.ImageList2.Images.SetKeyName(3, "活字槽内轮廓.png")
        Me.ImageList2.Images.SetKeyName(4, "活字槽定位线.png")
        Me.ImageList2.Images.SetKeyName(5, "活字槽底孔.png")
        Me.ImageList2.Images.SetKeyName(6, "活字槽后背沉孔.png")
        Me.ImageList2.Images.SetKeyName(7, "活字槽底孔2.png")
        Me.ImageList2.Images.SetKeyName(8, "活字槽底孔3.png")
        '
        'BtnExit
        '
        Me.BtnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnExit.Location = New System.Drawing.Point(342, 806)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(40, 24)
        Me.BtnExit.TabIndex = 41
        Me.BtnExit.Text = "退出"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCancel.Location = New System.Drawing.Point(298, 806)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(40, 24)
        Me.BtnCancel.TabIndex = 39
        Me.BtnCancel.Text = "返回"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnGreateOper
        '
        Me.BtnGreateOper.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnGreateOper.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGreateOper.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnGreateOper.Location = New System.Drawing.Point(222, 806)
        Me.BtnGreateOper.Name = "BtnGreateOper"
        Me.BtnGreateOper.Size = New System.Drawing.Size(72, 24)
        Me.BtnGreateOper.TabIndex = 40
        Me.BtnGreateOper.Text = "创建操作"
        Me.BtnGreateOper.UseVisualStyleBackColor = True
        '
        'LabelOperName
        '
        Me.LabelOperName.AutoSize = True
        Me.LabelOperName.Location = New System.Drawing.Point(4, 4)
        Me.LabelOperName.Name = "LabelOperName"
        Me.LabelOperName.Size = New System.Drawing.Size(65, 12)
        Me.LabelOperName.TabIndex = 42
        Me.LabelOperName.Text = "活字槽名称"
        Me.LabelOperName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxOperName
        '
        Me.TextBoxOperName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxOperName.Location = New System.Drawing.Point(98, 2)
        Me.TextBoxOperName.Name = "TextBoxOperName"
        Me.TextBoxOperName.Size = New System.Drawing.Size(200, 21)
        Me.TextBoxOperName.TabIndex = 43
        Me.TextBoxOperName.Text = "HW_HZK"
        Me.TextBoxOperName.WordWrap = False
        '
        'TextBoxMillMinDist_F2
        '
        Me.TextBoxMillMinDist_F2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMillMinDist_F2.Location = New System.Drawing.Point(296, 132)
        Me.TextBoxMillMinDist_F2.Name = "TextBoxMillMinDist_F2"
        Me.TextBoxMillMinDist_F2.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxMillMinDist_F2.TabIndex = 154
        Me.TextBoxMillMinDist_F2.Text = "2"
        Me.TextBoxMillMinDist_F2.WordWrap = False
        '
        'TextBoxMillMinDist_F1
        '
        Me.TextBoxMillMinDist_F1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMillMinDist_F1.Location = New System.Drawing.Point(226, 132)
        Me.TextBoxMillMinDist_F1.Name = "TextBoxMillMinDist_F1"
        Me.TextBoxMillMinDist_F1.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxMillMinDist_F1.TabIndex = 153
        Me.TextBoxMillMinDist_F1.Text = "2"
        Me.TextBoxMillMinDist_F1.WordWrap = False
        '
        'TextBoxMillMinDist_C
        '
        Me.TextBoxMillMinDist_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMillMinDist_C.Location = New System.Drawing.Point(156, 132)
        Me.TextBoxMillMinDist_C.Name = "TextBoxMillMinDist_C"
        Me.TextBoxMillMinDist_C.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxMillMinDist_C.TabIndex = 152
        Me.TextBoxMillMinDist_C.Text = "2"
        Me.TextBoxMillMinDist_C.WordWrap = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label40.Location = New System.Drawing.Point(2, 134)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(77, 12)
        Me.Label40.TabIndex = 151
        Me.Label40.Text = "进刀安全距离"
        '
        'TextBoxMillMinDist_R
        '
        Me.TextBoxMillMinDist_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMillMinDist_R.Location = New System.Drawing.Point(86, 132)
        Me.TextBoxMillMinDist_R.Name = "TextBoxMillMinDist_R"
        Me.TextBoxMillMinDist_R.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxMillMinDist_R.TabIndex = 150
        Me.TextBoxMillMinDist_R.Text = "2"
        Me.TextBoxMillMinDist_R.WordWrap = False
        '
        'TextBoxRetractHeight_F2
        '
        Me.TextBoxRetractHeight_F2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRetractHeight_F2.Location = New System.Drawing.Point(296, 110)
        Me.TextBoxRetractHeight_F2.Name = "TextBoxRetractHeight_F2"
        Me.TextBoxRetractHeight_F2.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxRetractHeight_F2.TabIndex = 149
        Me.TextBoxRetractHeight_F2.Text = "2"
        Me.TextBoxRetractHeight_F2.WordWrap = False
        '
        'TextBoxRetractHeight_F1
        '
        Me.TextBoxRetractHeight_F1.BackColor = System.Drawing.Color.LightYellow
        Me.TextBoxRetractHeight_F1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRetractHeight_F1.Location = New System.Drawing.Point(226, 110)
        Me.TextBoxRetractHeight_F1.Name = "TextBoxRetractHeight_F1"
        Me.TextBoxRetractHeight_F1.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxRetractHeight_F1.TabIndex = 148
        Me.TextBoxRetractHeight_F1.Text = "2"
        Me.ToolTip1.SetToolTip(Me.TextBoxRetractHeight_F1, "如果上边一栏为负值，则本栏按零处理")
        Me.TextBoxRetractHeight_F1.WordWrap = False
        '
        'TextBoxRetractHeight_C
        '
        Me.TextBoxRetractHeight_C.BackColor = System.Drawing.Color.LightYellow
        Me.TextBoxRetractHeight_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRetractHeight_C.Location = New System.Drawing.Point(156, 110)
        Me.TextBoxRetractHeight_C.Name = "TextBoxRetractHeight_C"
        Me.TextBoxRetractHeight_C.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxRetractHeight_C.TabIndex = 147
        Me.TextBoxRetractHeight_C.Text = "2"
        Me.ToolTip1.SetToolTip(Me.TextBoxRetractHeight_C, "如果上边一栏为负值，则本栏按零处理")
        Me.TextBoxRetractHeight_C.WordWrap = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label27.Location = New System.Drawing.Point(2, 112)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(59, 12)
        Me.Label27.TabIndex = 146
        Me.Label27.Text = "退刀Z高度"
        '
        'TextBoxRetractHeight_R
        '
        Me.TextBoxRetractHeight_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRetractHeight_R.Location = New System.Drawing.Point(86, 110)
        Me.TextBoxRetractHeight_R.Name = "TextBoxRetractHeight_R"
        Me.TextBoxRetractHeight_R.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxRetractHeight_R.TabIndex = 145
        Me.TextBoxRetractHeight_R.Text = "2"
        Me.TextBoxRetractHeight_R.WordWrap = False
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.Controls.Add(Me.RdbMidLayer)
        Me.Panel2.Controls.Add(Me.RdbTopLayer)
        Me.Panel2.Location = New System.Drawing.Point(2, 222)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(64, 26)
        Me.Panel2.TabIndex = 139
        '
        'RdbMidLayer
        '
        Me.RdbMidLayer.Appearance = System.Windows.Forms.Appearance.Button
        Me.RdbMidLayer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbMidLayer.ImageIndex = 1
        Me.RdbMidLayer.ImageList = Me.ImageListLayer
        Me.RdbMidLayer.Location = New System.Drawing.Point(34, 0)
        Me.RdbMidLayer.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbMidLayer.Name = "RdbMidLayer"
        Me.RdbMidLayer.Size = New System.Drawing.Size(30, 26)
        Me.RdbMidLayer.TabIndex = 8
        Me.RdbMidLayer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RdbMidLayer, "从顶面中部开始切削")
        Me.RdbMidLayer.UseVisualStyleBackColor = True
        '
        'ImageListLayer
        '
        Me.ImageListLayer.ImageStream = CType(resources.GetObject("ImageListLayer.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListLayer.TransparentColor = System.Drawing.Color.White
        Me.ImageListLayer.Images.SetKeyName(0, "顶层.png")
        Me.ImageListLayer.Images.SetKeyName(1, "中层.png")
        '
        'RdbTopLayer
        '
        Me.RdbTopLayer.Appearance = System.Windows.Forms.Appearance.Button
        Me.RdbTopLayer.Checked = True
        Me.RdbTopLayer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbTopLayer.ImageIndex = 0
        Me.RdbTopLayer.ImageList = Me.ImageListLayer
        Me.RdbTopLayer.Location = New System.Drawing.Point(0, 0)
        Me.RdbTopLayer.Margin = New System.Windows.Forms.Padding(0)
        Me.RdbTopLayer.Name = "RdbTopLayer"
        Me.RdbTopLayer.Size = New System.Drawing.Size(30, 26)
        Me.RdbTopLayer.TabIndex = 7
        Me.RdbTopLayer.TabStop = True
        Me.ToolTip1.SetToolTip(Me.RdbTopLayer, "从顶面最高点开始切削")
        Me.RdbTopLayer.UseVisualStyleBackColor = True
        '
        'TextBoxCommonNum_F2
        '
        Me.TextBoxCommonNum_F2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCommonNum_F2.Location = New System.Drawing.Point(296, 208)
        Me.TextBoxCommonNum_F2.Name = "TextBoxCommonNum_F2"
        Me.TextBoxCommonNum_F2.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxCommonNum_F2.TabIndex = 138
        Me.TextBoxCommonNum_F2.Text = "2"
        Me.TextBoxCommonNum_F2.WordWrap = False
        '
        'TextBoxCommonNum_F
        '
        Me.TextBoxCommonNum_F.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxCommonNum_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCommonNum_F.Location = New System.Drawing.Point(226, 208)
        Me.TextBoxCommonNum_F.Name = "TextBoxCommonNum_F"
        Me.TextBoxCommonNum_F.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxCommonNum_F.TabIndex = 137
        Me.TextBoxCommonNum_F.Text = "2"
        Me.TextBoxCommonNum_F.WordWrap = False
        '
        'TextBoxCommonNum_C
        '
        Me.TextBoxCommonNum_C.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxCommonNum_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCommonNum_C.Location = New System.Drawing.Point(156, 208)
        Me.TextBoxCommonNum_C.Name = "TextBoxCommonNum_C"
        Me.TextBoxCommonNum_C.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxCommonNum_C.TabIndex = 136
        Me.TextBoxCommonNum_C.Text = "2"
        Me.TextBoxCommonNum_C.WordWrap = False
        '
        'TextBoxCommonNum_R
        '
        Me.TextBoxCommonNum_R.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxCommonNum_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCommonNum_R.Location = New System.Drawing.Point(86, 208)
        Me.TextBoxCommonNum_R.Name = "TextBoxCommonNum_R"
        Me.TextBoxCommonNum_R.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxCommonNum_R.TabIndex = 135
        Me.TextBoxCommonNum_R.Text = "2"
        Me.TextBoxCommonNum_R.WordWrap = False
        '
        'ComboBox_F2
        '
        Me.ComboBox_F2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_F2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_F2.FormattingEnabled = True
        Me.ComboBox_F2.Items.AddRange(New Object() {"切深", "层数"})
        Me.ComboBox_F2.Location = New System.Drawing.Point(296, 202)
        Me.ComboBox_F2.Name = "ComboBox_F2"
        Me.ComboBox_F2.Size = New System.Drawing.Size(68, 20)
        Me.ComboBox_F2.TabIndex = 134
        '
        'ComboBox_F
        '
        Me.ComboBox_F.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_F.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_F.FormattingEnabled = True
        Me.ComboBox_F.Items.AddRange(New Object() {"切深", "层数"})
        Me.ComboBox_F.Location = New System.Drawing.Point(226, 202)
        Me.ComboBox_F.Name = "ComboBox_F"
        Me.ComboBox_F.Size = New System.Drawing.Size(68, 20)
        Me.ComboBox_F.TabIndex = 133
        '
        'ComboBox_C
        '
        Me.ComboBox_C.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_C.FormattingEnabled = True
        Me.ComboBox_C.Items.AddRange(New Object() {"切深", "层数"})
        Me.ComboBox_C.Location = New System.Drawing.Point(156, 202)
        Me.ComboBox_C.Name = "ComboBox_C"
        Me.ComboBox_C.Size = New System.Drawing.Size(68, 20)
        Me.ComboBox_C.TabIndex = 132
        '
        'ComboBox_R
        '
        Me.ComboBox_R.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_R.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_R.FormattingEnabled = True
        Me.ComboBox_R.Items.AddRange(New Object() {"切深", "层数"})
        Me.ComboBox_R.Location = New System.Drawing.Point(86, 202)
        Me.ComboBox_R.Name = "ComboBox_R"
        Me.ComboBox_R.Size = New System.Drawing.Size(68, 20)
        Me.ComboBox_R.TabIndex = 131
        '
        'TextBoxEnageHeight_F2
        '
        Me.TextBoxEnageHeight_F2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxEnageHeight_F2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxEnageHeight_F2.Location = New System.Drawing.Point(296, 88)
        Me.TextBoxEnageHeight_F2.Name = "TextBoxEnageHeight_F2"
        Me.TextBoxEnageHeight_F2.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxEnageHeight_F2.TabIndex = 130
        Me.TextBoxEnageHeight_F2.Text = "2.0"
        Me.TextBoxEnageHeight_F2.WordWrap = False
        '
        'TextBoxEnageHeight_F1
        '
        Me.TextBoxEnageHeight_F1.BackColor = System.Drawing.Color.LightYellow
        Me.TextBoxEnageHeight_F1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxEnageHeight_F1.Location = New System.Drawing.Point(226, 88)
        Me.TextBoxEnageHeight_F1.Name = "TextBoxEnageHeight_F1"
        Me.TextBoxEnageHeight_F1.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxEnageHeight_F1.TabIndex = 129
        Me.TextBoxEnageHeight_F1.Text = "2.0"
        Me.ToolTip1.SetToolTip(Me.TextBoxEnageHeight_F1, "如果输入负值，则进刀Z高度自动跟随层高")
        Me.TextBoxEnageHeight_F1.WordWrap = False
        '
        'TextBoxEnageHeight_C
        '
        Me.TextBoxEnageHeight_C.BackColor = System.Drawing.Color.LightYellow
        Me.TextBoxEnageHeight_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxEnageHeight_C.Location = New System.Drawing.Point(156, 88)
        Me.TextBoxEnageHeight_C.Name = "TextBoxEnageHeight_C"
        Me.TextBoxEnageHeight_C.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxEnageHeight_C.TabIndex = 128
        Me.TextBoxEnageHeight_C.Text = "2.0"
        Me.ToolTip1.SetToolTip(Me.TextBoxEnageHeight_C, "如果输入负值，则进刀Z高度自动跟随层高")
        Me.TextBoxEnageHeight_C.WordWrap = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label31.Location = New System.Drawing.Point(2, 90)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(59, 12)
        Me.Label31.TabIndex = 127
        Me.Label31.Text = "进刀Z高度"
        '
        'TextBoxEnageHeight_R
        '
        Me.TextBoxEnageHeight_R.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxEnageHeight_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxEnageHeight_R.Location = New System.Drawing.Point(86, 88)
        Me.TextBoxEnageHeight_R.Name = "TextBoxEnageHeight_R"
        Me.TextBoxEnageHeight_R.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxEnageHeight_R.TabIndex = 126
        Me.TextBoxEnageHeight_R.Text = "2.0"
        Me.TextBoxEnageHeight_R.WordWrap = False
        '
        'TextBoxStepOver_F2
        '
        Me.TextBoxStepOver_F2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStepOver_F2.Location = New System.Drawing.Point(296, 66)
        Me.TextBoxStepOver_F2.Name = "TextBoxStepOver_F2"
        Me.TextBoxStepOver_F2.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxStepOver_F2.TabIndex = 123
        Me.TextBoxStepOver_F2.Text = "35"
        Me.TextBoxStepOver_F2.WordWrap = False
        '
        'TextBoxStepOver_F
        '
        Me.TextBoxStepOver_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStepOver_F.Location = New System.Drawing.Point(226, 66)
        Me.TextBoxStepOver_F.Name = "TextBoxStepOver_F"
        Me.TextBoxStepOver_F.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxStepOver_F.TabIndex = 122
        Me.TextBoxStepOver_F.Text = "50"
        Me.TextBoxStepOver_F.WordWrap = False
        '
        'TextBoxStepOver_C
        '
        Me.TextBoxStepOver_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStepOver_C.Location = New System.Drawing.Point(156, 66)
        Me.TextBoxStepOver_C.Name = "TextBoxStepOver_C"
        Me.TextBoxStepOver_C.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxStepOver_C.TabIndex = 121
        Me.TextBoxStepOver_C.Text = "50"
        Me.TextBoxStepOver_C.WordWrap = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label22.Location = New System.Drawing.Point(2, 68)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(71, 12)
        Me.Label22.TabIndex = 120
        Me.Label22.Text = "步距(直径%)"
        '
        'TextBoxStepOver_R
        '
        Me.TextBoxStepOver_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStepOver_R.Location = New System.Drawing.Point(86, 66)
        Me.TextBoxStepOver_R.Name = "TextBoxStepOver_R"
        Me.TextBoxStepOver_R.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxStepOver_R.TabIndex = 119
        Me.TextBoxStepOver_R.Text = "50"
        Me.TextBoxStepOver_R.WordWrap = False
        '
        'TextBoxFloorStock_F2
        '
        Me.TextBoxFloorStock_F2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFloorStock_F2.Location = New System.Drawing.Point(296, 44)
        Me.TextBoxFloorStock_F2.Name = "TextBoxFloorStock_F2"
        Me.TextBoxFloorStock_F2.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxFloorStock_F2.TabIndex = 114
        Me.TextBoxFloorStock_F2.Text = "0.0"
        Me.TextBoxFloorStock_F2.WordWrap = False
        '
        'TextBoxCommonDepth_F2
        '
        Me.TextBoxCommonDepth_F2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCommonDepth_F2.Location = New System.Drawing.Point(296, 226)
        Me.TextBoxCommonDepth_F2.Name = "TextBoxCommonDepth_F2"
        Me.TextBoxCommonDepth_F2.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxCommonDepth_F2.TabIndex = 113
        Me.TextBoxCommonDepth_F2.Text = "0.3"
        Me.TextBoxCommonDepth_F2.WordWrap = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.Location = New System.Drawing.Point(298, 2)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 12)
        Me.Label21.TabIndex = 112
        Me.Label21.Text = "精铣底面"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxPartStock_F2
        '
        Me.TextBoxPartStock_F2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxPartStock_F2.Location = New System.Drawing.Point(296, 22)
        Me.TextBoxPartStock_F2.Name = "TextBoxPartStock_F2"
        Me.TextBoxPartStock_F2.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxPartStock_F2.TabIndex = 111
        Me.TextBoxPartStock_F2.Text = "0.2"
        Me.TextBoxPartStock_F2.WordWrap = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label23.Location = New System.Drawing.Point(2, 46)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 12)
        Me.Label23.TabIndex = 91
        Me.Label23.Text = "底面余量"
        '
        'TextBoxFloorStock_F
        '
        Me.TextBoxFloorStock_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFloorStock_F.Location = New System.Drawing.Point(226, 44)
        Me.TextBoxFloorStock_F.Name = "TextBoxFloorStock_F"
        Me.TextBoxFloorStock_F.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxFloorStock_F.TabIndex = 90
        Me.TextBoxFloorStock_F.Text = "0.5"
        Me.TextBoxFloorStock_F.WordWrap = False
        '
        'TextBoxFloorStock_C
        '
        Me.TextBoxFloorStock_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFloorStock_C.Location = New System.Drawing.Point(156, 44)
        Me.TextBoxFloorStock_C.Name = "TextBoxFloorStock_C"
        Me.TextBoxFloorStock_C.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxFloorStock_C.TabIndex = 89
        Me.TextBoxFloorStock_C.Text = "0.4"
        Me.TextBoxFloorStock_C.WordWrap = False
        '
        'TextBoxFloorStock_R
        '
        Me.TextBoxFloorStock_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFloorStock_R.Location = New System.Drawing.Point(86, 44)
        Me.TextBoxFloorStock_R.Name = "TextBoxFloorStock_R"
        Me.TextBoxFloorStock_R.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxFloorStock_R.TabIndex = 88
        Me.TextBoxFloorStock_R.Text = "0.3"
        Me.TextBoxFloorStock_R.WordWrap = False
        '
        'TextBoxPartStock_F
        '
        Me.TextBoxPartStock_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxPartStock_F.Location = New System.Drawing.Point(226, 22)
        Me.TextBoxPartStock_F.Name = "TextBoxPartStock_F"
        Me.TextBoxPartStock_F.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxPartStock_F.TabIndex = 87
        Me.TextBoxPartStock_F.Text = "0.0"
        Me.TextBoxPartStock_F.WordWrap = False
        '
        'TextBoxPartStock_C
        '
        Me.TextBoxPartStock_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxPartStock_C.Location = New System.Drawing.Point(156, 22)
        Me.TextBoxPartStock_C.Name = "TextBoxPartStock_C"
        Me.TextBoxPartStock_C.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxPartStock_C.TabIndex = 86
        Me.TextBoxPartStock_C.Text = "0.3"
        Me.TextBoxPartStock_C.WordWrap = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label24.Location = New System.Drawing.Point(2, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 12)
        Me.Label24.TabIndex = 85
        Me.Label24.Text = "侧面余量"
        '
        'TextBoxPartStock_R
        '
        Me.TextBoxPartStock_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxPartStock_R.Location = New System.Drawing.Point(86, 22)
        Me.TextBoxPartStock_R.Name = "TextBoxPartStock_R"
        Me.TextBoxPartStock_R.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxPartStock_R.TabIndex = 84
        Me.TextBoxPartStock_R.Text = "0.3"
        Me.TextBoxPartStock_R.WordWrap = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(228, 2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 73
        Me.Label14.Text = "精铣侧面"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCommonDepth_F
        '
        Me.TextBoxCommonDepth_F.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxCommonDepth_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCommonDepth_F.Location = New System.Drawing.Point(226, 226)
        Me.TextBoxCommonDepth_F.Name = "TextBoxCommonDepth_F"
        Me.TextBoxCommonDepth_F.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxCommonDepth_F.TabIndex = 72
        Me.TextBoxCommonDepth_F.Text = "3"
        Me.TextBoxCommonDepth_F.WordWrap = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(158, 2)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
