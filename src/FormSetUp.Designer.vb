Partial Class FormSetUp
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBoxTextColor = New System.Windows.Forms.GroupBox()
        Me.RdbUseFontLibColor = New System.Windows.Forms.RadioButton()
        Me.RdbUseNXDefaultColor = New System.Windows.Forms.RadioButton()
        Me.CheckBoxCustomColor = New System.Windows.Forms.CheckBox()
        Me.CheckBox3DText = New System.Windows.Forms.CheckBox()
        Me.LabelSelectText = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RdbUseSystemTol = New System.Windows.Forms.RadioButton()
        Me.RdbUseCustomTol = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxLineTol = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxAngleTol = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBoxDistTolScale = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBoxAngleTolScale = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxOffsetTolScale = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxMinLenInFontLib = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox_TanAngle = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxTanLineLen = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBoxTanArcLen = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label1Auto = New System.Windows.Forms.Label()
        Me.TextBoxCharHeigthPercentForLine = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label38Auto = New System.Windows.Forms.Label()
        Me.TextBoxCharHeigthPercentForArcSpline = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.CheckBox_LongTanCurveJoined = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CheckBoxUseSplineSlop = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxSplineDivLen = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxSplineDivChord = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TextBoxSplineArcAngle = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBoxArcMaxExplodeAngle = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TextBoxArcMaxExplodeLength = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBoxMinSegNum = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ChkHighLight = New System.Windows.Forms.CheckBox()
        Me.Label_TextColor = New System.Windows.Forms.Label()
        Me.LabelTextColor = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxColor_R = New System.Windows.Forms.TextBox()
        Me.TextBoxColor_G = New System.Windows.Forms.TextBox()
        Me.TextBoxColor_B = New System.Windows.Forms.TextBox()
        Me.Label_CenLineColor = New System.Windows.Forms.Label()
        Me.LabelCenterColor = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxCenterlineColor_R = New System.Windows.Forms.TextBox()
        Me.TextBoxCenterlineColor_G = New System.Windows.Forms.TextBox()
        Me.TextBoxCenterlineColor_B = New System.Windows.Forms.TextBox()
        Me.Label_FillColor = New System.Windows.Forms.Label()
        Me.LabelFillColor = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBoxFillColor_R = New System.Windows.Forms.TextBox()
        Me.TextBoxFillColor_G = New System.Windows.Forms.TextBox()
        Me.TextBoxFillColor_B = New System.Windows.Forms.TextBox()
        Me.Label_BounDaryColor = New System.Windows.Forms.Label()
        Me.LabelBoundaryColor = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBoxBoundaryColor_R = New System.Windows.Forms.TextBox()
        Me.TextBoxBoundaryColor_G = New System.Windows.Forms.TextBox()
        Me.TextBoxBoundaryColor_B = New System.Windows.Forms.TextBox()
        Me.Label_3DColor = New System.Windows.Forms.Label()
        Me.Label3DColor = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox3DColor_R = New System.Windows.Forms.TextBox()
        Me.TextBox3DColor_G = New System.Windows.Forms.TextBox()
        Me.TextBox3DColor_B = New System.Windows.Forms.TextBox()
        Me.Label_OutSideColor = New System.Windows.Forms.Label()
        Me.LabelOutSideColor = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBoxOutColor_R = New System.Windows.Forms.TextBox()
        Me.TextBoxOutColor_G = New System.Windows.Forms.TextBox()
        Me.TextBoxOutColor_B = New System.Windows.Forms.TextBox()
        Me.LabelSelectWcolor = New System.Windows.Forms.Label()
        Me.Label_InSideColor = New System.Windows.Forms.Label()
        Me.LabelInSideColor = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBoxInsideColor_R = New System.Windows.Forms.TextBox()
        Me.TextBoxInsideColor_G = New System.Windows.Forms.TextBox()
        Me.TextBoxInsideColor_B = New System.Windows.Forms.TextBox()
        Me.LabelSelectNcolor = New System.Windows.Forms.Label()
        Me.Label_OpenColor = New System.Windows.Forms.Label()
        Me.LabelOpenColor = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBoxOpenColor_R = New System.Windows.Forms.TextBox()
        Me.TextBoxOpenColor_G = New System.Windows.Forms.TextBox()
        Me.TextBoxOpenColor_B = New System.Windows.Forms.TextBox()
        Me.LabelSelectOpenColor = New System.Windows.Forms.Label()
        Me.Label_SinkHoleColor = New System.Windows.Forms.Label()
        Me.LabelSinkHoleColor = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBoxSinkHoleColor_R = New System.Windows.Forms.TextBox()
        Me.TextBoxSinkHoleColor_G = New System.Windows.Forms.TextBox()
        Me.TextBoxSinkHoleColor_B = New System.Windows.Forms.TextBox()
        Me.LabelSelectSinkHoleColor = New System.Windows.Forms.Label()
        Me.Label_HoleColor = New System.Windows.Forms.Label()
        Me.LabelHoleColor = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TextBoxHoleColor_R = New System.Windows.Forms.TextBox()
        Me.TextBoxHoleColor_G = New System.Windows.Forms.TextBox()
        Me.TextBoxHoleColor_B = New System.Windows.Forms.TextBox()
        Me.LabelSelectHoleColor = New System.Windows.Forms.Label()
        Me.Label_MHoleColor = New System.Windows.Forms.Label()
        Me.LabelMHoleColor = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TextBoxMHoleColor_R = New System.Windows.Forms.TextBox()
        Me.TextBoxMHoleColor_G = New System.Windows.Forms.TextBox()
        Me.TextBoxMHoleColor_B = New System.Windows.Forms.TextBox()
        Me.LabelSelectMHoleColor = New System.Windows.Forms.Label()
        Me.Label_VentHoleColor = New System.Windows.Forms.Label()
        Me.LabelVentHoleColor = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TextBoxVentHoleColor_R = New System.Windows.Forms.TextBox()
        Me.TextBoxVentHoleColor_G = New System.Windows.Forms.TextBox()
        Me.TextBoxVentHoleColor_B = New System.Windows.Forms.TextBox()
        Me.LabelSelectVentHoleColor = New System.Windows.Forms.Label()
        Me.Label_VentLineColor = New System.Windows.Forms.Label()
        Me.LabelVentLineColor = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TextBoxVentLineColor_R = New System.Windows.Forms.TextBox()
        Me.TextBoxVentLineColor_G = New System.Windows.Forms.TextBox()
        Me.TextBoxVentLineColor_B = New System.Windows.Forms.TextBox()
        Me.LabelSelectVentLineColor = New System.Windows.Forms.Label()
        Me.BtnOpen = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BlueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CyanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MagentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YellowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OliveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurpleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DarkredToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AquamrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageListBtn = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList_SaveOpen = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBoxTextColor.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxTextColor
        '
        Me.GroupBoxTextColor.Controls.Add(Me.RdbUseFontLibColor)
        Me.GroupBoxTextColor.Controls.Add(Me.RdbUseNXDefaultColor)
        Me.GroupBoxTextColor.Controls.Add(Me.CheckBoxCustomColor)
        Me.GroupBoxTextColor.Controls.Add(Me.CheckBox3DText)
        Me.GroupBoxTextColor.Location = New System.Drawing.Point(8, 4)
        Me.GroupBoxTextColor.Name = "GroupBoxTextColor"
        Me.GroupBoxTextColor.Size = New System.Drawing.Size(500, 44)
        Me.GroupBoxTextColor.TabIndex = 0
        Me.GroupBoxTextColor.Text = "文字颜色来源"
        '
        'RdbUseFontLibColor
        '
        Me.RdbUseFontLibColor.AutoSize = True
        Me.RdbUseFontLibColor.Checked = True
        Me.RdbUseFontLibColor.Location = New System.Drawing.Point(10, 19)
        Me.RdbUseFontLibColor.Name = "RdbUseFontLibColor"
        Me.RdbUseFontLibColor.Size = New System.Drawing.Size(94, 16)
        Me.RdbUseFontLibColor.TabIndex = 0
        Me.RdbUseFontLibColor.TabStop = True
        Me.RdbUseFontLibColor.Text = "使用字库颜色"
        Me.RdbUseFontLibColor.UseVisualStyleBackColor = True
        '
        'RdbUseNXDefaultColor
        '
        Me.RdbUseNXDefaultColor.AutoSize = True
        Me.RdbUseNXDefaultColor.Location = New System.Drawing.Point(118, 19)
        Me.RdbUseNXDefaultColor.Name = "RdbUseNXDefaultColor"
        Me.RdbUseNXDefaultColor.Size = New System.Drawing.Size(106, 16)
        Me.RdbUseNXDefaultColor.TabIndex = 1
        Me.RdbUseNXDefaultColor.Text = "使用NX默认颜色"
        Me.RdbUseNXDefaultColor.UseVisualStyleBackColor = True
        '
        'CheckBoxCustomColor
        '
        Me.CheckBoxCustomColor.AutoSize = True
        Me.CheckBoxCustomColor.Location = New System.Drawing.Point(238, 19)
        Me.CheckBoxCustomColor.Name = "CheckBoxCustomColor"
        Me.CheckBoxCustomColor.Size = New System.Drawing.Size(130, 16)
        Me.CheckBoxCustomColor.TabIndex = 2
        Me.CheckBoxCustomColor.Text = "使用自定义文字颜色"
        Me.CheckBoxCustomColor.UseVisualStyleBackColor = True
        '
        'CheckBox3DText
        '
        Me.CheckBox3DText.AutoSize = True
        Me.CheckBox3DText.Location = New System.Drawing.Point(370, 19)
        Me.CheckBox3DText.Name = "CheckBox3DText"
        Me.CheckBox3DText.Size = New System.Drawing.Size(118, 16)
        Me.CheckBox3DText.TabIndex = 3
        Me.CheckBox3DText.Text = "3D文字随文字颜色"
        Me.CheckBox3DText.UseVisualStyleBackColor = True
        '
        'LabelSelectText
        '
        Me.LabelSelectText.AutoSize = True
        Me.LabelSelectText.ForeColor = System.Drawing.Color.Blue
        Me.LabelSelectText.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSelectText.Location = New System.Drawing.Point(516, 20)
        Me.LabelSelectText.Name = "LabelSelectText"
        Me.LabelSelectText.Size = New System.Drawing.Size(64, 12)
        Me.LabelSelectText.TabIndex = 1
        Me.LabelSelectText.Text = "选文字着色"
        Me.ToolTip1.SetToolTip(Me.LabelSelectText, "选择文字曲线，按文字颜色重新着色")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RdbUseSystemTol)
        Me.GroupBox2.Controls.Add(Me.RdbUseCustomTol)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TextBoxLineTol)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TextBoxAngleTol)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.TextBoxDistTolScale)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.TextBoxAngleTolScale)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.TextBoxOffsetTolScale)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.TextBoxMinLenInFontLib)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(300, 196)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.Text = "公差"
        '
        'RdbUseSystemTol
        '
        Me.RdbUseSystemTol.AutoSize = True
        Me.RdbUseSystemTol.Checked = True
        Me.RdbUseSystemTol.Location = New System.Drawing.Point(10, 18)
        Me.RdbUseSystemTol.Name = "RdbUseSystemTol"
        Me.RdbUseSystemTol.Size = New System.Drawing.Size(106, 16)
        Me.RdbUseSystemTol.TabIndex = 0
        Me.RdbUseSystemTol.TabStop = True
        Me.RdbUseSystemTol.Text = "使用NX建模公差"
        Me.RdbUseSystemTol.UseVisualStyleBackColor = True
        '
        'RdbUseCustomTol
        '
        Me.RdbUseCustomTol.AutoSize = True
        Me.RdbUseCustomTol.Location = New System.Drawing.Point(150, 18)
        Me.RdbUseCustomTol.Name = "RdbUseCustomTol"
        Me.RdbUseCustomTol.Size = New System.Drawing.Size(106, 16)
        Me.RdbUseCustomTol.TabIndex = 1
        Me.RdbUseCustomTol.Text = "使用自定义公差"
        Me.RdbUseCustomTol.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "距离公差"
        '
        'TextBoxLineTol
        '
        Me.TextBoxLineTol.Location = New System.Drawing.Point(120, 44)
        Me.TextBoxLineTol.Name = "TextBoxLineTol"
        Me.TextBoxLineTol.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxLineTol.TabIndex = 3
        Me.TextBoxLineTol.Text = "0.0254"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(226, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 12)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "mm"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "角度公差"
        '
        'TextBoxAngleTol
        '
        Me.TextBoxAngleTol.Location = New System.Drawing.Point(120, 68)
        Me.TextBoxAngleTol.Name = "TextBoxAngleTol"
        Me.TextBoxAngleTol.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxAngleTol.TabIndex = 6
        Me.TextBoxAngleTol.Text = "0.5"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(226, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 12)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "度"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(10, 96)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(76, 12)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "距离公差系数"
        '
        'TextBoxDistTolScale
        '
        Me.TextBoxDistTolScale.Location = New System.Drawing.Point(120, 92)
        Me.TextBoxDistTolScale.Name = "TextBoxDistTolScale"
        Me.TextBoxDistTolScale.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxDistTolScale.TabIndex = 9
        Me.TextBoxDistTolScale.Text = "5"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(10, 120)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(76, 12)
        Me.Label33.TabIndex = 10
        Me.Label33.Text = "角度公差系数"
        '
        'TextBoxAngleTolScale
        '
        Me.TextBoxAngleTolScale.Location = New System.Drawing.Point(120, 116)
        Me.TextBoxAngleTolScale.Name = "TextBoxAngleTolScale"
        Me.TextBoxAngleTolScale.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxAngleTolScale.TabIndex = 11
        Me.TextBoxAngleTolScale.Text = "5"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 144)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(76, 12)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "偏置公差系数"
        '
        'TextBoxOffsetTolScale
        '
        Me.TextBoxOffsetTolScale.Location = New System.Drawing.Point(120, 140)
        Me.TextBoxOffsetTolScale.Name = "TextBoxOffsetTolScale"
        Me.TextBoxOffsetTolScale.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxOffsetTolScale.TabIndex = 13
        Me.TextBoxOffsetTolScale.Text = "0.5"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 168)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 12)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "字库最短线长"
        '
        'TextBoxMinLenInFontLib
        '
        Me.TextBoxMinLenInFontLib.Location = New System.Drawing.Point(120, 164)
        Me.TextBoxMinLenInFontLib.Name = "TextBoxMinLenInFontLib"
        Me.TextBoxMinLenInFontLib.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxMinLenInFontLib.TabIndex = 15
        Me.TextBoxMinLenInFontLib.Text = "0.000001"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(226, 168)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(16, 12)
        Me.Label58.TabIndex = 16
        Me.Label58.Text = "mm"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label15.Location = New System.Drawing.Point(252, 168)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 12)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "说明"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label37.Location = New System.Drawing.Point(252, 144)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(28, 12)
        Me.Label37.TabIndex = 18
        Me.Label37.Text = "说明"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.TextBox_TanAngle)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.TextBoxTanLineLen)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.TextBoxTanArcLen)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.Label1Auto)
        Me.GroupBox4.Controls.Add(Me.TextBoxCharHeigthPercentForLine)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.Label38Auto)
        Me.GroupBox4.Controls.Add(Me.TextBoxCharHeigthPercentForArcSpline)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.CheckBox_LongTanCurveJoined)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.CheckBoxUseSplineSlop)
        Me.GroupBox4.Controls.Add(Me.Label60)
        Me.GroupBox4.Location = New System.Drawing.Point(314, 52)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(306, 196)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.Text = "相切曲线合并"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label13.Location = New System.Drawing.Point(10, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 12)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "相切角度"
        '
        'TextBox_TanAngle
        '
        Me.TextBox_TanAngle.Location = New System.Drawing.Point(130, 18)
        Me.TextBox_TanAngle.Name = "TextBox_TanAngle"
        Me.TextBox_TanAngle.Size = New System.Drawing.Size(100, 21)
        Me.TextBox_TanAngle.TabIndex = 1
        Me.TextBox_TanAngle.Text = "165"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(236, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 12)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "度"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Location = New System.Drawing.Point(10, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "直线合并长度"
        '
        'TextBoxTanLineLen
        '
        Me.TextBoxTanLineLen.Location = New System.Drawing.Point(130, 42)
        Me.TextBoxTanLineLen.Name = "TextBoxTanLineLen"
        Me.TextBoxTanLineLen.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTanLineLen.TabIndex = 4
        Me.TextBoxTanLineLen.Text = "1.5"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(236, 46)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 12)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "mm"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label38.Location = New System.Drawing.Point(10, 70)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(76, 12)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "圆弧合并长度"
        '
        'TextBoxTanArcLen
        '
        Me.TextBoxTanArcLen.Location = New System.Drawing.Point(130, 66)
        Me.TextBoxTanArcLen.Name = "TextBoxTanArcLen"
        Me.TextBoxTanArcLen.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTanArcLen.TabIndex = 7
        Me.TextBoxTanArcLen.Text = "1.5"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(236, 70)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(16, 12)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "mm"
        '
        'Label1Auto
        '
        Me.Label1Auto.AutoSize = True
        Me.Label1Auto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1Auto.Location = New System.Drawing.Point(10, 94)
        Me.Label1Auto.Name = "Label1Auto"
        Me.Label1Auto.Size = New System.Drawing.Size(94, 12)
        Me.Label1Auto.TabIndex = 9
        Me.Label1Auto.Text = "直线长度(字高%)"
        '
        'TextBoxCharHeigthPercentForLine
        '
        Me.TextBoxCharHeigthPercentForLine.Location = New System.Drawing.Point(130, 90)
        Me.TextBoxCharHeigthPercentForLine.Name = "TextBoxCharHeigthPercentForLine"
        Me.TextBoxCharHeigthPercentForLine.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxCharHeigthPercentForLine.TabIndex = 10
        Me.TextBoxCharHeigthPercentForLine.Text = "25"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(236, 94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(10, 12)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "%"
        '
        'Label38Auto
        '
        Me.Label38Auto.AutoSize = True
        Me.Label38Auto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label38Auto.Location = New System.Drawing.Point(10, 118)
        Me.Label38Auto.Name = "Label38Auto"
        Me.Label38Auto.Size = New System.Drawing.Size(94, 12)
        Me.Label38Auto.TabIndex = 12
        Me.Label38Auto.Text = "圆弧长度(字高%)"
        '
        'TextBoxCharHeigthPercentForArcSpline
        '
        Me.TextBoxCharHeigthPercentForArcSpline.Location = New System.Drawing.Point(130, 114)
        Me.TextBoxCharHeigthPercentForArcSpline.Name = "TextBoxCharHeigthPercentForArcSpline"
        Me.TextBoxCharHeigthPercentForArcSpline.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxCharHeigthPercentForArcSpline.TabIndex = 13
        Me.TextBoxCharHeigthPercentForArcSpline.Text = "50"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(236, 118)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(10, 12)
        Me.Label39.TabIndex = 14
        Me.Label39.Text = "%"
        '
        'CheckBox_LongTanCurveJoined
        '
        Me.CheckBox_LongTanCurveJoined.AutoSize = True
        Me.CheckBox_LongTanCurveJoined.Location = New System.Drawing.Point(10, 140)
        Me.CheckBox_LongTanCurveJoined.Name = "CheckBox_LongTanCurveJoined"
        Me.CheckBox_LongTanCurveJoined.Size = New System.Drawing.Size(142, 16)
        Me.CheckBox_LongTanCurveJoined.TabIndex = 15
        Me.CheckBox_LongTanCurveJoined.Text = "较长的相切曲线也合并"
        Me.CheckBox_LongTanCurveJoined.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label26.Location = New System.Drawing.Point(250, 141)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(28, 12)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "说明"
        '
        'CheckBoxUseSplineSlop
        '
        Me.CheckBoxUseSplineSlop.AutoSize = True
        Me.CheckBoxUseSplineSlop.Checked = True
        Me.CheckBoxUseSplineSlop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxUseSplineSlop.Location = New System.Drawing.Point(10, 164)
        Me.CheckBoxUseSplineSlop.Name = "CheckBoxUseSplineSlop"
        Me.CheckBoxUseSplineSlop.Size = New System.Drawing.Size(118, 16)
        Me.CheckBoxUseSplineSlop.TabIndex = 17
        Me.CheckBoxUseSplineSlop.Text = "样条曲线使用斜率"
        Me.CheckBoxUseSplineSlop.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.ForeColor = System.Drawing.Color.Blue
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label60.Location = New System.Drawing.Point(250, 165)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(28, 12)
        Me.Label60.TabIndex = 18
        Me.Label60.Text = "说明"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.TextBoxSplineDivLen)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.TextBoxSplineDivChord)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.TextBoxSplineArcAngle)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.TextBoxArcMaxExplodeAngle)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.TextBoxArcMaxExplodeLength)
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.TextBoxMinSegNum)
        Me.GroupBox3.Controls.Add(Me.Label61)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.BtnApply)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 252)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(612, 100)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.Text = "曲线离散"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "样条分段长度"
        '
        'TextBoxSplineDivLen
        '
        Me.TextBoxSplineDivLen.Location = New System.Drawing.Point(98, 18)
        Me.TextBoxSplineDivLen.Name = "TextBoxSplineDivLen"
        Me.TextBoxSplineDivLen.Size = New System.Drawing.Size(80, 21)
        Me.TextBoxSplineDivLen.TabIndex = 1
        Me.TextBoxSplineDivLen.Text = "1"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(182, 22)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(16, 12)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "mm"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 12)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "样条分段弦高"
        '
        'TextBoxSplineDivChord
        '
        Me.TextBoxSplineDivChord.Location = New System.Drawing.Point(98, 42)
        Me.TextBoxSplineDivChord.Name = "TextBoxSplineDivChord"
        Me.TextBoxSplineDivChord.Size = New System.Drawing.Size(80, 21)
        Me.TextBoxSplineDivChord.TabIndex = 4
        Me.TextBoxSplineDivChord.Text = "0.0254"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(182, 46)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(16, 12)
        Me.Label46.TabIndex = 5
        Me.Label46.Text = "mm"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(10, 70)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(76, 12)
        Me.Label50.TabIndex = 6
        Me.Label50.Text = "样条分段角度"
        '
        'TextBoxSplineArcAngle
        '
        Me.TextBoxSplineArcAngle.Location = New System.Drawing.Point(98, 66)
        Me.TextBoxSplineArcAngle.Name = "TextBoxSplineArcAngle"
        Me.TextBoxSplineArcAngle.Size = New System.Drawing.Size(80, 21)
        Me.TextBoxSplineArcAngle.TabIndex = 7
        Me.TextBoxSplineArcAngle.Text = "0.5"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(182, 70)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(16, 12)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = "度"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(214, 22)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(76, 12)
        Me.Label32.TabIndex = 9
        Me.Label32.Text = "圆弧离散角度"
        '
        'TextBoxArcMaxExplodeAngle
        '
        Me.TextBoxArcMaxExplodeAngle.Location = New System.Drawing.Point(302, 18)
        Me.TextBoxArcMaxExplodeAngle.Name = "TextBoxArcMaxExplodeAngle"
        Me.TextBoxArcMaxExplodeAngle.Size = New System.Drawing.Size(80, 21)
        Me.TextBoxArcMaxExplodeAngle.TabIndex = 10
        Me.TextBoxArcMaxExplodeAngle.Text = "6"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(386, 22)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(16, 12)
        Me.Label52.TabIndex = 11
        Me.Label52.Text = "度"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(214, 46)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(76, 12)
        Me.Label51.TabIndex = 12
        Me.Label51.Text = "圆弧离散长度"
        '
        'TextBoxArcMaxExplodeLength
        '
        Me.TextBoxArcMaxExplodeLength.Location = New System.Drawing.Point(302, 42)
        Me.TextBoxArcMaxExplodeLength.Name = "TextBoxArcMaxExplodeLength"
        Me.TextBoxArcMaxExplodeLength.Size = New System.Drawing.Size(80, 21)
        Me.TextBoxArcMaxExplodeLength.TabIndex = 13
        Me.TextBoxArcMaxExplodeLength.Text = "2"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(386, 46)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(16, 12)
        Me.Label54.TabIndex = 14
        Me.Label54.Text = "mm"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label36.Location = New System.Drawing.Point(214, 70)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(64, 12)
        Me.Label36.TabIndex = 15
        Me.Label36.Text = "最少分段数"
        '
        'TextBoxMinSegNum
        '
        Me.TextBoxMinSegNum.Location = New System.Drawing.Point(302, 66)
        Me.TextBoxMinSegNum.Name = "TextBoxMinSegNum"
        Me.TextBoxMinSegNum.Size = New System.Drawing.Size(80, 21)
        Me.TextBoxMinSegNum.TabIndex = 16
        Me.TextBoxMinSegNum.Text = "3"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(386, 70)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(16, 12)
        Me.Label61.TabIndex = 17
        Me.Label61.Text = "段"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Blue
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label31.Location = New System.Drawing.Point(420, 22)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(28, 12)
        Me.Label31.TabIndex = 18
        Me.Label31.Text = "说明"
        '
        'BtnApply
        '
        Me.BtnApply.Location = New System.Drawing.Point(524, 66)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(80, 25)
        Me.BtnApply.TabIndex = 19
        Me.BtnApply.Text = "应用"
        Me.BtnApply.UseVisualStyleBackColor = True
        Me.BtnApply.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Location = New System.Drawing.Point(10, 358)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "名称"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.Location = New System.Drawing.Point(100, 358)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 12)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "颜色"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label53.Location = New System.Drawing.Point(146, 358)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(28, 12)
        Me.Label53.TabIndex = 7
        Me.Label53.Text = "索引"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label19.Location = New System.Drawing.Point(192, 358)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(10, 12)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "R"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label20.Location = New System.Drawing.Point(238, 358)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(10, 12)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = "G"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label23.Location = New System.Drawing.Point(284, 358)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(10, 12)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "B"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label24.Location = New System.Drawing.Point(330, 358)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 12)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "应用到对象"
        '
        'ChkHighLight
        '
        Me.ChkHighLight.AutoSize = True
        Me.ChkHighLight.Checked = True
        Me.ChkHighLight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkHighLight.Location = New System.Drawing.Point(420, 356)
        Me.ChkHighLight.Name = "ChkHighLight"
        Me.ChkHighLight.Size = New System.Drawing.Size(106, 16)
        Me.ChkHighLight.TabIndex = 12
        Me.ChkHighLight.Text = "选择时保持高亮"
        Me.ChkHighLight.UseVisualStyleBackColor = True
        '
        'Label_TextColor
        '
        Me.Label_TextColor.AutoSize = True
        Me.Label_TextColor.Location = New System.Drawing.Point(10, 380)
        Me.Label_TextColor.Name = "Label_TextColor"
        Me.Label_TextColor.Size = New System.Drawing.Size(28, 12)
        Me.Label_TextColor.TabIndex = 13
        Me.Label_TextColor.Text = "文字"
        '
        'LabelTextColor
        '
        Me.LabelTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTextColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelTextColor.Location = New System.Drawing.Point(100, 377)
        Me.LabelTextColor.Name = "LabelTextColor"
        Me.LabelTextColor.Size = New System.Drawing.Size(40, 18)
        Me.LabelTextColor.TabIndex = 14
        Me.LabelTextColor.Text = ""
        Me.ToolTip1.SetToolTip(Me.LabelTextColor, "单击选择颜色")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(146, 380)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 12)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "0"
        '
        'TextBoxColor_R
        '
        Me.TextBoxColor_R.Location = New System.Drawing.Point(192, 376)
        Me.TextBoxColor_R.MaxLength = 3
        Me.TextBoxColor_R.Name = "TextBoxColor_R"
        Me.TextBoxColor_R.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxColor_R.TabIndex = 16
        Me.TextBoxColor_R.Text = "0"
        '
        'TextBoxColor_G
        '
        Me.TextBoxColor_G.Location = New System.Drawing.Point(238, 376)
        Me.TextBoxColor_G.MaxLength = 3
        Me.TextBoxColor_G.Name = "TextBoxColor_G"
        Me.TextBoxColor_G.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxColor_G.TabIndex = 17
        Me.TextBoxColor_G.Text = "0"
        '
        'TextBoxColor_B
        '
        Me.TextBoxColor_B.Location = New System.Drawing.Point(284, 376)
        Me.TextBoxColor_B.MaxLength = 3
        Me.TextBoxColor_B.Name = "TextBoxColor_B"
        Me.TextBoxColor_B.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxColor_B.TabIndex = 18
        Me.TextBoxColor_B.Text = "0"
        '
        'Label_CenLineColor
        '
        Me.Label_CenLineColor.AutoSize = True
        Me.Label_CenLineColor.Location = New System.Drawing.Point(10, 404)
        Me.Label_CenLineColor.Name = "Label_CenLineColor"
        Me.Label_CenLineColor.Size = New System.Drawing.Size(40, 12)
        Me.Label_CenLineColor.TabIndex = 19
        Me.Label_CenLineColor.Text = "中心线"
        '
        'LabelCenterColor
        '
        Me.LabelCenterColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCenterColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelCenterColor.Location = New System.Drawing.Point(100, 401)
        Me.LabelCenterColor.Name = "LabelCenterColor"
        Me.LabelCenterColor.Size = New System.Drawing.Size(40, 18)
        Me.LabelCenterColor.TabIndex = 20
        Me.LabelCenterColor.Text = ""
        Me.ToolTip1.SetToolTip(Me.LabelCenterColor, "单击选择颜色")
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(146, 404)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 12)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "0"
        '
        'TextBoxCenterlineColor_R
        '
        Me.TextBoxCenterlineColor_R.Location = New System.Drawing.Point(192, 400)
        Me.TextBoxCenterlineColor_R.MaxLength = 3
        Me.TextBoxCenterlineColor_R.Name = "TextBoxCenterlineColor_R"
        Me.TextBoxCenterlineColor_R.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxCenterlineColor_R.TabIndex = 22
        Me.TextBoxCenterlineColor_R.Text = "0"
        '
        'TextBoxCenterlineColor_G
        '
        Me.TextBoxCenterlineColor_G.Location = New System.Drawing.Point(238, 400)
        Me.TextBoxCenterlineColor_G.MaxLength = 3
        Me.TextBoxCenterlineColor_G.Name = "TextBoxCenterlineColor_G"
        Me.TextBoxCenterlineColor_G.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxCenterlineColor_G.TabIndex = 23
        Me.TextBoxCenterlineColor_G.Text = "0"
        '
        'TextBoxCenterlineColor_B
        '
        Me.TextBoxCenterlineColor_B.Location = New System.Drawing.Point(284, 400)
        Me.TextBoxCenterlineColor_B.MaxLength = 3
        Me.TextBoxCenterlineColor_B.Name = "TextBoxCenterlineColor_B"
        Me.TextBoxCenterlineColor_B.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxCenterlineColor_B.TabIndex = 24
        Me.TextBoxCenterlineColor_B.Text = "0"
        '
        'Label_FillColor
        '
        Me.Label_FillColor.AutoSize = True
        Me.Label_FillColor.Location = New System.Drawing.Point(10, 428)
        Me.Label_FillColor.Name = "Label_FillColor"
        Me.Label_FillColor.Size = New System.Drawing.Size(40, 12)
        Me.Label_FillColor.TabIndex = 25
        Me.Label_FillColor.Text = "充填线"
        '
        'LabelFillColor
        '
        Me.LabelFillColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelFillColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelFillColor.Location = New System.Drawing.Point(100, 425)
        Me.LabelFillColor.Name = "LabelFillColor"
        Me.LabelFillColor.Size = New System.Drawing.Size(40, 18)
        Me.LabelFillColor.TabIndex = 26
        Me.LabelFillColor.Text = ""
        Me.ToolTip1.SetToolTip(Me.LabelFillColor, "单击选择颜色")
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(146, 428)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 12)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "0"
        '
        'TextBoxFillColor_R
        '
        Me.TextBoxFillColor_R.Location = New System.Drawing.Point(192, 424)
        Me.TextBoxFillColor_R.MaxLength = 3
        Me.TextBoxFillColor_R.Name = "TextBoxFillColor_R"
        Me.TextBoxFillColor_R.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxFillColor_R.TabIndex = 28
        Me.TextBoxFillColor_R.Text = "0"
        '
        'TextBoxFillColor_G
        '
        Me.TextBoxFillColor_G.Location = New System.Drawing.Point(238, 424)
        Me.TextBoxFillColor_G.MaxLength = 3
        Me.TextBoxFillColor_G.Name = "TextBoxFillColor_G"
        Me.TextBoxFillColor_G.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxFillColor_G.TabIndex = 29
        Me.TextBoxFillColor_G.Text = "0"
        '
        'TextBoxFillColor_B
        '
        Me.TextBoxFillColor_B.Location = New System.Drawing.Point(284, 424)
        Me.TextBoxFillColor_B.MaxLength = 3
        Me.TextBoxFillColor_B.Name = "TextBoxFillColor_B"
        Me.TextBoxFillColor_B.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxFillColor_B.TabIndex = 30
        Me.TextBoxFillColor_B.Text = "0"
        '
        'Label_BounDaryColor
        '
        Me.Label_BounDaryColor.AutoSize = True
        Me.Label_BounDaryColor.Location = New System.Drawing.Point(10, 452)
        Me.Label_BounDaryColor.Name = "Label_BounDaryColor"
        Me.Label_BounDaryColor.Size = New System.Drawing.Size(28, 12)
        Me.Label_BounDaryColor.TabIndex = 31
        Me.Label_BounDaryColor.Text = "边框"
        '
        'LabelBoundaryColor
        '
        Me.LabelBoundaryColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelBoundaryColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelBoundaryColor.Location = New System.Drawing.Point(100, 449)
        Me.LabelBoundaryColor.Name = "LabelBoundaryColor"
        Me.LabelBoundaryColor.Size = New System.Drawing.Size(40, 18)
        Me.LabelBoundaryColor.TabIndex = 32
        Me.LabelBoundaryColor.Text = ""
        Me.ToolTip1.SetToolTip(Me.LabelBoundaryColor, "单击选择颜色")
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(146, 452)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 12)
        Me.Label22.TabIndex = 33
        Me.Label22.Text = "0"
        '
        'TextBoxBoundaryColor_R
        '
        Me.TextBoxBoundaryColor_R.Location = New System.Drawing.Point(192, 448)
        Me.TextBoxBoundaryColor_R.MaxLength = 3
        Me.TextBoxBoundaryColor_R.Name = "TextBoxBoundaryColor_R"
        Me.TextBoxBoundaryColor_R.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxBoundaryColor_R.TabIndex = 34
        Me.TextBoxBoundaryColor_R.Text = "0"
        '
        'TextBoxBoundaryColor_G
        '
        Me.TextBoxBoundaryColor_G.Location = New System.Drawing.Point(238, 448)
        Me.TextBoxBoundaryColor_G.MaxLength = 3
        Me.TextBoxBoundaryColor_G.Name = "TextBoxBoundaryColor_G"
        Me.TextBoxBoundaryColor_G.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxBoundaryColor_G.TabIndex = 35
        Me.TextBoxBoundaryColor_G.Text = "0"
        '
        'TextBoxBoundaryColor_B
        '
        Me.TextBoxBoundaryColor_B.Location = New System.Drawing.Point(284, 448)
        Me.TextBoxBoundaryColor_B.MaxLength = 3
        Me.TextBoxBoundaryColor_B.Name = "TextBoxBoundaryColor_B"
        Me.TextBoxBoundaryColor_B.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxBoundaryColor_B.TabIndex = 36
        Me.TextBoxBoundaryColor_B.Text = "0"
        '
        'Label_3DColor
        '
        Me.Label_3DColor.AutoSize = True
        Me.Label_3DColor.Location = New System.Drawing.Point(10, 476)
        Me.Label_3DColor.Name = "Label_3DColor"
        Me.Label_3DColor.Size = New System.Drawing.Size(40, 12)
        Me.Label_3DColor.TabIndex = 37
        Me.Label_3DColor.Text = "3D文字"
        '
        'Label3DColor
        '
        Me.Label3DColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3DColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3DColor.Location = New System.Drawing.Point(100, 473)
        Me.Label3DColor.Name = "Label3DColor"
        Me.Label3DColor.Size = New System.Drawing.Size(40, 18)
        Me.Label3DColor.TabIndex = 38
        Me.Label3DColor.Text = ""
        Me.ToolTip1.SetToolTip(Me.Label3DColor, "单击选择颜色")
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(146, 476)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 12)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "0"
        '
        'TextBox3DColor_R
        '
        Me.TextBox3DColor_R.Location = New System.Drawing.Point(192, 472)
        Me.TextBox3DColor_R.MaxLength = 3
        Me.TextBox3DColor_R.Name = "TextBox3DColor_R"
        Me.TextBox3DColor_R.Size = New System.Drawing.Size(40, 21)
        Me.TextBox3DColor_R.TabIndex = 40
        Me.TextBox3DColor_R.Text = "0"
        '
        'TextBox3DColor_G
        '
        Me.TextBox3DColor_G.Location = New System.Drawing.Point(238, 472)
        Me.TextBox3DColor_G.MaxLength = 3
        Me.TextBox3DColor_G.Name = "TextBox3DColor_G"
        Me.TextBox3DColor_G.Size = New System.Drawing.Size(40, 21)
        Me.TextBox3DColor_G.TabIndex = 41
        Me.TextBox3DColor_G.Text = "0"
        '
        'TextBox3DColor_B
        '
        Me.TextBox3DColor_B.Location = New System.Drawing.Point(284, 472)
        Me.TextBox3DColor_B.MaxLength = 3
        Me.TextBox3DColor_B.Name = "TextBox3DColor_B"
        Me.TextBox3DColor_B.Size = New System.Drawing.Size(40, 21)
        Me.TextBox3DColor_B.TabIndex = 42
        Me.TextBox3DColor_B.Text = "0"
        '
        'Label_OutSideColor
        '
        Me.Label_OutSideColor.AutoSize = True
        Me.Label_OutSideColor.Location = New System.Drawing.Point(10, 500)
        Me.Label_OutSideColor.Name = "Label_OutSideColor"
        Me.Label_OutSideColor.Size = New System.Drawing.Size(40, 12)
        Me.Label_OutSideColor.TabIndex = 43
        Me.Label_OutSideColor.Text = "外边界"
        '
        'LabelOutSideColor
        '
        Me.LabelOutSideColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelOutSideColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelOutSideColor.Location = New System.Drawing.Point(100, 497)
        Me.LabelOutSideColor.Name = "LabelOutSideColor"
        Me.LabelOutSideColor.Size = New System.Drawing.Size(40, 18)
        Me.LabelOutSideColor.TabIndex = 44
        Me.LabelOutSideColor.Text = ""
        Me.ToolTip1.SetToolTip(Me.LabelOutSideColor, "单击选择颜色")
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(146, 500)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(40, 12)
        Me.Label27.TabIndex = 45
        Me.Label27.Text = "0"
        '
        'TextBoxOutColor_R
        '
        Me.TextBoxOutColor_R.Location = New System.Drawing.Point(192, 496)
        Me.TextBoxOutColor_R.MaxLength = 3
        Me.TextBoxOutColor_R.Name = "TextBoxOutColor_R"
        Me.TextBoxOutColor_R.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxOutColor_R.TabIndex = 46
        Me.TextBoxOutColor_R.Text = "0"
        '
        'TextBoxOutColor_G
        '
        Me.TextBoxOutColor_G.Location = New System.Drawing.Point(238, 496)
        Me.TextBoxOutColor_G.MaxLength = 3
        Me.TextBoxOutColor_G.Name = "TextBoxOutColor_G"
        Me.TextBoxOutColor_G.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxOutColor_G.TabIndex = 47
        Me.TextBoxOutColor_G.Text = "0"
        '
        'TextBoxOutColor_B
        '
        Me.TextBoxOutColor_B.Location = New System.Drawing.Point(284, 496)
        Me.TextBoxOutColor_B.MaxLength = 3
        Me.TextBoxOutColor_B.Name = "TextBoxOutColor_B"
        Me.TextBoxOutColor_B.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxOutColor_B.TabIndex = 48
        Me.TextBoxOutColor_B.Text = "0"
        '
        'LabelSelectWcolor
        '
        Me.LabelSelectWcolor.AutoSize = True
        Me.LabelSelectWcolor.ForeColor = System.Drawing.Color.Blue
        Me.LabelSelectWcolor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSelectWcolor.Location = New System.Drawing.Point(330, 500)
        Me.LabelSelectWcolor.Name = "LabelSelectWcolor"
        Me.LabelSelectWcolor.Size = New System.Drawing.Size(52, 12)
        Me.LabelSelectWcolor.TabIndex = 49
        Me.LabelSelectWcolor.Text = "选择对象"
        Me.ToolTip1.SetToolTip(Me.LabelSelectWcolor, "选择对象，并以本行颜色着色")
        '
        'Label_InSideColor
        '
        Me.Label_InSideColor.AutoSize = True
        Me.Label_InSideColor.Location = New System.Drawing.Point(10, 524)
        Me.Label_InSideColor.Name = "Label_InSideColor"
        Me.Label_InSideColor.Size = New System.Drawing.Size(40, 12)
        Me.Label_InSideColor.TabIndex = 50
        Me.Label_InSideColor.Text = "内边界"
        '
        'LabelInSideColor
        '
        Me.LabelInSideColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelInSideColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelInSideColor.Location = New System.Drawing.Point(100, 521)
        Me.LabelInSideColor.Name = "LabelInSideColor"
        Me.LabelInSideColor.Size = New System.Drawing.Size(40, 18)
        Me.LabelInSideColor.TabIndex = 51
        Me.LabelInSideColor.Text = ""
        Me.ToolTip1.SetToolTip(Me.LabelInSideColor, "单击选择颜色")
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(146, 524)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(40, 12)
        Me.Label28.TabIndex = 52
        Me.Label28.Text = "0"
        '
        'TextBoxInsideColor_R
        '
        Me.TextBoxInsideColor_R.Location = New System.Drawing.Point(192, 520)
        Me.TextBoxInsideColor_R.MaxLength = 3
        Me.TextBoxInsideColor_R.Name = "TextBoxInsideColor_R"
        Me.TextBoxInsideColor_R.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxInsideColor_R.TabIndex = 53
        Me.TextBoxInsideColor_R.Text = "0"
        '
        'TextBoxInsideColor_G
        '
        Me.TextBoxInsideColor_G.Location = New System.Drawing.Point(238, 520)
        Me.TextBoxInsideColor_G.MaxLength = 3
        Me.TextBoxInsideColor_G.Name = "TextBoxInsideColor_G"
        Me.TextBoxInsideColor_G.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxInsideColor_G.TabIndex = 54
        Me.TextBoxInsideColor_G.Text = "0"
        '
        'TextBoxInsideColor_B
        '
        Me.TextBoxInsideColor_B.Location = New System.Drawing.Point(284, 520)
        Me.TextBoxInsideColor_B.MaxLength = 3
        Me.TextBoxInsideColor_B.Name = "TextBoxInsideColor_B"
        Me.TextBoxInsideColor_B.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxInsideColor_B.TabIndex = 55
        Me.TextBoxInsideColor_B.Text = "0"
        '
        'LabelSelectNcolor
        '
        Me.LabelSelectNcolor.AutoSize = True
        Me.LabelSelectNcolor.ForeColor = System.Drawing.Color.Blue
        Me.LabelSelectNcolor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSelectNcolor.Location = New System.Drawing.Point(330, 524)
        Me.LabelSelectNcolor.Name = "LabelSelectNcolor"
        Me.LabelSelectNcolor.Size = New System.Drawing.Size(52, 12)
        Me.LabelSelectNcolor.TabIndex = 56
        Me.LabelSelectNcolor.Text = "选择对象"
        Me.ToolTip1.SetToolTip(Me.LabelSelectNcolor, "选择对象，并以本行颜色着色")
        '
        'Label_OpenColor
        '
        Me.Label_OpenColor.AutoSize = True
        Me.Label_OpenColor.Location = New System.Drawing.Point(10, 548)
        Me.Label_OpenColor.Name = "Label_OpenColor"
        Me.Label_OpenColor.Size = New System.Drawing.Size(52, 12)
        Me.Label_OpenColor.TabIndex = 57
        Me.Label_OpenColor.Text = "开放边界"
        '
        'LabelOpenColor
        '
        Me.LabelOpenColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelOpenColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelOpenColor.Location = New System.Drawing.Point(100, 545)
        Me.LabelOpenColor.Name = "LabelOpenColor"
        Me.LabelOpenColor.Size = New System.Drawing.Size(40, 18)
        Me.LabelOpenColor.TabIndex = 58
        Me.LabelOpenColor.Text = ""
        Me.ToolTip1.SetToolTip(Me.LabelOpenColor, "单击选择颜色")
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(146, 548)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(40, 12)
        Me.Label34.TabIndex = 59
        Me.Label34.Text = "0"
        '
        'TextBoxOpenColor_R
        '
        Me.TextBoxOpenColor_R.Location = New System.Drawing.Point(192, 544)
        Me.TextBoxOpenColor_R.MaxLength = 3
        Me.TextBoxOpenColor_R.Name = "TextBoxOpenColor_R"
        Me.TextBoxOpenColor_R.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxOpenColor_R.TabIndex = 60
        Me.TextBoxOpenColor_R.Text = "0"
        '
        'TextBoxOpenColor_G
        '
        Me.TextBoxOpenColor_G.Location = New System.Drawing.Point(238, 544)
        Me.TextBoxOpenColor_G.MaxLength = 3
        Me.TextBoxOpenColor_G.Name = "TextBoxOpenColor_G"
        Me.TextBoxOpenColor_G.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxOpenColor_G.TabIndex = 61
        Me.TextBoxOpenColor_G.Text = "0"
        '
        'TextBoxOpenColor_B
        '
        Me.TextBoxOpenColor_B.Location = New System.Drawing.Point(284, 544)
        Me.TextBoxOpenColor_B.MaxLength = 3
        Me.TextBoxOpenColor_B.Name = "TextBoxOpenColor_B"
        Me.TextBoxOpenColor_B.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxOpenColor_B.TabIndex = 62
        Me.TextBoxOpenColor_B.Text = "0"
        '
        'LabelSelectOpenColor
        '
        Me.LabelSelectOpenColor.AutoSize = True
        Me.LabelSelectOpenColor.ForeColor = System.Drawing.Color.Blue
        Me.LabelSelectOpenColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSelectOpenColor.Location = New System.Drawing.Point(330, 548)
        Me.LabelSelectOpenColor.Name = "LabelSelectOpenColor"
        Me.LabelSelectOpenColor.Size = New System.Drawing.Size(52, 12)
        Me.LabelSelectOpenColor.TabIndex = 63
        Me.LabelSelectOpenColor.Text = "选择对象"
        Me.ToolTip1.SetToolTip(Me.LabelSelectOpenColor, "选择对象，并以本行颜色着色")
        '
        'Label_SinkHoleColor
        '
        Me.Label_SinkHoleColor.AutoSize = True
        Me.Label_SinkHoleColor.Location = New System.Drawing.Point(10, 572)
        Me.Label_SinkHoleColor.Name = "Label_SinkHoleColor"
        Me.Label_SinkHoleColor.Size = New System.Drawing.Size(28, 12)
        Me.Label_SinkHoleColor.TabIndex = 64
        Me.Label_SinkHoleColor.Text = "沉孔"
        '
        'LabelSinkHoleColor
        '
        Me.LabelSinkHoleColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSinkHoleColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSinkHoleColor.Location = New System.Drawing.Point(100, 569)
        Me.LabelSinkHoleColor.Name = "LabelSinkHoleColor"
        Me.LabelSinkHoleColor.Size = New System.Drawing.Size(40, 18)
        Me.LabelSinkHoleColor.TabIndex = 65
        Me.LabelSinkHoleColor.Text = ""
        Me.ToolTip1.SetToolTip(Me.LabelSinkHoleColor, "单击选择颜色")
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(146, 572)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(40, 12)
        Me.Label44.TabIndex = 66
        Me.Label44.Text = "0"
        '
        'TextBoxSinkHoleColor_R
        '
        Me.TextBoxSinkHoleColor_R.Location = New System.Drawing.Point(192, 568)
        Me.TextBoxSinkHoleColor_R.MaxLength = 3
        Me.TextBoxSinkHoleColor_R.Name = "TextBoxSinkHoleColor_R"
        Me.TextBoxSinkHoleColor_R.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxSinkHoleColor_R.TabIndex = 67
        Me.TextBoxSinkHoleColor_R.Text = "0"
        '
        'TextBoxSinkHoleColor_G
        '
        Me.TextBoxSinkHoleColor_G.Location = New System.Drawing.Point(238, 568)
        Me.TextBoxSinkHoleColor_G.MaxLength = 3
        Me.TextBoxSinkHoleColor_G.Name = "TextBoxSinkHoleColor_G"
        Me.TextBoxSinkHoleColor_G.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxSinkHoleColor_G.TabIndex = 68
        Me.TextBoxSinkHoleColor_G.Text = "0"
        '
        'TextBoxSinkHoleColor_B
        '
        Me.TextBoxSinkHoleColor_B.Location = New System.Drawing.Point(284, 568)
        Me.TextBoxSinkHoleColor_B.MaxLength = 3
        Me.TextBoxSinkHoleColor_B.Name = "TextBoxSinkHoleColor_B"
        Me.TextBoxSinkHoleColor_B.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxSinkHoleColor_B.TabIndex = 69
        Me.TextBoxSinkHoleColor_B.Text = "0"
        '
        'LabelSelectSinkHoleColor
        '
        Me.LabelSelectSinkHoleColor.AutoSize = True
        Me.LabelSelectSinkHoleColor.ForeColor = System.Drawing.Color.Blue
        Me.LabelSelectSinkHoleColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSelectSinkHoleColor.Location = New System.Drawing.Point(330, 572)
        Me.LabelSelectSinkHoleColor.Name = "LabelSelectSinkHoleColor"
        Me.LabelSelectSinkHoleColor.Size = New System.Drawing.Size(52, 12)
        Me.LabelSelectSinkHoleColor.TabIndex = 70
        Me.LabelSelectSinkHoleColor.Text = "选择对象"
        Me.ToolTip1.SetToolTip(Me.LabelSelectSinkHoleColor, "选择对象，并以本行颜色着色")
        '
        'Label_HoleColor
        '
        Me.Label_HoleColor.AutoSize = True
        Me.Label_HoleColor.Location = New System.Drawing.Point(10, 596)
        Me.Label_HoleColor.Name = "Label_HoleColor"
        Me.Label_HoleColor.Size = New System.Drawing.Size(28, 12)
        Me.Label_HoleColor.TabIndex = 71
        Me.Label_HoleColor.Text = "底孔"
        '
        'LabelHoleColor
        '
        Me.LabelHoleColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelHoleColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelHoleColor.Location = New System.Drawing.Point(100, 593)
        Me.LabelHoleColor.Name = "LabelHoleColor"
        Me.LabelHoleColor.Size = New System.Drawing.Size(40, 18)
        Me.LabelHoleColor.TabIndex = 72
        Me.LabelHoleColor.Text = ""
        Me.ToolTip1.SetToolTip(Me.LabelHoleColor, "单击选择颜色")
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(146, 596)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(40, 12)
        Me.Label49.TabIndex = 73
        Me.Label49.Text = "0"
        '
        'TextBoxHoleColor_R
        '
        Me.TextBoxHoleColor_R.Location = New System.Drawing.Point(192, 592)
        Me.TextBoxHoleColor_R.MaxLength = 3
        Me.TextBoxHoleColor_R.Name = "TextBoxHoleColor_R"
        Me.TextBoxHoleColor_R.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxHoleColor_R.TabIndex = 74
        Me.TextBoxHoleColor_R.Text = "0"
        '
        'TextBoxHoleColor_G
        '
        Me.TextBoxHoleColor_G.Location = New System.Drawing.Point(238, 592)
        Me.TextBoxHoleColor_G.MaxLength = 3
        Me.TextBoxHoleColor_G.Name = "TextBoxHoleColor_G"
        Me.TextBoxHoleColor_G.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxHoleColor_G.TabIndex = 75
        Me.TextBoxHoleColor_G.Text = "0"
        '
        'TextBoxHoleColor_B
        '
        Me.TextBoxHoleColor_B.Location = New System.Drawing.Point(284, 592)
        Me.TextBoxHoleColor_B.MaxLength = 3
        Me.TextBoxHoleColor_B.Name = "TextBoxHoleColor_B"
        Me.TextBoxHoleColor_B.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxHoleColor_B.TabIndex = 76
        Me.TextBoxHoleColor_B.Text = "0"
        '
        'LabelSelectHoleColor
        '
        Me.LabelSelectHoleColor.AutoSize = True
        Me.LabelSelectHoleColor.ForeColor = System.Drawing.Color.Blue
        Me.LabelSelectHoleColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSelectHoleColor.Location = New System.Drawing.Point(330, 596)
        Me.LabelSelectHoleColor.Name = "LabelSelectHoleColor"
        Me.LabelSelectHoleColor.Size = New System.Drawing.Size(52, 12)
        Me.LabelSelectHoleColor.TabIndex = 77
        Me.LabelSelectHoleColor.Text = "选择对象"
        Me.ToolTip1.SetToolTip(Me.LabelSelectHoleColor, "选择对象，并以本行颜色着色")
        '
        'Label_MHoleColor
        '
        Me.Label_MHoleColor.AutoSize = True
        Me.Label_MHoleColor.Location = New System.Drawing.Point(10, 620)
        Me.Label_MHoleColor.Name = "Label_MHoleColor"
        Me.Label_MHoleColor.Size = New System.Drawing.Size(40, 12)
        Me.Label_MHoleColor.TabIndex = 78
        Me.Label_MHoleColor.Text = "螺纹孔"
        '
        'LabelMHoleColor
        '
        Me.LabelMHoleColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMHoleColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelMHoleColor.Location = New System.Drawing.Point(100, 617)
        Me.LabelMHoleColor.Name = "LabelMHoleColor"
        Me.LabelMHoleColor.Size = New System.Drawing.Size(40, 18)
        Me.LabelMHoleColor.TabIndex = 79
        Me.LabelMHoleColor.Text = ""
        Me.ToolTip1.SetToolTip(Me.LabelMHoleColor, "单击选择颜色")
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(146, 620)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(40, 12)
        Me.Label55.TabIndex = 80
        Me.Label55.Text = "0"
        '
        'TextBoxMHoleColor_R
        '
        Me.TextBoxMHoleColor_R.Location = New System.Drawing.Point(192, 616)
        Me.TextBoxMHoleColor_R.MaxLength = 3
        Me.TextBoxMHoleColor_R.Name = "TextBoxMHoleColor_R"
        Me.TextBoxMHoleColor_R.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxMHoleColor_R.TabIndex = 81
        Me.TextBoxMHoleColor_R.Text = "0"
        '
        'TextBoxMHoleColor_G
        '
        Me.TextBoxMHoleColor_G.Location = New System.Drawing.Point(238, 616)
        Me.TextBoxMHoleColor_G.MaxLength = 3
        Me.TextBoxMHoleColor_G.Name = "TextBoxMHoleColor_G"
        Me.TextBoxMHoleColor_G.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxMHoleColor_G.TabIndex = 82
        Me.TextBoxMHoleColor_G.Text = "0"
        '
        'TextBoxMHoleColor_B
        '
        Me.TextBoxMHoleColor_B.Location = New System.Drawing.Point(284, 616)
        Me.TextBoxMHoleColor_B.MaxLength = 3
        Me.TextBoxMHoleColor_B.Name = "TextBoxMHoleColor_B"
        Me.TextBoxMHoleColor_B.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxMHoleColor_B.TabIndex = 83
        Me.TextBoxMHoleColor_B.Text = "0"
        '
        'LabelSelectMHoleColor
        '
        Me.LabelSelectMHoleColor.AutoSize = True
        Me.LabelSelectMHoleColor.ForeColor = System.Drawing.Color.Blue
        Me.LabelSelectMHoleColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSelectMHoleColor.Location = New System.Drawing.Point(330, 620)
        Me.LabelSelectMHoleColor.Name = "LabelSelectMHoleColor"
        Me.LabelSelectMHoleColor.Size = New System.Drawing.Size(52, 12)
        Me.LabelSelectMHoleColor.TabIndex = 84
        Me.LabelSelectMHoleColor.Text = "选择对象"
        Me.ToolTip1.SetToolTip(Me.LabelSelectMHoleColor, "选择对象，并以本行颜色着色")
        '
        'Label_VentHoleColor
        '
        Me.Label_VentHoleColor.AutoSize = True
        Me.Label_VentHoleColor.Location = New System.Drawing.Point(10, 644)
        Me.Label_VentHoleColor.Name = "Label_VentHoleColor"
        Me.Label_VentHoleColor.Size = New System.Drawing.Size(40, 12)
        Me.Label_VentHoleColor.TabIndex = 85
        Me.Label_VentHoleColor.Text = "排气孔"
        '
        'LabelVentHoleColor
        '
        Me.LabelVentHoleColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVentHoleColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelVentHoleColor.Location = New System.Drawing.Point(100, 641)
        Me.LabelVentHoleColor.Name = "LabelVentHoleColor"
        Me.LabelVentHoleColor.Size = New System.Drawing.Size(40, 18)
        Me.LabelVentHoleColor.TabIndex = 86
        Me.LabelVentHoleColor.Text = ""
        Me.ToolTip1.SetToolTip(Me.LabelVentHoleColor, "单击选择颜色")
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(146, 644)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(40, 12)
        Me.Label48.TabIndex = 87
        Me.Label48.Text = "0"
        '
        'TextBoxVentHoleColor_R
        '
        Me.TextBoxVentHoleColor_R.Location = New System.Drawing.Point(192, 640)
        Me.TextBoxVentHoleColor_R.MaxLength = 3
        Me.TextBoxVentHoleColor_R.Name = "TextBoxVentHoleColor_R"
        Me.TextBoxVentHoleColor_R.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxVentHoleColor_R.TabIndex = 88
        Me.TextBoxVentHoleColor_R.Text = "0"
        '
        'TextBoxVentHoleColor_G
        '
        Me.TextBoxVentHoleColor_G.Location = New System.Drawing.Point(238, 640)
        Me.TextBoxVentHoleColor_G.MaxLength = 3
        Me.TextBoxVentHoleColor_G.Name = "TextBoxVentHoleColor_G"
        Me.TextBoxVentHoleColor_G.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxVentHoleColor_G.TabIndex = 89
        Me.TextBoxVentHoleColor_G.Text = "0"
        '
        'TextBoxVentHoleColor_B
        '
        Me.TextBoxVentHoleColor_B.Location = New System.Drawing.Point(284, 640)
        Me.TextBoxVentHoleColor_B.MaxLength = 3
        Me.TextBoxVentHoleColor_B.Name = "TextBoxVentHoleColor_B"
        Me.TextBoxVentHoleColor_B.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxVentHoleColor_B.TabIndex = 90
        Me.TextBoxVentHoleColor_B.Text = "0"
        '
        'LabelSelectVentHoleColor
        '
        Me.LabelSelectVentHoleColor.AutoSize = True
        Me.LabelSelectVentHoleColor.ForeColor = System.Drawing.Color.Blue
        Me.LabelSelectVentHoleColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSelectVentHoleColor.Location = New System.Drawing.Point(330, 644)
        Me.LabelSelectVentHoleColor.Name = "LabelSelectVentHoleColor"
        Me.LabelSelectVentHoleColor.Size = New System.Drawing.Size(52, 12)
        Me.LabelSelectVentHoleColor.TabIndex = 91
        Me.LabelSelectVentHoleColor.Text = "选择对象"
        Me.ToolTip1.SetToolTip(Me.LabelSelectVentHoleColor, "选择对象，并以本行颜色着色")
        '
        'Label_VentLineColor
        '
        Me.Label_VentLineColor.AutoSize = True
        Me.Label_VentLineColor.Location = New System.Drawing.Point(10, 668)
        Me.Label_VentLineColor.Name = "Label_VentLineColor"
        Me.Label_VentLineColor.Size = New System.Drawing.Size(40, 12)
        Me.Label_VentLineColor.TabIndex = 92
        Me.Label_VentLineColor.Text = "排气线"
        '
        'LabelVentLineColor
        '
        Me.LabelVentLineColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVentLineColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelVentLineColor.Location = New System.Drawing.Point(100, 665)
        Me.LabelVentLineColor.Name = "LabelVentLineColor"
        Me.LabelVentLineColor.Size = New System.Drawing.Size(40, 18)
        Me.LabelVentLineColor.TabIndex = 93
        Me.LabelVentLineColor.Text = ""
        Me.ToolTip1.SetToolTip(Me.LabelVentLineColor, "单击选择颜色")
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(146, 668)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(40, 12)
        Me.Label57.TabIndex = 94
        Me.Label57.Text = "0"
        '
        'TextBoxVentLineColor_R
        '
        Me.TextBoxVentLineColor_R.Location = New System.Drawing.Point(192, 664)
        Me.TextBoxVentLineColor_R.MaxLength = 3
        Me.TextBoxVentLineColor_R.Name = "TextBoxVentLineColor_R"
        Me.TextBoxVentLineColor_R.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxVentLineColor_R.TabIndex = 95
        Me.TextBoxVentLineColor_R.Text = "0"
        '
        'TextBoxVentLineColor_G
        '
        Me.TextBoxVentLineColor_G.Location = New System.Drawing.Point(238, 664)
        Me.TextBoxVentLineColor_G.MaxLength = 3
        Me.TextBoxVentLineColor_G.Name = "TextBoxVentLineColor_G"
        Me.TextBoxVentLineColor_G.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxVentLineColor_G.TabIndex = 96
        Me.TextBoxVentLineColor_G.Text = "0"
        '
        'TextBoxVentLineColor_B
        '
        Me.TextBoxVentLineColor_B.Location = New System.Drawing.Point(284, 664)
        Me.TextBoxVentLineColor_B.MaxLength = 3
        Me.TextBoxVentLineColor_B.Name = "TextBoxVentLineColor_B"
        Me.TextBoxVentLineColor_B.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxVentLineColor_B.TabIndex = 97
        Me.TextBoxVentLineColor_B.Text = "0"
        '
        'LabelSelectVentLineColor
        '
        Me.LabelSelectVentLineColor.AutoSize = True
        Me.LabelSelectVentLineColor.ForeColor = System.Drawing.Color.Blue
        Me.LabelSelectVentLineColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSelectVentLineColor.Location = New System.Drawing.Point(330, 668)
        Me.LabelSelectVentLineColor.Name = "LabelSelectVentLineColor"
        Me.LabelSelectVentLineColor.Size = New System.Drawing.Size(52, 12)
        Me.LabelSelectVentLineColor.TabIndex = 98
        Me.LabelSelectVentLineColor.Text = "选择对象"
        Me.ToolTip1.SetToolTip(Me.LabelSelectVentLineColor, "选择对象，并以本行颜色着色")
        '
        'BtnOpen
        '
        Me.BtnOpen.Image = Global.ArcText.My.Resources.Resources.openfolderHS
        Me.BtnOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnOpen.Location = New System.Drawing.Point(10, 694)
        Me.BtnOpen.Name = "BtnOpen"
        Me.BtnOpen.Size = New System.Drawing.Size(80, 26)
        Me.BtnOpen.TabIndex = 99
        Me.BtnOpen.Text = "打开"
        Me.BtnOpen.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Image = Global.ArcText.My.Resources.Resources.saveHS
        Me.BtnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSave.Location = New System.Drawing.Point(96, 694)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(80, 26)
        Me.BtnSave.TabIndex = 100
        Me.BtnSave.Text = "保存"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(444, 694)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(80, 26)
        Me.BtnOk.TabIndex = 101
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(530, 694)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(80, 26)
        Me.BtnCancel.TabIndex = 102
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BlueToolStripMenuItem, Me.GreenToolStripMenuItem, Me.CyanToolStripMenuItem, Me.RedToolStripMenuItem, Me.MagentToolStripMenuItem, Me.YellowToolStripMenuItem, Me.WhiteToolStripMenuItem, Me.OliveToolStripMenuItem, Me.PinkToolStripMenuItem, Me.BrownToolStripMenuItem, Me.OrangeToolStripMenuItem, Me.PurpleToolStripMenuItem, Me.DarkredToolStripMenuItem, Me.AquamrToolStripMenuItem, Me.GrayToolStripMenuItem, Me.OtherToolStripMenuItem, Me.FromToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(161, 378)
        '
        'BlueToolStripMenuItem
        '
        Me.BlueToolStripMenuItem.Name = "BlueToolStripMenuItem"
        Me.BlueToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.BlueToolStripMenuItem.Text = "蓝色"
        '
        'GreenToolStripMenuItem
        '
        Me.GreenToolStripMenuItem.Name = "GreenToolStripMenuItem"
        Me.GreenToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.GreenToolStripMenuItem.Text = "绿色"
        '
        'CyanToolStripMenuItem
        '
        Me.CyanToolStripMenuItem.Name = "CyanToolStripMenuItem"
        Me.CyanToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.CyanToolStripMenuItem.Text = "青色"
        '
        'RedToolStripMenuItem
        '
        Me.RedToolStripMenuItem.Name = "RedToolStripMenuItem"
        Me.RedToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.RedToolStripMenuItem.Text = "红色"
        '
        'MagentToolStripMenuItem
        '
        Me.MagentToolStripMenuItem.Name = "MagentToolStripMenuItem"
        Me.MagentToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.MagentToolStripMenuItem.Text = "洋红"
        '
        'YellowToolStripMenuItem
        '
        Me.YellowToolStripMenuItem.Name = "YellowToolStripMenuItem"
        Me.YellowToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.YellowToolStripMenuItem.Text = "黄色"
        '
        'WhiteToolStripMenuItem
        '
        Me.WhiteToolStripMenuItem.Name = "WhiteToolStripMenuItem"
        Me.WhiteToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.WhiteToolStripMenuItem.Text = "白色"
        '
        'OliveToolStripMenuItem
        '
        Me.OliveToolStripMenuItem.Name = "OliveToolStripMenuItem"
        Me.OliveToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.OliveToolStripMenuItem.Text = "橄榄绿"
        '
        'PinkToolStripMenuItem
        '
        Me.PinkToolStripMenuItem.Name = "PinkToolStripMenuItem"
        Me.PinkToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.PinkToolStripMenuItem.Text = "粉红"
        '
        'BrownToolStripMenuItem
        '
        Me.BrownToolStripMenuItem.Name = "BrownToolStripMenuItem"
        Me.BrownToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.BrownToolStripMenuItem.Text = "棕色"
        '
        'OrangeToolStripMenuItem
        '
        Me.OrangeToolStripMenuItem.Name = "OrangeToolStripMenuItem"
        Me.OrangeToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.OrangeToolStripMenuItem.Text = "橙色"
        '
        'PurpleToolStripMenuItem
        '
        Me.PurpleToolStripMenuItem.Name = "PurpleToolStripMenuItem"
        Me.PurpleToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.PurpleToolStripMenuItem.Text = "紫色"
        '
        'DarkredToolStripMenuItem
        '
        Me.DarkredToolStripMenuItem.Name = "DarkredToolStripMenuItem"
        Me.DarkredToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.DarkredToolStripMenuItem.Text = "深红"
        '
        'AquamrToolStripMenuItem
        '
        Me.AquamrToolStripMenuItem.Name = "AquamrToolStripMenuItem"
        Me.AquamrToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.AquamrToolStripMenuItem.Text = "海蓝"
        '
        'GrayToolStripMenuItem
        '
        Me.GrayToolStripMenuItem.Name = "GrayToolStripMenuItem"
        Me.GrayToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.GrayToolStripMenuItem.Text = "灰色"
        '
        'OtherToolStripMenuItem
        '
        Me.OtherToolStripMenuItem.Name = "OtherToolStripMenuItem"
        Me.OtherToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.OtherToolStripMenuItem.Text = "其他颜色..."
        '
        'FromToolStripMenuItem
        '
        Me.FromToolStripMenuItem.Name = "FromToolStripMenuItem"
        Me.FromToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.FromToolStripMenuItem.Text = "从对象获取颜色..."
        '
        'ToolTip1
        '
        '
        'ImageListBtn
        '
        Me.ImageListBtn.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListBtn.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListBtn.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList_SaveOpen
        '
        Me.ImageList_SaveOpen.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList_SaveOpen.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList_SaveOpen.TransparentColor = System.Drawing.Color.Transparent
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "颜色文件 (*.color)|*.color|所有文件 (*.*)|*.*"
        Me.OpenFileDialog.DefaultExt = "color"
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.Filter = "颜色文件 (*.color)|*.color|所有文件 (*.*)|*.*"
        Me.SaveFileDialog.DefaultExt = "color"
        '
        'FormSetUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(628, 730)
        Me.Controls.Add(Me.GroupBoxTextColor)
        Me.Controls.Add(Me.LabelSelectText)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.ChkHighLight)
        Me.Controls.Add(Me.Label_TextColor)
        Me.Controls.Add(Me.LabelTextColor)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBoxColor_R)
        Me.Controls.Add(Me.TextBoxColor_G)
        Me.Controls.Add(Me.TextBoxColor_B)
        Me.Controls.Add(Me.Label_CenLineColor)
        Me.Controls.Add(Me.LabelCenterColor)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBoxCenterlineColor_R)
        Me.Controls.Add(Me.TextBoxCenterlineColor_G)
        Me.Controls.Add(Me.TextBoxCenterlineColor_B)
        Me.Controls.Add(Me.Label_FillColor)
        Me.Controls.Add(Me.LabelFillColor)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBoxFillColor_R)
        Me.Controls.Add(Me.TextBoxFillColor_G)
        Me.Controls.Add(Me.TextBoxFillColor_B)
        Me.Controls.Add(Me.Label_BounDaryColor)
        Me.Controls.Add(Me.LabelBoundaryColor)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.TextBoxBoundaryColor_R)
        Me.Controls.Add(Me.TextBoxBoundaryColor_G)
        Me.Controls.Add(Me.TextBoxBoundaryColor_B)
        Me.Controls.Add(Me.Label_3DColor)
        Me.Controls.Add(Me.Label3DColor)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBox3DColor_R)
        Me.Controls.Add(Me.TextBox3DColor_G)
        Me.Controls.Add(Me.TextBox3DColor_B)
        Me.Controls.Add(Me.Label_OutSideColor)
        Me.Controls.Add(Me.LabelOutSideColor)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TextBoxOutColor_R)
        Me.Controls.Add(Me.TextBoxOutColor_G)
        Me.Controls.Add(Me.TextBoxOutColor_B)
        Me.Controls.Add(Me.LabelSelectWcolor)
        Me.Controls.Add(Me.Label_InSideColor)
        Me.Controls.Add(Me.LabelInSideColor)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.TextBoxInsideColor_R)
        Me.Controls.Add(Me.TextBoxInsideColor_G)
        Me.Controls.Add(Me.TextBoxInsideColor_B)
        Me.Controls.Add(Me.LabelSelectNcolor)
        Me.Controls.Add(Me.Label_OpenColor)
        Me.Controls.Add(Me.LabelOpenColor)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.TextBoxOpenColor_R)
        Me.Controls.Add(Me.TextBoxOpenColor_G)
        Me.Controls.Add(Me.TextBoxOpenColor_B)
        Me.Controls.Add(Me.LabelSelectOpenColor)
        Me.Controls.Add(Me.Label_SinkHoleColor)
        Me.Controls.Add(Me.LabelSinkHoleColor)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.TextBoxSinkHoleColor_R)
        Me.Controls.Add(Me.TextBoxSinkHoleColor_G)
        Me.Controls.Add(Me.TextBoxSinkHoleColor_B)
        Me.Controls.Add(Me.LabelSelectSinkHoleColor)
        Me.Controls.Add(Me.Label_HoleColor)
        Me.Controls.Add(Me.LabelHoleColor)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.TextBoxHoleColor_R)
        Me.Controls.Add(Me.TextBoxHoleColor_G)
        Me.Controls.Add(Me.TextBoxHoleColor_B)
        Me.Controls.Add(Me.LabelSelectHoleColor)
        Me.Controls.Add(Me.Label_MHoleColor)
        Me.Controls.Add(Me.LabelMHoleColor)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.TextBoxMHoleColor_R)
        Me.Controls.Add(Me.TextBoxMHoleColor_G)
        Me.Controls.Add(Me.TextBoxMHoleColor_B)
        Me.Controls.Add(Me.LabelSelectMHoleColor)
        Me.Controls.Add(Me.Label_VentHoleColor)
        Me.Controls.Add(Me.LabelVentHoleColor)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.TextBoxVentHoleColor_R)
        Me.Controls.Add(Me.TextBoxVentHoleColor_G)
        Me.Controls.Add(Me.TextBoxVentHoleColor_B)
        Me.Controls.Add(Me.LabelSelectVentHoleColor)
        Me.Controls.Add(Me.Label_VentLineColor)
        Me.Controls.Add(Me.LabelVentLineColor)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.TextBoxVentLineColor_R)
        Me.Controls.Add(Me.TextBoxVentLineColor_G)
        Me.Controls.Add(Me.TextBoxVentLineColor_B)
        Me.Controls.Add(Me.LabelSelectVentLineColor)
        Me.Controls.Add(Me.BtnOpen)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.AcceptButton = Me.BtnOk
        Me.CancelButton = Me.BtnCancel
        Me.Name = "FormSetUp"
        Me.Text = "设置精度以及颜色"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxTextColor.ResumeLayout(False)
        Me.GroupBoxTextColor.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents BtnCancel As Button
    Friend WithEvents BtnOk As Button

    Friend WithEvents GroupBoxTextColor As GroupBox
    Friend WithEvents RdbUseFontLibColor As RadioButton
    Friend WithEvents RdbUseNXDefaultColor As RadioButton
    Friend WithEvents TextBoxAngleTol As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxLineTol As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RdbUseCustomTol As RadioButton
    Friend WithEvents RdbUseSystemTol As RadioButton
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBoxColor_R As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBoxCenterlineColor_R As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents LabelCenterColor As Label
    Friend WithEvents LabelTextColor As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents BlueToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GreenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CyanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MagentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents YellowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WhiteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OliveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PinkToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BrownToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OrangeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PurpleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DarkredToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AquamrToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GrayToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TextBoxMinLenInFontLib As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents TextBoxOffsetTolScale As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents BtnApply As Button
    Friend WithEvents CheckBoxCustomColor As CheckBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TextBoxColor_B As TextBox
    Friend WithEvents TextBoxColor_G As TextBox
    Friend WithEvents Label17 As Label
End Class
