<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSelectDalbezoMillTool
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSelectDalbezoMillTool))
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnCreateTool = New System.Windows.Forms.Button()
        Me.TabControlToolCreate = New System.Windows.Forms.TabControl()
        Me.TabPageEndMill = New System.Windows.Forms.TabPage()
        Me.PanelToolParam = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxMill_zOffset = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxMill_RadAdjust = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxMill_LengthAdjust = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxMill_ToolNum = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxMill_FlutesNum = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxMill_ToolFluteLen = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxMill_ToolLength = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxMill_TipAngle = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxMill_TapperHalfAngle = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxMill_CornerRad = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextBoxMill_ToolDia = New System.Windows.Forms.TextBox()
        Me.PictureBoxEndMill = New System.Windows.Forms.PictureBox()
        Me.TabPageDrill = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxDrill_YzOffset = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxDrill_XOffset = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBoxDrill_LenAdjust = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBoxDrill_ToolNum = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBoxDrill_FlutesNum = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBoxDrill_FluteLen = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBoxDrill_ToolLen = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBoxDrill_CornerRad = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBoxDrill_TipLen = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBoxDrill_TipAngle = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBoxDrill_ToolDia = New System.Windows.Forms.TextBox()
        Me.PictureBoxDrill = New System.Windows.Forms.PictureBox()
        Me.TabPageChamfer = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBoxChmf_ZOffset = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBoxChmf_RadAdjust = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBoxChmf_LenAdjust = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBoxChmf_ToolNum = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBoxChmf_FlutesNum = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBoxChmf_ToolFluteLen = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBoxChmf_ToolLen = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBoxChmf_ChmfAngle = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBoxChmf_ChmfLen = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextBoxChmf_CornerRad = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBoxChmf_ToolDia = New System.Windows.Forms.TextBox()
        Me.PictureBoxChamfer = New System.Windows.Forms.PictureBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TextBoxToolName = New System.Windows.Forms.TextBox()
        Me.LabelDefaultTool = New System.Windows.Forms.Label()
        Me.CheckBox_AutoToolName = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.CheckBoxNameAdd = New System.Windows.Forms.CheckBox()
        Me.TextBoxNameAdd = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabControlToolCreate.SuspendLayout()
        Me.TabPageEndMill.SuspendLayout()
        Me.PanelToolParam.SuspendLayout()
        CType(Me.PictureBoxEndMill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageDrill.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBoxDrill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageChamfer.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBoxChamfer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.Location = New System.Drawing.Point(218, 486)
        Me.BtnCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(44, 24)
        Me.BtnCancel.TabIndex = 10
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnCreateTool
        '
        Me.BtnCreateTool.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCreateTool.Location = New System.Drawing.Point(172, 486)
        Me.BtnCreateTool.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCreateTool.Name = "BtnCreateTool"
        Me.BtnCreateTool.Size = New System.Drawing.Size(44, 24)
        Me.BtnCreateTool.TabIndex = 12
        Me.BtnCreateTool.Text = "确定"
        Me.BtnCreateTool.UseVisualStyleBackColor = True
        '
        'TabControlToolCreate
        '
        Me.TabControlToolCreate.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControlToolCreate.Controls.Add(Me.TabPageEndMill)
        Me.TabControlToolCreate.Controls.Add(Me.TabPageDrill)
        Me.TabControlToolCreate.Controls.Add(Me.TabPageChamfer)
        Me.TabControlToolCreate.ItemSize = New System.Drawing.Size(40, 20)
        Me.TabControlToolCreate.Location = New System.Drawing.Point(0, 62)
        Me.TabControlToolCreate.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlToolCreate.Name = "TabControlToolCreate"
        Me.TabControlToolCreate.Padding = New System.Drawing.Point(0, 0)
        Me.TabControlToolCreate.SelectedIndex = 0
        Me.TabControlToolCreate.Size = New System.Drawing.Size(264, 422)
        Me.TabControlToolCreate.TabIndex = 13
        '
        'TabPageEndMill
        '
        Me.TabPageEndMill.Controls.Add(Me.PanelToolParam)
        Me.TabPageEndMill.Controls.Add(Me.PictureBoxEndMill)
        Me.TabPageEndMill.Location = New System.Drawing.Point(4, 24)
        Me.TabPageEndMill.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageEndMill.Name = "TabPageEndMill"
        Me.TabPageEndMill.Size = New System.Drawing.Size(256, 394)
        Me.TabPageEndMill.TabIndex = 0
        Me.TabPageEndMill.Text = "端铣刀"
        Me.TabPageEndMill.UseVisualStyleBackColor = True
        '
        'PanelToolParam
        '
        Me.PanelToolParam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelToolParam.Controls.Add(Me.Label11)
        Me.PanelToolParam.Controls.Add(Me.TextBoxMill_zOffset)
        Me.PanelToolParam.Controls.Add(Me.Label8)
        Me.PanelToolParam.Controls.Add(Me.TextBoxMill_RadAdjust)
        Me.PanelToolParam.Controls.Add(Me.Label9)
        Me.PanelToolParam.Controls.Add(Me.TextBoxMill_LengthAdjust)
        Me.PanelToolParam.Controls.Add(Me.Label10)
        Me.PanelToolParam.Controls.Add(Me.TextBoxMill_ToolNum)
        Me.PanelToolParam.Controls.Add(Me.Label7)
        Me.PanelToolParam.Controls.Add(Me.TextBoxMill_FlutesNum)
        Me.PanelToolParam.Controls.Add(Me.Label6)
        Me.PanelToolParam.Controls.Add(Me.TextBoxMill_ToolFluteLen)
        Me.PanelToolParam.Controls.Add(Me.Label5)
        Me.PanelToolParam.Controls.Add(Me.TextBoxMill_ToolLength)
        Me.PanelToolParam.Controls.Add(Me.Label4)
        Me.PanelToolParam.Controls.Add(Me.TextBoxMill_TipAngle)
        Me.PanelToolParam.Controls.Add(Me.Label3)
        Me.PanelToolParam.Controls.Add(Me.TextBoxMill_TapperHalfAngle)
        Me.PanelToolParam.Controls.Add(Me.Label2)
        Me.PanelToolParam.Controls.Add(Me.TextBoxMill_CornerRad)
        Me.PanelToolParam.Controls.Add(Me.Label37)
        Me.PanelToolParam.Controls.Add(Me.TextBoxMill_ToolDia)
        Me.PanelToolParam.Location = New System.Drawing.Point(2, 126)
        Me.PanelToolParam.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelToolParam.Name = "PanelToolParam"
        Me.PanelToolParam.Size = New System.Drawing.Size(252, 264)
        Me.PanelToolParam.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(2, 240)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 95
        Me.Label11.Text = "刀具Z偏置"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMill_zOffset
        '
        Me.TextBoxMill_zOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMill_zOffset.Location = New System.Drawing.Point(132, 238)
        Me.TextBoxMill_zOffset.Name = "TextBoxMill_zOffset"
        Me.TextBoxMill_zOffset.Size = New System.Drawing.Size(116, 21)
        Me.TextBoxMill_zOffset.TabIndex = 94
        Me.TextBoxMill_zOffset.Text = "0.0"
        Me.TextBoxMill_zOffset.WordWrap = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(1, 210)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 12)
        Me.Label8.TabIndex = 93
        Me.Label8.Text = "刀具半径补偿寄存器号"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMill_RadAdjust
        '
        Me.TextBoxMill_RadAdjust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMill_RadAdjust.Location = New System.Drawing.Point(132, 208)
        Me.TextBoxMill_RadAdjust.Name = "TextBoxMill_RadAdjust"
        Me.TextBoxMill_RadAdjust.Size = New System.Drawing.Size(116, 21)
        Me.TextBoxMill_RadAdjust.TabIndex = 92
        Me.TextBoxMill_RadAdjust.Text = "0"
        Me.TextBoxMill_RadAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxMill_RadAdjust.WordWrap = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(1, 188)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 12)
        Me.Label9.TabIndex = 91
        Me.Label9.Text = "刀具长度补偿寄存器号"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMill_LengthAdjust
        '
        Me.TextBoxMill_LengthAdjust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMill_LengthAdjust.Location = New System.Drawing.Point(132, 186)
        Me.TextBoxMill_LengthAdjust.Name = "TextBoxMill_LengthAdjust"
        Me.TextBoxMill_LengthAdjust.Size = New System.Drawing.Size(116, 21)
        Me.TextBoxMill_LengthAdjust.TabIndex = 90
        Me.TextBoxMill_LengthAdjust.Text = "0"
        Me.TextBoxMill_LengthAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxMill_LengthAdjust.WordWrap = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(2, 166)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 89
        Me.Label10.Text = "刀具号"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMill_ToolNum
        '
        Me.TextBoxMill_ToolNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMill_ToolNum.Location = New System.Drawing.Point(132, 164)
        Me.TextBoxMill_ToolNum.Name = "TextBoxMill_ToolNum"
        Me.TextBoxMill_ToolNum.Size = New System.Drawing.Size(116, 21)
        Me.TextBoxMill_ToolNum.TabIndex = 88
        Me.TextBoxMill_ToolNum.Text = "0"
        Me.TextBoxMill_ToolNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxMill_ToolNum.WordWrap = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(2, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 87
        Me.Label7.Text = "刀刃数量"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMill_FlutesNum
        '
        Me.TextBoxMill_FlutesNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMill_FlutesNum.Location = New System.Drawing.Point(102, 134)
        Me.TextBoxMill_FlutesNum.Name = "TextBoxMill_FlutesNum"
        Me.TextBoxMill_FlutesNum.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxMill_FlutesNum.TabIndex = 86
        Me.TextBoxMill_FlutesNum.Text = "2"
        Me.TextBoxMill_FlutesNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxMill_FlutesNum.WordWrap = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(2, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 12)
        Me.Label6.TabIndex = 85
        Me.Label6.Text = "FL - 刀刃长度"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMill_ToolFluteLen
        '
        Me.TextBoxMill_ToolFluteLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMill_ToolFluteLen.Location = New System.Drawing.Point(102, 112)
        Me.TextBoxMill_ToolFluteLen.Name = "TextBoxMill_ToolFluteLen"
        Me.TextBoxMill_ToolFluteLen.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxMill_ToolFluteLen.TabIndex = 84
        Me.TextBoxMill_ToolFluteLen.Text = "50.0"
        Me.TextBoxMill_ToolFluteLen.WordWrap = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(2, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 83
        Me.Label5.Text = "L  - 长度"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMill_ToolLength
        '
        Me.TextBoxMill_ToolLength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMill_ToolLength.Location = New System.Drawing.Point(102, 90)
        Me.TextBoxMill_ToolLength.Name = "TextBoxMill_ToolLength"
        Me.TextBoxMill_ToolLength.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxMill_ToolLength.TabIndex = 82
        Me.TextBoxMill_ToolLength.Text = "75.0"
        Me.TextBoxMill_ToolLength.WordWrap = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 81
        Me.Label4.Text = "A  - 尖角"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMill_TipAngle
        '
        Me.TextBoxMill_TipAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMill_TipAngle.Location = New System.Drawing.Point(102, 68)
        Me.TextBoxMill_TipAngle.Name = "TextBoxMill_TipAngle"
        Me.TextBoxMill_TipAngle.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxMill_TipAngle.TabIndex = 80
        Me.TextBoxMill_TipAngle.Text = "0.0"
        Me.TextBoxMill_TipAngle.WordWrap = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "B  - 锥角"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMill_TapperHalfAngle
        '
        Me.TextBoxMill_TapperHalfAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMill_TapperHalfAngle.Location = New System.Drawing.Point(102, 46)
        Me.TextBoxMill_TapperHalfAngle.Name = "TextBoxMill_TapperHalfAngle"
        Me.TextBoxMill_TapperHalfAngle.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxMill_TapperHalfAngle.TabIndex = 78
        Me.TextBoxMill_TapperHalfAngle.Text = "0.0"
        Me.TextBoxMill_TapperHalfAngle.WordWrap = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 12)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "R1 - 下半径"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMill_CornerRad
        '
        Me.TextBoxMill_CornerRad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMill_CornerRad.Location = New System.Drawing.Point(102, 24)
        Me.TextBoxMill_CornerRad.Name = "TextBoxMill_CornerRad"
        Me.TextBoxMill_CornerRad.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxMill_CornerRad.TabIndex = 76
        Me.TextBoxMill_CornerRad.Text = "0.0"
        Me.TextBoxMill_CornerRad.WordWrap = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label37.Location = New System.Drawing.Point(2, 4)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(59, 12)
        Me.Label37.TabIndex = 75
        Me.Label37.Text = "D  - 直径"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxMill_ToolDia
        '
        Me.TextBoxMill_ToolDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMill_ToolDia.Location = New System.Drawing.Point(102, 2)
        Me.TextBoxMill_ToolDia.Name = "TextBoxMill_ToolDia"
        Me.TextBoxMill_ToolDia.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxMill_ToolDia.TabIndex = 74
        Me.TextBoxMill_ToolDia.Text = "20.0"
        Me.TextBoxMill_ToolDia.WordWrap = False
        '
        'PictureBoxEndMill
        '
        Me.PictureBoxEndMill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxEndMill.Image = CType(resources.GetObject("PictureBoxEndMill.Image"), System.Drawing.Image)
        Me.PictureBoxEndMill.InitialImage = Nothing
        Me.PictureBoxEndMill.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxEndMill.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxEndMill.Name = "PictureBoxEndMill"
        Me.PictureBoxEndMill.Size = New System.Drawing.Size(252, 120)
        Me.PictureBoxEndMill.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxEndMill.TabIndex = 0
        Me.PictureBoxEndMill.TabStop = False
        '
        'TabPageDrill
        '
        Me.TabPageDrill.Controls.Add(Me.Panel2)
        Me.TabPageDrill.Controls.Add(Me.PictureBoxDrill)
        Me.TabPageDrill.Location = New System.Drawing.Point(4, 24)
        Me.TabPageDrill.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageDrill.Name = "TabPageDrill"
        Me.TabPageDrill.Size = New System.Drawing.Size(256, 394)
        Me.TabPageDrill.TabIndex = 1
        Me.TabPageDrill.Text = "钻头"
        Me.TabPageDrill.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.TextBoxDrill_YzOffset)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.TextBoxDrill_XOffset)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.TextBoxDrill_LenAdjust)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.TextBoxDrill_ToolNum)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.TextBoxDrill_FlutesNum)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.TextBoxDrill_FluteLen)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.TextBoxDrill_ToolLen)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.TextBoxDrill_CornerRad)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.TextBoxDrill_TipLen)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.TextBoxDrill_TipAngle)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.TextBoxDrill_ToolDia)
        Me.Panel2.Location = New System.Drawing.Point(2, 126)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(252, 264)
        Me.Panel2.TabIndex = 79
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(2, 240)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 12)
        Me.Label16.TabIndex = 95
        Me.Label16.Text = "Y/Z偏置"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDrill_YzOffset
        '
        Me.TextBoxDrill_YzOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDrill_YzOffset.Location = New System.Drawing.Point(132, 238)
        Me.TextBoxDrill_YzOffset.Name = "TextBoxDrill_YzOffset"
        Me.TextBoxDrill_YzOffset.Size = New System.Drawing.Size(116, 21)
        Me.TextBoxDrill_YzOffset.TabIndex = 94
        Me.TextBoxDrill_YzOffset.Text = "0.0"
        Me.TextBoxDrill_YzOffset.WordWrap = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(1, 218)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 12)
        Me.Label17.TabIndex = 93
        Me.Label17.Text = "Z偏置"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDrill_XOffset
        '
        Me.TextBoxDrill_XOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDrill_XOffset.Location = New System.Drawing.Point(132, 216)
        Me.TextBoxDrill_XOffset.Name = "TextBoxDrill_XOffset"
        Me.TextBoxDrill_XOffset.Size = New System.Drawing.Size(116, 21)
        Me.TextBoxDrill_XOffset.TabIndex = 92
        Me.TextBoxDrill_XOffset.Text = "0.0"
        Me.TextBoxDrill_XOffset.WordWrap = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.Location = New System.Drawing.Point(1, 188)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(125, 12)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "刀具长度补偿寄存器号"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDrill_LenAdjust
        '
        Me.TextBoxDrill_LenAdjust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDrill_LenAdjust.Location = New System.Drawing.Point(132, 186)
        Me.TextBoxDrill_LenAdjust.Name = "TextBoxDrill_LenAdjust"
        Me.TextBoxDrill_LenAdjust.Size = New System.Drawing.Size(116, 21)
        Me.TextBoxDrill_LenAdjust.TabIndex = 90
        Me.TextBoxDrill_LenAdjust.Text = "0"
        Me.TextBoxDrill_LenAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxDrill_LenAdjust.WordWrap = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label19.Location = New System.Drawing.Point(2, 166)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 12)
        Me.Label19.TabIndex = 89
        Me.Label19.Text = "刀具号"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDrill_ToolNum
        '
        Me.TextBoxDrill_ToolNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDrill_ToolNum.Location = New System.Drawing.Point(132, 164)
        Me.TextBoxDrill_ToolNum.Name = "TextBoxDrill_ToolNum"
        Me.TextBoxDrill_ToolNum.Size = New System.Drawing.Size(116, 21)
        Me.TextBoxDrill_ToolNum.TabIndex = 88
        Me.TextBoxDrill_ToolNum.Text = "0"
        Me.TextBoxDrill_ToolNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxDrill_ToolNum.WordWrap = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label20.Location = New System.Drawing.Point(2, 136)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 87
        Me.Label20.Text = "刀刃数量"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDrill_FlutesNum
        '
        Me.TextBoxDrill_FlutesNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDrill_FlutesNum.Location = New System.Drawing.Point(102, 134)
        Me.TextBoxDrill_FlutesNum.Name = "TextBoxDrill_FlutesNum"
        Me.TextBoxDrill_FlutesNum.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxDrill_FlutesNum.TabIndex = 86
        Me.TextBoxDrill_FlutesNum.Text = "2"
        Me.TextBoxDrill_FlutesNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxDrill_FlutesNum.WordWrap = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.Location = New System.Drawing.Point(2, 114)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(83, 12)
        Me.Label21.TabIndex = 85
        Me.Label21.Text = "FL - 刀刃长度"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDrill_FluteLen
        '
        Me.TextBoxDrill_FluteLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDrill_FluteLen.Location = New System.Drawing.Point(102, 112)
        Me.TextBoxDrill_FluteLen.Name = "TextBoxDrill_FluteLen"
        Me.TextBoxDrill_FluteLen.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxDrill_FluteLen.TabIndex = 84
        Me.TextBoxDrill_FluteLen.Text = "35.0"
        Me.TextBoxDrill_FluteLen.WordWrap = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label22.Location = New System.Drawing.Point(2, 92)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(59, 12)
        Me.Label22.TabIndex = 83
        Me.Label22.Text = "L  - 长度"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDrill_ToolLen
        '
        Me.TextBoxDrill_ToolLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDrill_ToolLen.Location = New System.Drawing.Point(102, 90)
        Me.TextBoxDrill_ToolLen.Name = "TextBoxDrill_ToolLen"
        Me.TextBoxDrill_ToolLen.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxDrill_ToolLen.TabIndex = 82
        Me.TextBoxDrill_ToolLen.Text = "50.0"
        Me.TextBoxDrill_ToolLen.WordWrap = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label23.Location = New System.Drawing.Point(2, 70)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(83, 12)
        Me.Label23.TabIndex = 81
        Me.Label23.Text = "CR - 拐角半径"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDrill_CornerRad
        '
        Me.TextBoxDrill_CornerRad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDrill_CornerRad.Location = New System.Drawing.Point(102, 68)
        Me.TextBoxDrill_CornerRad.Name = "TextBoxDrill_CornerRad"
        Me.TextBoxDrill_CornerRad.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxDrill_CornerRad.TabIndex = 80
        Me.TextBoxDrill_CornerRad.Text = "0.0"
        Me.TextBoxDrill_CornerRad.WordWrap = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label24.Location = New System.Drawing.Point(2, 50)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(83, 12)
        Me.Label24.TabIndex = 79
        Me.Label24.Text = "PL - 刀尖长度"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDrill_TipLen
        '
        Me.TextBoxDrill_TipLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDrill_TipLen.Location = New System.Drawing.Point(102, 46)
        Me.TextBoxDrill_TipLen.Name = "TextBoxDrill_TipLen"
        Me.TextBoxDrill_TipLen.ReadOnly = True
        Me.TextBoxDrill_TipLen.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxDrill_TipLen.TabIndex = 78
        Me.TextBoxDrill_TipLen.Text = "3.60516371416540"
        Me.TextBoxDrill_TipLen.WordWrap = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label25.Location = New System.Drawing.Point(2, 26)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(83, 12)
        Me.Label25.TabIndex = 77
        Me.Label25.Text = "PA - 刀尖角度"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDrill_TipAngle
        '
        Me.TextBoxDrill_TipAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDrill_TipAngle.Location = New System.Drawing.Point(102, 24)
        Me.TextBoxDrill_TipAngle.Name = "TextBoxDrill_TipAngle"
        Me.TextBoxDrill_TipAngle.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxDrill_TipAngle.TabIndex = 76
        Me.TextBoxDrill_TipAngle.Text = "118.0"
        Me.TextBoxDrill_TipAngle.WordWrap = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label26.Location = New System.Drawing.Point(2, 4)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 12)
        Me.Label26.TabIndex = 75
        Me.Label26.Text = "D  - 直径"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDrill_ToolDia
        '
        Me.TextBoxDrill_ToolDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDrill_ToolDia.Location = New System.Drawing.Point(102, 2)
        Me.TextBoxDrill_ToolDia.Name = "TextBoxDrill_ToolDia"
        Me.TextBoxDrill_ToolDia.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxDrill_ToolDia.TabIndex = 74
        Me.TextBoxDrill_ToolDia.Text = "12.0"
        Me.TextBoxDrill_ToolDia.WordWrap = False
        '
        'PictureBoxDrill
        '
        Me.PictureBoxDrill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxDrill.Image = CType(resources.GetObject("PictureBoxDrill.Image"), System.Drawing.Image)
        Me.PictureBoxDrill.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxDrill.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxDrill.Name = "PictureBoxDrill"
        Me.PictureBoxDrill.Size = New System.Drawing.Size(252, 120)
        Me.PictureBoxDrill.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxDrill.TabIndex = 1
        Me.PictureBoxDrill.TabStop = False
        '
        'TabPageChamfer
        '
        Me.TabPageChamfer.Controls.Add(Me.Panel4)
        Me.TabPageChamfer.Controls.Add(Me.PictureBoxChamfer)
        Me.TabPageChamfer.Location = New System.Drawing.Point(4, 24)
        Me.TabPageChamfer.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageChamfer.Name = "TabPageChamfer"
        Me.TabPageChamfer.Size = New System.Drawing.Size(256, 394)
        Me.TabPageChamfer.TabIndex = 2
        Me.TabPageChamfer.Text = "倒角刀"
        Me.TabPageChamfer.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.TextBoxChmf_ZOffset)
        Me.Panel4.Controls.Add(Me.Label30)
        Me.Panel4.Controls.Add(Me.TextBoxChmf_RadAdjust)
        Me.Panel4.Controls.Add(Me.Label31)
        Me.Panel4.Controls.Add(Me.TextBoxChmf_LenAdjust)
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Controls.Add(Me.TextBoxChmf_ToolNum)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Controls.Add(Me.TextBoxChmf_FlutesNum)
        Me.Panel4.Controls.Add(Me.Label34)
        Me.Panel4.Controls.Add(Me.TextBoxChmf_ToolFluteLen)
        Me.Panel4.Controls.Add(Me.Label35)
        Me.Panel4.Controls.Add(Me.TextBoxChmf_ToolLen)
        Me.Panel4.Controls.Add(Me.Label36)
        Me.Panel4.Controls.Add(Me.TextBoxChmf_ChmfAngle)
        Me.Panel4.Controls.Add(Me.Label38)
        Me.Panel4.Controls.Add(Me.TextBoxChmf_ChmfLen)
        Me.Panel4.Controls.Add(Me.Label39)
        Me.Panel4.Controls.Add(Me.TextBoxChmf_CornerRad)
        Me.Panel4.Controls.Add(Me.Label40)
        Me.Panel4.Controls.Add(Me.TextBoxChmf_ToolDia)
        Me.Panel4.Location = New System.Drawing.Point(2, 126)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(252, 264)
        Me.Panel4.TabIndex = 79
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label29.Location = New System.Drawing.Point(2, 240)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(59, 12)
        Me.Label29.TabIndex = 95
        Me.Label29.Text = "刀具Z偏置"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxChmf_ZOffset
        '
        Me.TextBoxChmf_ZOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChmf_ZOffset.Location = New System.Drawing.Point(132, 238)
        Me.TextBoxChmf_ZOffset.Name = "TextBoxChmf_ZOffset"
        Me.TextBoxChmf_ZOffset.Size = New System.Drawing.Size(116, 21)
        Me.TextBoxChmf_ZOffset.TabIndex = 94
        Me.TextBoxChmf_ZOffset.Text = "0.0"
        Me.TextBoxChmf_ZOffset.WordWrap = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label30.Location = New System.Drawing.Point(1, 210)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(125, 12)
        Me.Label30.TabIndex = 93
        Me.Label30.Text = "刀具半径补偿寄存器号"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxChmf_RadAdjust
        '
        Me.TextBoxChmf_RadAdjust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChmf_RadAdjust.Location = New System.Drawing.Point(132, 208)
        Me.TextBoxChmf_RadAdjust.Name = "TextBoxChmf_RadAdjust"
        Me.TextBoxChmf_RadAdjust.Size = New System.Drawing.Size(116, 21)
        Me.TextBoxChmf_RadAdjust.TabIndex = 92
        Me.TextBoxChmf_RadAdjust.Text = "0"
        Me.TextBoxChmf_RadAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxChmf_RadAdjust.WordWrap = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label31.Location = New System.Drawing.Point(1, 188)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(125, 12)
        Me.Label31.TabIndex = 91
        Me.Label31.Text = "刀具长度补偿寄存器号"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxChmf_LenAdjust
        '
        Me.TextBoxChmf_LenAdjust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChmf_LenAdjust.Location = New System.Drawing.Point(132, 186)
        Me.TextBoxChmf_LenAdjust.Name = "TextBoxChmf_LenAdjust"
        Me.TextBoxChmf_LenAdjust.Size = New System.Drawing.Size(116, 21)
        Me.TextBoxChmf_LenAdjust.TabIndex = 90
        Me.TextBoxChmf_LenAdjust.Text = "0"
        Me.TextBoxChmf_LenAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxChmf_LenAdjust.WordWrap = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label32.Location = New System.Drawing.Point(2, 166)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(41, 12)
        Me.Label32.TabIndex = 89
        Me.Label32.Text = "刀具号"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxChmf_ToolNum
        '
        Me.TextBoxChmf_ToolNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChmf_ToolNum.Location = New System.Drawing.Point(132, 164)
        Me.TextBoxChmf_ToolNum.Name = "TextBoxChmf_ToolNum"
        Me.TextBoxChmf_ToolNum.Size = New System.Drawing.Size(116, 21)
        Me.TextBoxChmf_ToolNum.TabIndex = 88
        Me.TextBoxChmf_ToolNum.Text = "0"
        Me.TextBoxChmf_ToolNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxChmf_ToolNum.WordWrap = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label33.Location = New System.Drawing.Point(2, 136)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 12)
        Me.Label33.TabIndex = 87
        Me.Label33.Text = "刀刃数量"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxChmf_FlutesNum
        '
        Me.TextBoxChmf_FlutesNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChmf_FlutesNum.Location = New System.Drawing.Point(102, 134)
        Me.TextBoxChmf_FlutesNum.Name = "TextBoxChmf_FlutesNum"
        Me.TextBoxChmf_FlutesNum.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxChmf_FlutesNum.TabIndex = 86
        Me.TextBoxChmf_FlutesNum.Text = "2"
        Me.TextBoxChmf_FlutesNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxChmf_FlutesNum.WordWrap = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label34.Location = New System.Drawing.Point(2, 114)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(83, 12)
        Me.Label34.TabIndex = 85
        Me.Label34.Text = "FL - 刀刃长度"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxChmf_ToolFluteLen
        '
        Me.TextBoxChmf_ToolFluteLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChmf_ToolFluteLen.Location = New System.Drawing.Point(102, 112)
        Me.TextBoxChmf_ToolFluteLen.Name = "TextBoxChmf_ToolFluteLen"
        Me.TextBoxChmf_ToolFluteLen.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxChmf_ToolFluteLen.TabIndex = 84
        Me.TextBoxChmf_ToolFluteLen.Text = "50.0"
        Me.TextBoxChmf_ToolFluteLen.WordWrap = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label35.Location = New System.Drawing.Point(2, 92)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(59, 12)
        Me.Label35.TabIndex = 83
        Me.Label35.Text = "L  - 长度"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxChmf_ToolLen
        '
        Me.TextBoxChmf_ToolLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChmf_ToolLen.Location = New System.Drawing.Point(102, 90)
        Me.TextBoxChmf_ToolLen.Name = "TextBoxChmf_ToolLen"
        Me.TextBoxChmf_ToolLen.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxChmf_ToolLen.TabIndex = 82
        Me.TextBoxChmf_ToolLen.Text = "75.0"
        Me.TextBoxChmf_ToolLen.WordWrap = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label36.Location = New System.Drawing.Point(2, 70)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(83, 12)
        Me.Label36.TabIndex = 81
        Me.Label36.Text = "B  - 斜角角度"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxChmf_ChmfAngle
        '
        Me.TextBoxChmf_ChmfAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChmf_ChmfAngle.Location = New System.Drawing.Point(102, 68)
        Me.TextBoxChmf_ChmfAngle.Name = "TextBoxChmf_ChmfAngle"
        Me.TextBoxChmf_ChmfAngle.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxChmf_ChmfAngle.TabIndex = 80
        Me.TextBoxChmf_ChmfAngle.Text = "45.0"
        Me.TextBoxChmf_ChmfAngle.WordWrap = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label38.Location = New System.Drawing.Point(2, 50)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(83, 12)
        Me.Label38.TabIndex = 79
        Me.Label38.Text = "C  - 斜角长度"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxChmf_ChmfLen
        '
        Me.TextBoxChmf_ChmfLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChmf_ChmfLen.Location = New System.Drawing.Point(102, 46)
        Me.TextBoxChmf_ChmfLen.Name = "TextBoxChmf_ChmfLen"
        Me.TextBoxChmf_ChmfLen.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxChmf_ChmfLen.TabIndex = 78
        Me.TextBoxChmf_ChmfLen.Text = "6.0"
        Me.TextBoxChmf_ChmfLen.WordWrap = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label39.Location = New System.Drawing.Point(2, 26)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(71, 12)
        Me.Label39.TabIndex = 77
        Me.Label39.Text = "R1 - 下半径"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxChmf_CornerRad
        '
        Me.TextBoxChmf_CornerRad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChmf_CornerRad.Location = New System.Drawing.Point(102, 24)
        Me.TextBoxChmf_CornerRad.Name = "TextBoxChmf_CornerRad"
        Me.TextBoxChmf_CornerRad.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxChmf_CornerRad.TabIndex = 76
        Me.TextBoxChmf_CornerRad.Text = "0.0"
        Me.TextBoxChmf_CornerRad.WordWrap = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label40.Location = New System.Drawing.Point(2, 4)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(59, 12)
        Me.Label40.TabIndex = 75
        Me.Label40.Text = "D  - 直径"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxChmf_ToolDia
        '
        Me.TextBoxChmf_ToolDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxChmf_ToolDia.Location = New System.Drawing.Point(102, 2)
        Me.TextBoxChmf_ToolDia.Name = "TextBoxChmf_ToolDia"
        Me.TextBoxChmf_ToolDia.Size = New System.Drawing.Size(146, 21)
        Me.TextBoxChmf_ToolDia.TabIndex = 74
        Me.TextBoxChmf_ToolDia.Text = "20.0"
        Me.TextBoxChmf_ToolDia.WordWrap = False
        '
        'PictureBoxChamfer
        '
        Me.PictureBoxChamfer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxChamfer.Image = CType(resources.GetObject("PictureBoxChamfer.Image"), System.Drawing.Image)
        Me.PictureBoxChamfer.Location = New System.Drawing.Point(2, 2)
        Me.PictureBoxChamfer.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxChamfer.Name = "PictureBoxChamfer"
        Me.PictureBoxChamfer.Size = New System.Drawing.Size(252, 120)
        Me.PictureBoxChamfer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxChamfer.TabIndex = 1
        Me.PictureBoxChamfer.TabStop = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label43.Location = New System.Drawing.Point(4, 6)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 12)
        Me.Label43.TabIndex = 77
        Me.Label43.Text = "刀具名称"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxToolName
        '
        Me.TextBoxToolName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxToolName.Location = New System.Drawing.Point(62, 4)
        Me.TextBoxToolName.Name = "TextBoxToolName"
        Me.TextBoxToolName.Size = New System.Drawing.Size(198, 21)
        Me.TextBoxToolName.TabIndex = 76
        Me.TextBoxToolName.Text = "EM20"
        Me.TextBoxToolName.WordWrap = False
        '
        'LabelDefaultTool
        '
        Me.LabelDefaultTool.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelDefaultTool.AutoSize = True
        Me.LabelDefaultTool.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDefaultTool.Location = New System.Drawing.Point(4, 492)
        Me.LabelDefaultTool.Name = "LabelDefaultTool"
        Me.LabelDefaultTool.Size = New System.Drawing.Size(53, 12)
        Me.LabelDefaultTool.TabIndex = 90
        Me.LabelDefaultTool.Text = "默认刀具"
        Me.LabelDefaultTool.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox_AutoToolName
        '
        Me.CheckBox_AutoToolName.AutoSize = True
        Me.CheckBox_AutoToolName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_AutoToolName.Location = New System.Drawing.Point(4, 30)
        Me.CheckBox_AutoToolName.Name = "CheckBox_AutoToolName"
        Me.CheckBox_AutoToolName.Size = New System.Drawing.Size(69, 16)
        Me.CheckBox_AutoToolName.TabIndex = 164
        Me.CheckBox_AutoToolName.Text = "自动名称"
        Me.ToolTip1.SetToolTip(Me.CheckBox_AutoToolName, "软件会自动命名刀具，详细命名规则，请点击<说明>，进行查看。")
        Me.CheckBox_AutoToolName.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label44.Location = New System.Drawing.Point(76, 32)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(29, 12)
        Me.Label44.TabIndex = 165
        Me.Label44.Text = "说明"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnApply
        '
        Me.BtnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnApply.Location = New System.Drawing.Point(126, 486)
        Me.BtnApply.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(44, 24)
        Me.BtnApply.TabIndex = 166
        Me.BtnApply.Text = "应用"
        Me.BtnApply.UseVisualStyleBackColor = True
        Me.BtnApply.Visible = False
        '
        'CheckBoxNameAdd
        '
        Me.CheckBoxNameAdd.AutoSize = True
        Me.CheckBoxNameAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxNameAdd.Location = New System.Drawing.Point(114, 30)
        Me.CheckBoxNameAdd.Name = "CheckBoxNameAdd"
        Me.CheckBoxNameAdd.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxNameAdd.TabIndex = 167
        Me.CheckBoxNameAdd.Text = "附加名称"
        Me.ToolTip1.SetToolTip(Me.CheckBoxNameAdd, "有时候，需要创建多个规格相同的刀具，此时，需要附加名称。")
        Me.CheckBoxNameAdd.UseVisualStyleBackColor = True
        '
        'TextBoxNameAdd
        '
        Me.TextBoxNameAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxNameAdd.Location = New System.Drawing.Point(188, 30)
        Me.TextBoxNameAdd.Name = "TextBoxNameAdd"
        Me.TextBoxNameAdd.Size = New System.Drawing.Size(72, 21)
        Me.TextBoxNameAdd.TabIndex = 168
        Me.TextBoxNameAdd.Text = "R"
        Me.TextBoxNameAdd.WordWrap = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 1)
        Me.Label1.TabIndex = 169
        Me.Label1.Text = "刀具Z偏置"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(66, 492)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 170
        Me.Label12.Text = "刀具材料"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormSelectDalbezoMillTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(264, 511)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxNameAdd)
        Me.Controls.Add(Me.CheckBoxNameAdd)
        Me.Controls.Add(Me.BtnApply)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.CheckBox_AutoToolName)
        Me.Controls.Add(Me.LabelDefaultTool)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.TextBoxToolName)
        Me.Controls.Add(Me.TabControlToolCreate)
        Me.Controls.Add(Me.BtnCreateTool)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSelectDalbezoMillTool"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "创建加工刀具"
        Me.TabControlToolCreate.ResumeLayout(False)
        Me.TabPageEndMill.ResumeLayout(False)
        Me.PanelToolParam.ResumeLayout(False)
        Me.PanelToolParam.PerformLayout()
        CType(Me.PictureBoxEndMill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageDrill.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBoxDrill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageChamfer.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBoxChamfer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnCreateTool As System.Windows.Forms.Button
    Friend WithEvents TabControlToolCreate As System.Windows.Forms.TabControl
    Friend WithEvents TabPageEndMill As System.Windows.Forms.TabPage
    Friend WithEvents TabPageDrill As System.Windows.Forms.TabPage
    Friend WithEvents TabPageChamfer As System.Windows.Forms.TabPage
    Friend WithEvents PictureBoxEndMill As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxDrill As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxChamfer As System.Windows.Forms.PictureBox
    Friend WithEvents PanelToolParam As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMill_RadAdjust As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMill_LengthAdjust As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMill_ToolNum As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMill_FlutesNum As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMill_ToolFluteLen As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMill_ToolLength As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMill_TipAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMill_TapperHalfAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMill_CornerRad As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMill_ToolDia As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMill_zOffset As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDrill_YzOffset As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDrill_XOffset As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDrill_LenAdjust As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDrill_ToolNum As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDrill_FlutesNum As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDrill_FluteLen As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDrill_ToolLen As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDrill_CornerRad As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDrill_TipLen As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDrill_TipAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDrill_ToolDia As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBoxChmf_ZOffset As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TextBoxChmf_RadAdjust As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextBoxChmf_LenAdjust As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBoxChmf_ToolNum As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TextBoxChmf_FlutesNum As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TextBoxChmf_ToolFluteLen As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TextBoxChmf_ToolLen As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TextBoxChmf_ChmfAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TextBoxChmf_ChmfLen As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TextBoxChmf_CornerRad As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TextBoxChmf_ToolDia As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TextBoxToolName As System.Windows.Forms.TextBox
    Friend WithEvents LabelDefaultTool As System.Windows.Forms.Label
    Friend WithEvents CheckBox_AutoToolName As System.Windows.Forms.CheckBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents BtnApply As System.Windows.Forms.Button
    Friend WithEvents CheckBoxNameAdd As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxNameAdd As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
