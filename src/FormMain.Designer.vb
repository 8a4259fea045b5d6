<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    Private Text1Change As Integer
    Private Text2Change As Integer
    Private IfSpace As Boolean
    Private FontSizeBlack As Integer
    Private FontSizeRed As Integer
    Private FontNameBlack As String
    Private FontNameRed As String
    Private NewLib1 As Boolean
    Private NewLib2 As Boolean
    Private NewLib3 As Boolean
    Private NewLib4 As Boolean
    Private NewLib5 As Boolean
    Private NewLib6 As Boolean
    Private NewLib7 As Boolean
    Private NewLib8 As Boolean
    Private NewLib9 As Boolean
    Private NewLib10 As Boolean
    Private MeStartPosition As Long
    Private LocalMainFormMinHeight As Integer
    Private LocalFormTitleHeight As Integer
    Public LocalDeleteUndoMarkID As Boolean
    Private ReportFontLibError As Boolean
    Private Font2HasBeenSearch As Boolean
    Private ReportSystemFontError As Boolean
    Private RTBoxGrayColor As Color
    Private RTBox1BackColor As Color
    Private RTBox2BackColor As Color
    Private RTBox3BackColor As Color
    Private RtBox4BackColor As Color
    Private RtBox5BackColor As Color
    Private RtBox6BackColor As Color
    Private RtBox7BackColor As Color
    Private RtBox8BackColor As Color
    Private RtBox9BackColor As Color
    Private RtBox10BackColor As Color
    Private NowRTBox_Text_01 As String
    Private NowRTBox_Text_02 As String
    Private NowRTBox_Text_03 As String
    Private NowRTBox_Text_04 As String
    Private NowRTBox_Text_05 As String
    Private NowRTBox_Text_06 As String
    Private NowRTBox_Text_07 As String
    Private NowRTBox_Text_08 As String
    Private NowRTBox_Text_09 As String
    Private NowRTBox_Text_10 As String
    Private PtchUseOnlyOneTime As Boolean
    Private ChangeDesigner As Boolean
    Private TheInsertHideCharForm As FormInsertHideChar
    Private DeleteLaseLinkSourcefile As Boolean
    Private RtBox1BaseName As String
    Private RtBox1BaseNum As String
    Private RtBox2BaseName As String
    Private RtBox2BaseNum As String
    Private RtBox3BaseName As String
    Private RtBox3BaseNum As String
    Private RtBox4BaseName As String
    Private RtBox4BaseNum As String
    Private RtBox5BaseName As String
    Private RtBox5BaseNum As String
    Private RtBox6BaseName As String
    Private RtBox6BaseNum As String
    Private RtBox7BaseName As String
    Private RtBox7BaseNum As String
    Private RtBox8BaseName As String
    Private RtBox8BaseNum As String
    Private RtBox9BaseName As String
    Private RtBox9BaseNum As String
    Private RtBox10BaseName As String
    Private RtBox10BaseNum As String
    Private TextBaseName As String
    Private TextBaseNum As String
    Private FormDefMinSizeState As Boolean
    Private MainFormWindowsShow As Boolean
    Private ThisChk_HZK_Checked As Boolean
    Private LocalAngleAlignInterfaceHasBeenResized As Boolean
    Private ThisTotalRadial As Double
    Private ThisTotalAngle As Double
    Private ThisCpt As Double()
    Private LocalScrollWith As Integer
    Private LocalNowGroupTag As NXOpen.Tag
    Private LocalLaseWindowsStatus As FormWindowState
    Public LocalUpdateContinue As Boolean
    Private LocalStopForm As FormStopProcess
    Private LocalTempTotalAngle As Double
    Private LocalThisIsLinkArcAddComput As Boolean

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuStrip As MenuStrip
    Friend WithEvents ToolStrip As ToolStrip
    Friend WithEvents SplitTotal As SplitContainer
    Friend WithEvents Split_UP As SplitContainer
    Friend WithEvents SplitRT1234567890 As SplitContainer
    Friend WithEvents RtBox1 As RichTextBox
    Friend WithEvents SplitRT34567890 As SplitContainer
    Friend WithEvents SplitBottom As SplitContainer
    Friend WithEvents Panel2 As Panel
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents EditToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RdBFont1 As RadioButton
    Friend WithEvents RdBFont2 As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBoxLib2 As TextBox
    Friend WithEvents TextBoxLib1 As TextBox
    Friend WithEvents TextBoxH2 As TextBox
    Friend WithEvents TextBoxH1 As TextBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents TextBoxD2 As TextBox
    Friend WithEvents TextBoxD1 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TextBoxW2 As TextBox
    Friend WithEvents TextBoxW1 As TextBox
    Friend WithEvents LabelSpace As Label
    Friend WithEvents Label_012 As Label
    Friend WithEvents TextBoxSPACE As TextBox
    Friend WithEvents TextBoxLD As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents LabelWidth As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBoxVerDistChar2ToChar1 As TextBox
    Friend WithEvents RdBBottom As RadioButton
    Friend WithEvents RdBMid As RadioButton
    Friend WithEvents RdBTop As RadioButton
    Friend WithEvents Label16 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents LabelOther As Label
    Friend WithEvents AFontToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BFontToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ModelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ArcTextToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label_FB As Label
    Friend WithEvents Label_FA As Label
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DelHideCharToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AllToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents DelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FindToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CapitalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents HilightToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TextBoxDetail As TextBox
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents HideFontToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents CutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MakeLibToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AFontToolBarStripMenuItem As ToolStripMenuItem
    Friend WithEvents BFontToolBarStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents SubHelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetAllTempleteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents FindContextToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LabelColor2 As Label
    Friend WithEvents LabelColor1 As Label
    Friend WithEvents LabelColorHide As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents TextBox_Z As TextBox
    Friend WithEvents TextBox_Y As TextBox
    Friend WithEvents TextBox_X As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents TextBoxPhase As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents RegToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TextBoxLineWidth2 As TextBox
    Friend WithEvents TextBoxLineWidth1 As TextBox
    Friend WithEvents LabelLineWidth As Label
    Friend WithEvents TextBox_B2 As TextBox
    Friend WithEvents TextBox_B As TextBox
    Friend WithEvents LargeToolStripButton As ToolStripButton
    Friend WithEvents CancelToolStripButton As ToolStripButton
    Friend WithEvents SmallToolStripButton As ToolStripButton
    Friend WithEvents InsertHideCharToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RevToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditHideCharToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label24 As Label
    Friend WithEvents CombinCharToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InputCombToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents TransToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As ToolStripSeparator
    Friend WithEvents ImportsRtfToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetUpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FontPathStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label38 As Label
    Friend WithEvents CloseToolStripButton As ToolStripButton
    Friend WithEvents ExpandToolStripButton As ToolStripButton
    Friend WithEvents DeleteToolStripButton As ToolStripButton
    Friend WithEvents DeleteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DataSetupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LinkTextToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As ToolStripSeparator
    Friend WithEvents ExtrodeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CreateNXOperToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator26 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator27 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator28 As ToolStripSeparator
    Friend WithEvents CleanSourcefileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CleanArcTextToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InsideParamTextToolStripButton As ToolStripButton
    Friend WithEvents ChkEq1 As CheckBox
    Friend WithEvents ChkEq2 As CheckBox
    Friend WithEvents SplitRT3456 As SplitContainer
    Friend WithEvents SplitRT7890 As SplitContainer
    Friend WithEvents RtBox2 As RichTextBox
    Friend WithEvents RtBox3 As RichTextBox
    Friend WithEvents RtBox4 As RichTextBox
    Friend WithEvents RtBox5 As RichTextBox
    Friend WithEvents RtBoxText As RichTextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents GroupBoxLineToLine As GroupBox
    Friend WithEvents RdBLinDefault As RadioButton
    Friend WithEvents RdBLinBlock_Left As RadioButton
    Friend WithEvents RdBLinMid As RadioButton
    Friend WithEvents RdBLinRight As RadioButton
    Friend WithEvents RdBLinLeft As RadioButton
    Friend WithEvents GroupBoxAlign As GroupBox
    Friend WithEvents RdBDist As RadioButton
    Friend WithEvents RdBRadLine As RadioButton
    Friend WithEvents GroupBoxMth As GroupBox
    Friend WithEvents Label45 As Label
    Friend WithEvents TextBox_DelatRad As TextBox
    Friend WithEvents LabelDelatRad As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents TextBox_RotAngle As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents Rdb_Ini As RadioButton
    Friend WithEvents GroupBoxArc As GroupBox
    Friend WithEvents RdBAllARC As RadioButton
    Friend WithEvents RdB_ARC_VER As RadioButton
    Friend WithEvents RdBNoARC As RadioButton
    Friend WithEvents TextBoxNormalAngle As TextBox
    Friend WithEvents Label_NormalAngle As Label
    Friend WithEvents TextBoxRadius As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxTitleAngle1 As TextBox
    Friend WithEvents LabelTitleAngle As Label
    Friend WithEvents RdB_Line As RadioButton
    Friend WithEvents RdB_Arc As RadioButton
    Friend WithEvents GroupBoxOut As GroupBox
    Friend WithEvents TextBox_CenExten As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Chk_HZK As CheckBox
    Friend WithEvents ChBokFontBound As CheckBox
    Friend WithEvents ChkPart3 As CheckBox
    Friend WithEvents ChkPart2 As CheckBox
    Friend WithEvents ChkPart1 As CheckBox
    Friend WithEvents ChkPartOneBoundary As CheckBox
    Friend WithEvents BtnNX As Button
    Friend WithEvents Label42 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents ChkHighLight As CheckBox
    Friend WithEvents ChKAddRemStr As CheckBox
    Friend WithEvents LabelSelectArc As Label
    Friend WithEvents ChkPart5 As CheckBox
    Friend WithEvents ChkPart4 As CheckBox
    Friend WithEvents Lbl_Default As Label
    Friend WithEvents TextBox_BlockDefault As TextBox
    Friend WithEvents RdBLinBlock_Mid As RadioButton
    Friend WithEvents RdBLinBlock_Right As RadioButton
    Friend WithEvents Label19 As Label
    Friend WithEvents Ang5ToOneTextBox As TextBox
    Friend WithEvents Ang4ToOneTextBox As TextBox
    Friend WithEvents Ang3ToOneTextBox As TextBox
    Friend WithEvents Ang2ToOneTextBox As TextBox
    Friend WithEvents Label_DelatScondChar As Label
    Friend WithEvents RdB_ARC_HOR As RadioButton
    Friend WithEvents Label53 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents Label55 As Label
    Friend WithEvents TextBox_AllRadius As TextBox
    Friend WithEvents Label56 As Label
    Friend WithEvents ToolStripSeparator18 As ToolStripSeparator
    Friend WithEvents OptionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TextBox_TotalAngle As TextBox
    Friend WithEvents Label_Totalangle2 As Label
    Friend WithEvents Label_Totalangle1 As Label
    Friend WithEvents BtnsGroupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CreateNewTextToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UpdToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CUpdToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents C2UpdToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label_More As Label
    Friend WithEvents PickTextToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Chk_SlantLine As CheckBox
    Friend WithEvents Label14 As Label
    Friend WithEvents GroupBox_Local_HZK As GroupBox
    Friend WithEvents Label_HZK_1 As Label
    Friend WithEvents Chk_LocalHZK_1 As CheckBox
    Friend WithEvents Label_HZK_5 As Label
    Friend WithEvents Chk_LocalHZK_5 As CheckBox
    Friend WithEvents Label_HZK_4 As Label
    Friend WithEvents Chk_LocalHZK_4 As CheckBox
    Friend WithEvents Label_HZK_3 As Label
    Friend WithEvents Chk_LocalHZK_3 As CheckBox
    Friend WithEvents Label_HZK_2 As Label
    Friend WithEvents Chk_LocalHZK_2 As CheckBox
    Friend WithEvents Label28 As Label
    Friend WithEvents ToolStripSeparator33 As ToolStripSeparator
    Friend WithEvents ClearToolStripButton As ToolStripButton
    Friend WithEvents JoinToolStripButton As ToolStripButton
    Friend WithEvents LabelEditFontDist As Label
    Friend WithEvents CreatNormalVectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChkJoin As CheckBox
    Friend WithEvents RtfTextToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CreatFontToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RotateViewToolStripButton As ToolStripButton
    Friend WithEvents Chk_HorLine As CheckBox
    Friend WithEvents Lb_IdPt5 As Label
    Friend WithEvents Lb_IdPt4 As Label
    Friend WithEvents Lb_IdPt3 As Label
    Friend WithEvents Lb_IdPt2 As Label
    Friend WithEvents Lb_Angle5 As Label
    Friend WithEvents Lb_Angle4 As Label
    Friend WithEvents Lb_Angle3 As Label
    Friend WithEvents Lb_Angle2 As Label
    Friend WithEvents Arc5ToOneTextBox As TextBox
    Friend WithEvents Arc4ToOneTextBox As TextBox
    Friend WithEvents Arc3ToOneTextBox As TextBox
    Friend WithEvents Arc2ToOneTextBox As TextBox
    Friend WithEvents GroupBoxFillType As GroupBox
    Friend WithEvents TextBoxFillFac As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents TextBoxFill As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents RdbFill As RadioButton
    Friend WithEvents RdbNormal As RadioButton
    Friend WithEvents CombFontFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label_New2 As Label
    Friend WithEvents Label_New1 As Label
    Friend WithEvents ToolStripSeparator21 As ToolStripSeparator
    Friend WithEvents ContextMenuStripFontJust As ContextMenuStrip
    Friend WithEvents FontJustMenuItem_0 As ToolStripMenuItem
    Friend WithEvents FontJustMenuItem_1 As ToolStripMenuItem
    Friend WithEvents FontJustMenuItem_2 As ToolStripMenuItem
    Friend WithEvents ImageList_FontJustIcon As ImageList
    Friend WithEvents FontJustMenuItem_3 As ToolStripMenuItem
    Friend WithEvents FontJustMenuItem_4 As ToolStripMenuItem
    Friend WithEvents FontJustMenuItem_5 As ToolStripMenuItem
    Friend WithEvents FontJustMenuItem_6 As ToolStripMenuItem
    Friend WithEvents LabelDistType As Label
    Friend WithEvents BatchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DrawToGripToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InquiryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PointInfoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label3 As Label
    Friend WithEvents ChkLibToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UnicodeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LargeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RealToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SmallToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator34 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator36 As ToolStripSeparator
    Friend WithEvents ToolStripButtonFillCurve As ToolStripButton
    Friend WithEvents JoinTanToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator38 As ToolStripSeparator
    Friend WithEvents JoinTanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents JoinToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OffsetCurveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FillCurveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CAMToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator39 As ToolStripSeparator
    Friend WithEvents CreatOperToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ListToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AcadOutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HZKToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SmplyToolStripButton As ToolStripButton
    Friend WithEvents SmplyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator40 As ToolStripSeparator
    Friend WithEvents Label10 As Label
    Friend WithEvents LabelAlign As Label
    Friend WithEvents LabelAlignDir As Label
    Friend WithEvents TextBoxH1_Add As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBoxH2_Add As TextBox
    Friend WithEvents DeleteShortCurveToolStripButton As ToolStripButton
    Friend WithEvents DeleteShortCurveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label46 As Label
    Friend WithEvents LabelRadLocation As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents LabelThisRadLocation As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents LabelClearTireFace As Label
    Friend WithEvents LabelCheckHzk As Label
    Friend WithEvents ChkHide As CheckBox
    Friend WithEvents LabelArcLocation As Label
    Friend WithEvents RestoreViewToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator41 As ToolStripSeparator
    Friend WithEvents ArcToLineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckBoxPreview As CheckBox
    Friend WithEvents LabelSetupPreview As Label
    Friend WithEvents ToolStripSeparator42 As ToolStripSeparator
    Friend WithEvents SetToFont1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetToFont2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetToFont1ToolStripMenuItemA As ToolStripMenuItem
    Friend WithEvents SetToFont2ToolStripMenuItemA As ToolStripMenuItem
    Friend WithEvents DeleteOverlapCurveToolStripButton As ToolStripButton
    Friend WithEvents DeleteOverlapCurveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As ToolStripSeparator
    Friend WithEvents MillBlockCavityToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SmoothSplineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SplitRT12 As SplitContainer
    Friend WithEvents SplitRT34 As SplitContainer
    Friend WithEvents SplitRT56 As SplitContainer
    Friend WithEvents RtBox6 As RichTextBox
    Friend WithEvents SplitRT78 As SplitContainer
    Friend WithEvents RtBox7 As RichTextBox
    Friend WithEvents RtBox8 As RichTextBox
    Friend WithEvents SplitRT90 As SplitContainer
    Friend WithEvents RtBox9 As RichTextBox
    Friend WithEvents RtBox10 As RichTextBox
    Friend WithEvents ChkPart7 As CheckBox
    Friend WithEvents ChkPart6 As CheckBox
    Friend WithEvents ChkPart8 As CheckBox
    Friend WithEvents Arc10ToOneTextBox As TextBox
    Friend WithEvents Lb_IdPt10 As Label
    Friend WithEvents Lb_Angle10 As Label
    Friend WithEvents Ang10ToOneTextBox As TextBox
    Friend WithEvents Arc9ToOneTextBox As TextBox
    Friend WithEvents Lb_IdPt9 As Label
    Friend WithEvents Lb_Angle9 As Label
    Friend WithEvents Ang9ToOneTextBox As TextBox
    Friend WithEvents Arc8ToOneTextBox As TextBox
    Friend WithEvents Lb_IdPt8 As Label
    Friend WithEvents Lb_Angle8 As Label
    Friend WithEvents Ang8ToOneTextBox As TextBox
    Friend WithEvents Arc7ToOneTextBox As TextBox
    Friend WithEvents Lb_IdPt7 As Label
    Friend WithEvents Lb_Angle7 As Label
    Friend WithEvents Ang7ToOneTextBox As TextBox
    Friend WithEvents Arc6ToOneTextBox As TextBox
    Friend WithEvents Lb_IdPt6 As Label
    Friend WithEvents Lb_Angle6 As Label
    Friend WithEvents Ang6ToOneTextBox As TextBox
    Friend WithEvents ChkPart10 As CheckBox
    Friend WithEvents ChkPart9 As CheckBox
    Friend WithEvents Label_HZK_10 As Label
    Friend WithEvents Chk_LocalHZK_10 As CheckBox
    Friend WithEvents Label_HZK_9 As Label
    Friend WithEvents Chk_LocalHZK_9 As CheckBox
    Friend WithEvents Label_HZK_8 As Label
    Friend WithEvents Chk_LocalHZK_8 As CheckBox
    Friend WithEvents Label_HZK_7 As Label
    Friend WithEvents Chk_LocalHZK_7 As CheckBox
    Friend WithEvents Label_HZK_6 As Label
    Friend WithEvents Chk_LocalHZK_6 As CheckBox
    Friend WithEvents PartToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImageListToolBar As ImageList
    Friend WithEvents GroupBox_TextAngle As GroupBox
    Friend WithEvents CheckBoxAutoNormalAngle_Line As CheckBox
    Friend WithEvents CheckBoxAutoNormalAngle As CheckBox
    Friend WithEvents CheckBoxAutoAngleAccurate As CheckBox
    Friend WithEvents ChangeSplineToCubicToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BtnPickUpCurveText As Button
    Friend WithEvents ImageListBtn As ImageList
    Friend WithEvents MillDalbezoToolStripButton As ToolStripButton
    Friend WithEvents CreateSolidTextToolStripButton As ToolStripButton
    Friend WithEvents ReLocationCurveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolAxisToolStripButton As ToolStripButton
    Friend WithEvents RelocationToolStripButton As ToolStripButton
    Friend WithEvents LabelTotalLocateByPt As Label
    Friend WithEvents ToolStripSeparator20 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator24 As ToolStripSeparator
    Friend WithEvents PanelFontLib As Panel
    Friend WithEvents PinDownToolStripButton As ToolStripButton
    Friend WithEvents PinUpToolStripButton As ToolStripButton
    Friend WithEvents ToolStripMenuItemExp As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator47 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator46 As ToolStripSeparator
    Friend WithEvents CharPairDistContextMenuStrip As ContextMenuStrip
    Friend WithEvents CharDistRemToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AdvancedCharDistToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TwoFontSweptToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents C_TwoFontSweptToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToCAMToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TireComputToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator48 As ToolStripSeparator
    Friend WithEvents GroupCurveToAcadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator51 As ToolStripSeparator
    Friend WithEvents LabelSetupWCS As Label
    Friend WithEvents LabelGetPartLength As Label
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator52 As ToolStripSeparator
    Friend WithEvents TimerMouseMove As Timer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ComboBox_Lib2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Lib1 As System.Windows.Forms.ComboBox
    Friend WithEvents RdbInFont2 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbOutFont2 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbWinFont2 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbInFont1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbOutFont1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdbWinFont1 As System.Windows.Forms.RadioButton
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents SetUp_PublicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DrawSourceFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportSourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_NormalAngle As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PickFaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InputScaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator53 As ToolStripSeparator
    Friend WithEvents ScaleTransCurveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ScalecCharToolStripButton As ToolStripButton
    Friend WithEvents Label12 As Label
    Friend WithEvents TextBoxWrapBaseRadius As TextBox
    Friend WithEvents LabelWrapRadType As Label
    Friend WithEvents ToolStripSeparator55 As ToolStripSeparator
    Friend WithEvents LabelSelectWrapArc As Label
    Friend WithEvents TextBoxWrapZValue As TextBox
    Friend WithEvents LabelWrapTextOpt As Label
    Friend WithEvents ToolStripSeparator56 As ToolStripSeparator
    Friend WithEvents CheckCurveLoopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents UpdDateIni2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdDateIniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBoxFillLen_StartEnd As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents LabelSelectNowFace As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator57 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshAllTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelCopyText As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator58 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LabelPickupTopFace As System.Windows.Forms.Label
    Friend WithEvents LabelPickupBottomFace As System.Windows.Forms.Label
    Friend WithEvents UpdAdvToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateWidthProjToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateWidthRelocatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateWidthWrapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateWidthIniTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UpdateWidthNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateWidthNumber2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBoxUpdateNum As System.Windows.Forms.TextBox
    Friend WithEvents LabelUpdNum As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents LabelRadArc As Label
    Friend WithEvents MillHzkToolStripButton As ToolStripButton
    Friend WithEvents MillHzkToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LabelTextPart As System.Windows.Forms.Label
    Friend WithEvents GroupBoxOther As GroupBox
    Friend WithEvents CheckBoxCylinder As CheckBox
    Friend WithEvents LabelSetLabel As System.Windows.Forms.Label
    Friend WithEvents LabelPickInsideLib2 As System.Windows.Forms.Label
    Friend WithEvents LabelPickInsideLib1 As System.Windows.Forms.Label
    Friend WithEvents LabelShowInsideLib2 As System.Windows.Forms.Label
    Friend WithEvents LabelShowInsideLib1 As System.Windows.Forms.Label
    Friend WithEvents CloseCurrentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CloseCurrentBoxToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator60 As ToolStripSeparator
    Friend WithEvents UpdAtonceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VentHoleToolStripButton As ToolStripButton
    Friend WithEvents LabelPartRem As Label
    Friend WithEvents VentLineToolStripButton As ToolStripButton
    Friend WithEvents SetSplitterWidthToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckBoxMirrorText As CheckBox
    Friend WithEvents VentHoleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VentLineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RotateViewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RestoreViewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents UpdFirstToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label_2_1 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents ResizeWindowToolStripButton As ToolStripButton
    Friend WithEvents CreateTransText2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UpDownToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LeftRightToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UpDown_ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LeftRight_ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Up_Down_ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Left_Right_ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents OkWindowsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CharDistMoreToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DistAdvToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents CEditHideCharToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CInsertHideCharToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HideCharToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteHideCharToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetupHideToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetupSplitterWidthToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Pt3ToCenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OutOffsetLineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Cut2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Copy2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Paste2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents SpeakerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator43 As ToolStripSeparator
    Friend WithEvents ExportWholeFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportWholeFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator49 As ToolStripSeparator
    Friend WithEvents SaveTempleteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DrawToAcadToolStripButton As ToolStripButton
    Friend WithEvents FontJustMenuItem_7 As ToolStripMenuItem
    Friend WithEvents LabelFontDistType As Label
    Friend WithEvents Panel_AngleLocation As Panel
    Friend WithEvents Label_PartNum As Label
    Friend WithEvents LabelRadialRefRtBoxIndex As Label
    Friend WithEvents RadialRefRtBoxIndexContextMenuStrip As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem01 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem02 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem03 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem04 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem05 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem06 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem07 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem08 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem09 As ToolStripMenuItem
    Friend WithEvents AngleRefRtBoxIndexContextMenuStrip As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1A As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2A As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3A As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4A As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5A As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6A As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7A As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8A As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9A As ToolStripMenuItem
    Friend WithEvents LabelAngleRefRtBoxIndex As Label
    Friend WithEvents LabelToLocation As Label
    Friend WithEvents LabelFromLocation As Label
    Friend WithEvents CheckBoxAlign As System.Windows.Forms.CheckBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxOnlyDrawProfile As System.Windows.Forms.CheckBox
    Friend WithEvents UpdDebugToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdDebugToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBoxProfileOffset As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10A As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents CurrentPartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineDistTypeContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelGetArcJournal As System.Windows.Forms.Label
    Friend WithEvents TextBoxParamFill As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTitleAngle2 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator61 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SoftLineFontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowLineWidthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator62 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CreateCutterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreatNormal3DTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparateLineCharToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SeparateLineCharToolStripButtonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparateArcCharToolStripButtonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparateArcTextToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SpecifyViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelAdvancedCharDistSetup As System.Windows.Forms.Label
    Friend WithEvents LabelSetupHideChar As System.Windows.Forms.Label
    Friend WithEvents LabelSpecifyView As System.Windows.Forms.Label
    Friend WithEvents TextBoxSpaceCharWidthBy As System.Windows.Forms.TextBox
    Friend WithEvents UpdateType0ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C2UpdateType0ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UpdateType1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateType2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateType3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateType4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents C2UpdateType1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C2UpdateType2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C2UpdateType3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C2UpdateType4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenOldViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CurveLengthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupCurveToAcadToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelHilightTireFace As System.Windows.Forms.Label
    Friend WithEvents TireFaceHilightContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HilightNowFaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilightFaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerNowFace As System.Windows.Forms.Timer
    Friend WithEvents SideWallBotHilightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearTireFaceContextMenuStrip As ContextMenuStrip
    Friend WithEvents ClearNowTireFaceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClearTireFaceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClearSideBotFaceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TimerFace As Timer
    Friend WithEvents TimerBotFace As Timer
    Friend WithEvents ClearAllFaceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LabelSelectLayer As Label
    Friend WithEvents TextBoxCustomLayer As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents CmbLayer As ComboBox
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
    Friend WithEvents A_NX_FontToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents B_NX_FontToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents A_NX_FontToolBarStripMenuItem As ToolStripMenuItem
    Friend WithEvents B_NX_FontToolBarStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents ReCreateCircleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator37 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator32 As ToolStripSeparator
    Friend WithEvents EditCurveToolStripButton As ToolStripButton
    Friend WithEvents UnWrapCurveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UnWrapCurveToolStripButton As ToolStripButton
End Class
