Partial Class FormFont_More
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Rdb_ClosedFont1 = New System.Windows.Forms.RadioButton()
        Me.Rdb_OpenedFont1 = New System.Windows.Forms.RadioButton()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Rdb_U_Shape1 = New System.Windows.Forms.RadioButton()
        Me.Rdb_Trapezoid_Shape1 = New System.Windows.Forms.RadioButton()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBoxFillTopDia1 = New System.Windows.Forms.TextBox()
        Me.CheckBoxSinkText1 = New System.Windows.Forms.CheckBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextBoxSingleTextWidth1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TextBoxFillSolidHeightDelat1 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TextBoxSolidFillTaper1 = New System.Windows.Forms.TextBox()
        Me.TextBoxSolidFillWidth1 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.CheckBoxSolidText1 = New System.Windows.Forms.CheckBox()
        Me.TextBoxSolidTextTaper1 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBoxSolidTextHeight1 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Chk_Arc1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxVer1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxHor1 = New System.Windows.Forms.TextBox()
        Me.TextBoxRad1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxNum1 = New System.Windows.Forms.TextBox()
        Me.TextBoxDlt1 = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.CheckBox_OffsetValue1 = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox_OffsetExtValue1 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.RadioButton_CircleEnd1 = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.RadioButton_RectEnd1 = New System.Windows.Forms.RadioButton()
        Me.TextBox_OffsetSingle1 = New System.Windows.Forms.TextBox()
        Me.TextBox_OffsetValue1 = New System.Windows.Forms.TextBox()
        Me.TextBox_CharSingle1 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ChkOffset_Single1 = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelDefFillRem1 = New System.Windows.Forms.Label()
        Me.LabelShowOtherFillCurve1 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelInsertPt1 = New System.Windows.Forms.Label()
        Me.LabelSelectCurve1 = New System.Windows.Forms.Label()
        Me.RdbOtherCurve1 = New System.Windows.Forms.RadioButton()
        Me.LabelDist1 = New System.Windows.Forms.Label()
        Me.TextBox_DistScale1 = New System.Windows.Forms.TextBox()
        Me.ChkFilletLine1 = New System.Windows.Forms.CheckBox()
        Me.TextBox_DelatChar1 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.RdbRadLine1 = New System.Windows.Forms.RadioButton()
        Me.LabelChar1 = New System.Windows.Forms.Label()
        Me.RdbCircle1 = New System.Windows.Forms.RadioButton()
        Me.TextBox_Delat1 = New System.Windows.Forms.TextBox()
        Me.TextBox_UnitDist1 = New System.Windows.Forms.TextBox()
        Me.RdBLine1 = New System.Windows.Forms.RadioButton()
        Me.Label_DiaType1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox_Angle1 = New System.Windows.Forms.TextBox()
        Me.CheckBox_DeleteInputCurve = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Rdb_ClosedFont2 = New System.Windows.Forms.RadioButton()
        Me.Rdb_OpenedFont2 = New System.Windows.Forms.RadioButton()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Rdb_U_Shape2 = New System.Windows.Forms.RadioButton()
        Me.Rdb_Trapezoid_Shape2 = New System.Windows.Forms.RadioButton()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TextBoxFillTopDia2 = New System.Windows.Forms.TextBox()
        Me.CheckBoxSinkText2 = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextBoxSingleTextWidth2 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TextBoxFillSolidHeightDelat2 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TextBoxSolidFillTaper2 = New System.Windows.Forms.TextBox()
        Me.TextBoxSolidFillWidth2 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.CheckBoxSolidText2 = New System.Windows.Forms.CheckBox()
        Me.TextBoxSolidTextTaper2 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TextBoxSolidTextHeight2 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CheckBox_OffsetValue2 = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox_OffsetExtValue2 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.RadioButton_CircleEnd2 = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox_OffsetSingle2 = New System.Windows.Forms.TextBox()
        Me.RadioButton_RectEnd2 = New System.Windows.Forms.RadioButton()
        Me.TextBox_CharSingle2 = New System.Windows.Forms.TextBox()
        Me.TextBox_OffsetValue2 = New System.Windows.Forms.TextBox()
        Me.ChkOffset_Single2 = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LabelDefFillRem2 = New System.Windows.Forms.Label()
        Me.LabelShowOtherFillCurve2 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelInsertPt2 = New System.Windows.Forms.Label()
        Me.LabelSelectCurve2 = New System.Windows.Forms.Label()
        Me.RdbOtherCurve2 = New System.Windows.Forms.RadioButton()
        Me.LabelDist2 = New System.Windows.Forms.Label()
        Me.TextBox_DistScale2 = New System.Windows.Forms.TextBox()
        Me.ChkFilletLine2 = New System.Windows.Forms.CheckBox()
        Me.TextBox_DelatChar2 = New System.Windows.Forms.TextBox()
        Me.LabelChar2 = New System.Windows.Forms.Label()
        Me.RdbRadLine2 = New System.Windows.Forms.RadioButton()
        Me.TextBox_Delat2 = New System.Windows.Forms.TextBox()
        Me.RdbCircle2 = New System.Windows.Forms.RadioButton()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox_UnitDist2 = New System.Windows.Forms.TextBox()
        Me.RdBLine2 = New System.Windows.Forms.RadioButton()
        Me.Label_DiaType2 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox_Angle2 = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Chk_Arc2 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxVer2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxHor2 = New System.Windows.Forms.TextBox()
        Me.TextBoxRad2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBoxNum2 = New System.Windows.Forms.TextBox()
        Me.TextBoxDlt2 = New System.Windows.Forms.TextBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.Chk_LockCharHight = New System.Windows.Forms.CheckBox()
        Me.CheckBox_0W2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_0W1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_RoughOffset1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_RoughOffset2 = New System.Windows.Forms.CheckBox()
        Me.ChkOverlap = New System.Windows.Forms.CheckBox()
        Me.ChkFillByLib2 = New System.Windows.Forms.CheckBox()
        Me.ChkFillByLib1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxExtenFillLine = New System.Windows.Forms.CheckBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.CheckBoxHoleMoveFollowSingleOffset = New System.Windows.Forms.CheckBox()
        Me.TextBoxFillLineExtenValue = New System.Windows.Forms.TextBox()
        Me.CheckBoxDrawCharHole = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBoxCharHoleDia = New System.Windows.Forms.TextBox()
        Me.LabelReset2 = New System.Windows.Forms.Label()
        Me.LabelReset1 = New System.Windows.Forms.Label()
        Me.LabelShow2 = New System.Windows.Forms.Label()
        Me.LabelShow1 = New System.Windows.Forms.Label()
        Me.TextBox_WScaleValue2 = New System.Windows.Forms.TextBox()
        Me.TextBox_WScaleValue1 = New System.Windows.Forms.TextBox()
        Me.TextBox_WScaleChar2 = New System.Windows.Forms.TextBox()
        Me.TextBox_WScaleChar1 = New System.Windows.Forms.TextBox()
        Me.RdbSingleOffset = New System.Windows.Forms.RadioButton()
        Me.RdbDoubleOffset = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LabelSetupOffset = New System.Windows.Forms.Label()
        Me.CheckBoxConnetTanCurveForOffset = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBoxAddArc5 = New System.Windows.Forms.TextBox()
        Me.TextBoxAddArc4 = New System.Windows.Forms.TextBox()
        Me.TextBoxAddArc3 = New System.Windows.Forms.TextBox()
        Me.TextBoxAddArc2 = New System.Windows.Forms.TextBox()
        Me.TextBoxAddArc1 = New System.Windows.Forms.TextBox()
        Me.RdbAddSpecifyChar = New System.Windows.Forms.RadioButton()
        Me.RdbBlankNoAddArc = New System.Windows.Forms.RadioButton()
        Me.Rdb_AllAddArc = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TextBoxNotchRad = New System.Windows.Forms.TextBox()
        Me.CheckBoxMaxNotchAngle = New System.Windows.Forms.CheckBox()
        Me.TextBoxMaxNotchAngle = New System.Windows.Forms.TextBox()
        Me.CheckBoxBlendVert = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.RdbStandardOffset = New System.Windows.Forms.RadioButton()
        Me.RdbAdvancedOffset = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ChkHighLight = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelSelectScaleDia = New System.Windows.Forms.Label()
        Me.TextBox_WValue1 = New System.Windows.Forms.TextBox()
        Me.TextBox_WValue2 = New System.Windows.Forms.TextBox()
        Me.RdbBeltWidth = New System.Windows.Forms.RadioButton()
        Me.TextBox_RadBeltWidth = New System.Windows.Forms.TextBox()
        Me.CheckBoxRadScale = New System.Windows.Forms.CheckBox()
        Me.TextBox_ScaleDia = New System.Windows.Forms.TextBox()
        Me.TextBox_RadScale = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.RdbCharWidthValue = New System.Windows.Forms.RadioButton()
        Me.RdbCharWidthScale = New System.Windows.Forms.RadioButton()
        Me.RdbBeltScale = New System.Windows.Forms.RadioButton()
        Me.GroupBoxRadialScale = New System.Windows.Forms.GroupBox()
        Me.CheckBox_ScaleRadiusUseCharHeight = New System.Windows.Forms.CheckBox()
        Me.Label_SetupLetter1 = New System.Windows.Forms.Label()
        Me.Label_SetupLetter2 = New System.Windows.Forms.Label()
        Me.Panel7.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxRadialScale.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.FlowLayoutPanel3)
        Me.Panel7.Controls.Add(Me.Label65)
        Me.Panel7.Controls.Add(Me.Rdb_U_Shape1)
        Me.Panel7.Controls.Add(Me.Rdb_Trapezoid_Shape1)
        Me.Panel7.Controls.Add(Me.Label32)
        Me.Panel7.Controls.Add(Me.TextBoxFillTopDia1)
        Me.Panel7.Controls.Add(Me.CheckBoxSinkText1)
        Me.Panel7.Controls.Add(Me.Label61)
        Me.Panel7.Controls.Add(Me.Label37)
        Me.Panel7.Controls.Add(Me.TextBoxSingleTextWidth1)
        Me.Panel7.Controls.Add(Me.Label24)
        Me.Panel7.Controls.Add(Me.Label49)
        Me.Panel7.Controls.Add(Me.TextBoxFillSolidHeightDelat1)
        Me.Panel7.Controls.Add(Me.Label41)
        Me.Panel7.Controls.Add(Me.TextBoxSolidFillTaper1)
        Me.Panel7.Controls.Add(Me.TextBoxSolidFillWidth1)
        Me.Panel7.Controls.Add(Me.Label40)
        Me.Panel7.Controls.Add(Me.CheckBoxSolidText1)
        Me.Panel7.Controls.Add(Me.TextBoxSolidTextTaper1)
        Me.Panel7.Controls.Add(Me.Label44)
        Me.Panel7.Controls.Add(Me.TextBoxSolidTextHeight1)
        Me.Panel7.Controls.Add(Me.Label46)
        Me.Panel7.Location = New System.Drawing.Point(2, 296)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(278, 168)
        Me.Panel7.TabIndex = 131
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.AutoSize = True
        Me.FlowLayoutPanel3.Controls.Add(Me.Rdb_ClosedFont1)
        Me.FlowLayoutPanel3.Controls.Add(Me.Rdb_OpenedFont1)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(146, 6)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(120, 16)
        Me.FlowLayoutPanel3.TabIndex = 152
        '
        'Rdb_ClosedFont1
        '
        Me.Rdb_ClosedFont1.AutoSize = True
        Me.Rdb_ClosedFont1.Checked = True
        Me.Rdb_ClosedFont1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_ClosedFont1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Rdb_ClosedFont1.ImageIndex = 1
        Me.Rdb_ClosedFont1.Location = New System.Drawing.Point(0, 0)
        Me.Rdb_ClosedFont1.Margin = New System.Windows.Forms.Padding(0)
        Me.Rdb_ClosedFont1.Name = "Rdb_ClosedFont1"
        Me.Rdb_ClosedFont1.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_ClosedFont1.TabIndex = 128
        Me.Rdb_ClosedFont1.TabStop = True
        Me.Rdb_ClosedFont1.Text = "轮廓字"
        Me.ToolTip1.SetToolTip(Me.Rdb_ClosedFont1, "实心或空心字")
        Me.Rdb_ClosedFont1.UseVisualStyleBackColor = True
        '
        'Rdb_OpenedFont1
        '
        Me.Rdb_OpenedFont1.AutoSize = True
        Me.Rdb_OpenedFont1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_OpenedFont1.ImageIndex = 0
        Me.Rdb_OpenedFont1.Location = New System.Drawing.Point(62, 0)
        Me.Rdb_OpenedFont1.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_OpenedFont1.Name = "Rdb_OpenedFont1"
        Me.Rdb_OpenedFont1.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_OpenedFont1.TabIndex = 129
        Me.Rdb_OpenedFont1.Text = "单线字"
        Me.ToolTip1.SetToolTip(Me.Rdb_OpenedFont1, "单线字")
        Me.Rdb_OpenedFont1.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(80, 146)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(89, 12)
        Me.Label65.TabIndex = 151
        Me.Label65.Text = "填充线剖面形状"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Rdb_U_Shape1
        '
        Me.Rdb_U_Shape1.AutoSize = True
        Me.Rdb_U_Shape1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_U_Shape1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rdb_U_Shape1.Location = New System.Drawing.Point(226, 144)
        Me.Rdb_U_Shape1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Rdb_U_Shape1.Name = "Rdb_U_Shape1"
        Me.Rdb_U_Shape1.Size = New System.Drawing.Size(40, 16)
        Me.Rdb_U_Shape1.TabIndex = 149
        Me.Rdb_U_Shape1.Text = "U形"
        Me.Rdb_U_Shape1.UseVisualStyleBackColor = True
        '
        'Rdb_Trapezoid_Shape1
        '
        Me.Rdb_Trapezoid_Shape1.AutoSize = True
        Me.Rdb_Trapezoid_Shape1.Checked = True
        Me.Rdb_Trapezoid_Shape1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_Trapezoid_Shape1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rdb_Trapezoid_Shape1.Location = New System.Drawing.Point(176, 144)
        Me.Rdb_Trapezoid_Shape1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Rdb_Trapezoid_Shape1.Name = "Rdb_Trapezoid_Shape1"
        Me.Rdb_Trapezoid_Shape1.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_Trapezoid_Shape1.TabIndex = 148
        Me.Rdb_Trapezoid_Shape1.TabStop = True
        Me.Rdb_Trapezoid_Shape1.Text = "梯形"
        Me.Rdb_Trapezoid_Shape1.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(160, 98)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 12)
        Me.Label32.TabIndex = 147
        Me.Label32.Text = "顶部直径"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFillTopDia1
        '
        Me.TextBoxFillTopDia1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFillTopDia1.Location = New System.Drawing.Point(220, 96)
        Me.TextBoxFillTopDia1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxFillTopDia1.Name = "TextBoxFillTopDia1"
        Me.TextBoxFillTopDia1.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxFillTopDia1.TabIndex = 146
        Me.TextBoxFillTopDia1.Text = "0.1"
        '
        'CheckBoxSinkText1
        '
        Me.CheckBoxSinkText1.AutoSize = True
        Me.CheckBoxSinkText1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSinkText1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxSinkText1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxSinkText1.Location = New System.Drawing.Point(84, 6)
        Me.CheckBoxSinkText1.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxSinkText1.Name = "CheckBoxSinkText1"
        Me.CheckBoxSinkText1.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxSinkText1.TabIndex = 145
        Me.CheckBoxSinkText1.Text = "凹字"
        Me.CheckBoxSinkText1.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label61.Location = New System.Drawing.Point(160, 32)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(83, 12)
        Me.Label61.TabIndex = 144
        Me.Label61.Text = "填充线部分："
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label37.Location = New System.Drawing.Point(6, 32)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 12)
        Me.Label37.TabIndex = 143
        Me.Label37.Text = "文字部分："
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxSingleTextWidth1
        '
        Me.TextBoxSingleTextWidth1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSingleTextWidth1.Location = New System.Drawing.Point(66, 52)
        Me.TextBoxSingleTextWidth1.Name = "TextBoxSingleTextWidth1"
        Me.TextBoxSingleTextWidth1.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxSingleTextWidth1.TabIndex = 142
        Me.TextBoxSingleTextWidth1.Text = "0.4"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 54)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 12)
        Me.Label24.TabIndex = 141
        Me.Label24.Text = "文字线宽"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(160, 76)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(53, 12)
        Me.Label49.TabIndex = 127
        Me.Label49.Text = "低于文字"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFillSolidHeightDelat1
        '
        Me.TextBoxFillSolidHeightDelat1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFillSolidHeightDelat1.Location = New System.Drawing.Point(220, 74)
        Me.TextBoxFillSolidHeightDelat1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxFillSolidHeightDelat1.Name = "TextBoxFillSolidHeightDelat1"
        Me.TextBoxFillSolidHeightDelat1.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxFillSolidHeightDelat1.TabIndex = 126
        Me.TextBoxFillSolidHeightDelat1.Text = "0.2"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(160, 120)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 12)
        Me.Label41.TabIndex = 123
        Me.Label41.Text = "双侧斜度"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxSolidFillTaper1
        '
        Me.TextBoxSolidFillTaper1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSolidFillTaper1.Location = New System.Drawing.Point(220, 118)
        Me.TextBoxSolidFillTaper1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxSolidFillTaper1.Name = "TextBoxSolidFillTaper1"
        Me.TextBoxSolidFillTaper1.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxSolidFillTaper1.TabIndex = 122
        Me.TextBoxSolidFillTaper1.Text = "60"
        '
        'TextBoxSolidFillWidth1
        '
        Me.TextBoxSolidFillWidth1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSolidFillWidth1.Location = New System.Drawing.Point(220, 52)
        Me.TextBoxSolidFillWidth1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxSolidFillWidth1.Name = "TextBoxSolidFillWidth1"
        Me.TextBoxSolidFillWidth1.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxSolidFillWidth1.TabIndex = 121
        Me.TextBoxSolidFillWidth1.Text = "0.2"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(160, 54)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(53, 12)
        Me.Label40.TabIndex = 120
        Me.Label40.Text = "填充线宽"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxSolidText1
        '
        Me.CheckBoxSolidText1.AutoSize = True
        Me.CheckBoxSolidText1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSolidText1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxSolidText1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxSolidText1.Location = New System.Drawing.Point(4, 6)
        Me.CheckBoxSolidText1.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxSolidText1.Name = "CheckBoxSolidText1"
        Me.CheckBoxSolidText1.Size = New System.Drawing.Size(73, 16)
        Me.CheckBoxSolidText1.TabIndex = 114
        Me.CheckBoxSolidText1.Text = "创建实体"
        Me.CheckBoxSolidText1.UseVisualStyleBackColor = True
        '
        'TextBoxSolidTextTaper1
        '
        Me.TextBoxSolidTextTaper1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSolidTextTaper1.Location = New System.Drawing.Point(66, 96)
        Me.TextBoxSolidTextTaper1.Name = "TextBoxSolidTextTaper1"
        Me.TextBoxSolidTextTaper1.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxSolidTextTaper1.TabIndex = 119
        Me.TextBoxSolidTextTaper1.Text = "0"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 98)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(53, 12)
        Me.Label44.TabIndex = 118
        Me.Label44.Text = "双侧斜度"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxSolidTextHeight1
        '
        Me.TextBoxSolidTextHeight1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSolidTextHeight1.Location = New System.Drawing.Point(66, 74)
        Me.TextBoxSolidTextHeight1.Name = "TextBoxSolidTextHeight1"
        Me.TextBoxSolidTextHeight1.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxSolidTextHeight1.TabIndex = 116
        Me.TextBoxSolidTextHeight1.Text = "0.6"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 76)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(35, 12)
        Me.Label46.TabIndex = 115
        Me.Label46.Text = "深/高"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Chk_Arc1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TextBoxVer1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TextBoxHor1)
        Me.Panel1.Controls.Add(Me.TextBoxRad1)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.TextBoxNum1)
        Me.Panel1.Controls.Add(Me.TextBoxDlt1)
        Me.Panel1.Location = New System.Drawing.Point(2, 24)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(278, 76)
        Me.Panel1.TabIndex = 129
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label33.Location = New System.Drawing.Point(124, 8)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 12)
        Me.Label33.TabIndex = 14
        Me.Label33.Text = "说明"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chk_Arc1
        '
        Me.Chk_Arc1.AutoSize = True
        Me.Chk_Arc1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_Arc1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Chk_Arc1.Location = New System.Drawing.Point(4, 6)
        Me.Chk_Arc1.Name = "Chk_Arc1"
        Me.Chk_Arc1.Size = New System.Drawing.Size(112, 16)
        Me.Chk_Arc1.TabIndex = 0
        Me.Chk_Arc1.Text = "添加动态同心圆"
        Me.Chk_Arc1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(140, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "基准半径"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxVer1
        '
        Me.TextBoxVer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxVer1.Location = New System.Drawing.Point(64, 50)
        Me.TextBoxVer1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxVer1.Name = "TextBoxVer1"
        Me.TextBoxVer1.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxVer1.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(140, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "半径增量"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "垂直偏移"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(182, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "数量"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxHor1
        '
        Me.TextBoxHor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHor1.Location = New System.Drawing.Point(64, 28)
        Me.TextBoxHor1.Name = "TextBoxHor1"
        Me.TextBoxHor1.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxHor1.TabIndex = 11
        '
        'TextBoxRad1
        '
        Me.TextBoxRad1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRad1.Location = New System.Drawing.Point(198, 28)
        Me.TextBoxRad1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxRad1.Name = "TextBoxRad1"
        Me.TextBoxRad1.Size = New System.Drawing.Size(74, 21)
        Me.TextBoxRad1.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "水平偏移"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxNum1
        '
        Me.TextBoxNum1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxNum1.Location = New System.Drawing.Point(218, 6)
        Me.TextBoxNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxNum1.MaxLength = 0
        Me.TextBoxNum1.Name = "TextBoxNum1"
        Me.TextBoxNum1.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxNum1.TabIndex = 5
        '
        'TextBoxDlt1
        '
        Me.TextBoxDlt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDlt1.Location = New System.Drawing.Point(198, 50)
        Me.TextBoxDlt1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxDlt1.Name = "TextBoxDlt1"
        Me.TextBoxDlt1.Size = New System.Drawing.Size(74, 21)
        Me.TextBoxDlt1.TabIndex = 6
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.CheckBox_OffsetValue1)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.TextBox_OffsetExtValue1)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.RadioButton_CircleEnd1)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.RadioButton_RectEnd1)
        Me.Panel3.Controls.Add(Me.TextBox_OffsetSingle1)
        Me.Panel3.Controls.Add(Me.TextBox_OffsetValue1)
        Me.Panel3.Controls.Add(Me.TextBox_CharSingle1)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.ChkOffset_Single1)
        Me.Panel3.Location = New System.Drawing.Point(2, 212)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(278, 80)
        Me.Panel3.TabIndex = 130
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label31.Location = New System.Drawing.Point(4, 60)
        Me.Label31.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(125, 12)
        Me.Label31.TabIndex = 141
        Me.Label31.Text = "不封闭曲线的端部形状"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox_OffsetValue1
        '
        Me.CheckBox_OffsetValue1.AutoSize = True
        Me.CheckBox_OffsetValue1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_OffsetValue1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_OffsetValue1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBox_OffsetValue1.Location = New System.Drawing.Point(4, 6)
        Me.CheckBox_OffsetValue1.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_OffsetValue1.Name = "CheckBox_OffsetValue1"
        Me.CheckBox_OffsetValue1.Size = New System.Drawing.Size(73, 16)
        Me.CheckBox_OffsetValue1.TabIndex = 114
        Me.CheckBox_OffsetValue1.Text = "偏置轮廓"
        Me.CheckBox_OffsetValue1.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label29.Location = New System.Drawing.Point(238, 34)
        Me.Label29.Margin = New System.Windows.Forms.Padding(0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(29, 12)
        Me.Label29.TabIndex = 140
        Me.Label29.Text = "还原"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_OffsetExtValue1
        '
        Me.TextBox_OffsetExtValue1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_OffsetExtValue1.Location = New System.Drawing.Point(234, 6)
        Me.TextBox_OffsetExtValue1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_OffsetExtValue1.Name = "TextBox_OffsetExtValue1"
        Me.TextBox_OffsetExtValue1.Size = New System.Drawing.Size(36, 21)
        Me.TextBox_OffsetExtValue1.TabIndex = 119
        Me.TextBox_OffsetExtValue1.Text = "10"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label30.Location = New System.Drawing.Point(206, 34)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 12)
        Me.Label30.TabIndex = 139
        Me.Label30.Text = "查看"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadioButton_CircleEnd1
        '
        Me.RadioButton_CircleEnd1.AutoSize = True
        Me.RadioButton_CircleEnd1.Checked = True
        Me.RadioButton_CircleEnd1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_CircleEnd1.Location = New System.Drawing.Point(156, 58)
        Me.RadioButton_CircleEnd1.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButton_CircleEnd1.Name = "RadioButton_CircleEnd1"
        Me.RadioButton_CircleEnd1.Size = New System.Drawing.Size(46, 16)
        Me.RadioButton_CircleEnd1.TabIndex = 120
        Me.RadioButton_CircleEnd1.TabStop = True
        Me.RadioButton_CircleEnd1.Text = "圆头"
        Me.RadioButton_CircleEnd1.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(176, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 118
        Me.Label17.Text = "延伸系数"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadioButton_RectEnd1
        '
        Me.RadioButton_RectEnd1.AutoSize = True
        Me.RadioButton_RectEnd1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_RectEnd1.Location = New System.Drawing.Point(218, 58)
        Me.RadioButton_RectEnd1.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButton_RectEnd1.Name = "RadioButton_RectEnd1"
        Me.RadioButton_RectEnd1.Size = New System.Drawing.Size(46, 16)
        Me.RadioButton_RectEnd1.TabIndex = 121
        Me.RadioButton_RectEnd1.Text = "方头"
        Me.RadioButton_RectEnd1.UseVisualStyleBackColor = True
        '
        'TextBox_OffsetSingle1
        '
        Me.TextBox_OffsetSingle1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_OffsetSingle1.Location = New System.Drawing.Point(158, 32)
        Me.TextBox_OffsetSingle1.Name = "TextBox_OffsetSingle1"
        Me.TextBox_OffsetSingle1.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_OffsetSingle1.TabIndex = 124
        '
        'TextBox_OffsetValue1
        '
        Me.TextBox_OffsetValue1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_OffsetValue1.Location = New System.Drawing.Point(112, 6)
        Me.TextBox_OffsetValue1.Name = "TextBox_OffsetValue1"
        Me.TextBox_OffsetValue1.Size = New System.Drawing.Size(58, 21)
        Me.TextBox_OffsetValue1.TabIndex = 116
        Me.TextBox_OffsetValue1.Text = "1"
        '
        'TextBox_CharSingle1
        '
        Me.TextBox_CharSingle1.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBox_CharSingle1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CharSingle1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_CharSingle1.Location = New System.Drawing.Point(126, 30)
        Me.TextBox_CharSingle1.MaxLength = 1
        Me.TextBox_CharSingle1.Name = "TextBox_CharSingle1"
        Me.TextBox_CharSingle1.Size = New System.Drawing.Size(30, 23)
        Me.TextBox_CharSingle1.TabIndex = 125
        Me.TextBox_CharSingle1.Text = "A"
        Me.TextBox_CharSingle1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_CharSingle1.WordWrap = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(78, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 115
        Me.Label19.Text = "宽度"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkOffset_Single1
        '
        Me.ChkOffset_Single1.AutoSize = True
        Me.ChkOffset_Single1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkOffset_Single1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ChkOffset_Single1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ChkOffset_Single1.Location = New System.Drawing.Point(4, 32)
        Me.ChkOffset_Single1.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkOffset_Single1.Name = "ChkOffset_Single1"
        Me.ChkOffset_Single1.Size = New System.Drawing.Size(117, 16)
        Me.ChkOffset_Single1.TabIndex = 123
        Me.ChkOffset_Single1.Text = "单独调整延伸系数"
        Me.ChkOffset_Single1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.LabelDefFillRem1)
        Me.Panel2.Controls.Add(Me.LabelShowOtherFillCurve1)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.LabelInsertPt1)
        Me.Panel2.Controls.Add(Me.LabelSelectCurve1)
        Me.Panel2.Controls.Add(Me.RdbOtherCurve1)
        Me.Panel2.Controls.Add(Me.LabelDist1)
        Me.Panel2.Controls.Add(Me.TextBox_DistScale1)
        Me.Panel2.Controls.Add(Me.ChkFilletLine1)
        Me.Panel2.Controls.Add(Me.TextBox_DelatChar1)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.RdbRadLine1)
        Me.Panel2.Controls.Add(Me.LabelChar1)
        Me.Panel2.Controls.Add(Me.RdbCircle1)
        Me.Panel2.Controls.Add(Me.TextBox_Delat1)
        Me.Panel2.Controls.Add(Me.TextBox_UnitDist1)
        Me.Panel2.Controls.Add(Me.RdBLine1)
        Me.Panel2.Controls.Add(Me.Label_DiaType1)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.TextBox_Angle1)
        Me.Panel2.Location = New System.Drawing.Point(2, 104)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(278, 104)
        Me.Panel2.TabIndex = 129
        '
        'LabelDefFillRem1
        '
        Me.LabelDefFillRem1.AutoSize = True
        Me.LabelDefFillRem1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDefFillRem1.Location = New System.Drawing.Point(232, 32)
        Me.LabelDefFillRem1.Name = "LabelDefFillRem1"
        Me.LabelDefFillRem1.Size = New System.Drawing.Size(29, 12)
        Me.LabelDefFillRem1.TabIndex = 147
        Me.LabelDefFillRem1.Text = "说明"
        Me.LabelDefFillRem1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelShowOtherFillCurve1
        '
        Me.LabelShowOtherFillCurve1.AutoSize = True
        Me.LabelShowOtherFillCurve1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelShowOtherFillCurve1.Location = New System.Drawing.Point(196, 32)
        Me.LabelShowOtherFillCurve1.Name = "LabelShowOtherFillCurve1"
        Me.LabelShowOtherFillCurve1.Size = New System.Drawing.Size(29, 12)
        Me.LabelShowOtherFillCurve1.TabIndex = 146
        Me.LabelShowOtherFillCurve1.Text = "显示"
        Me.LabelShowOtherFillCurve1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label23.Location = New System.Drawing.Point(4, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 12)
        Me.Label23.TabIndex = 145
        Me.Label23.Text = "微调："
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 144
        Me.Label4.Text = "填充参数："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelInsertPt1
        '
        Me.LabelInsertPt1.AutoSize = True
        Me.LabelInsertPt1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelInsertPt1.Location = New System.Drawing.Point(152, 32)
        Me.LabelInsertPt1.Name = "LabelInsertPt1"
        Me.LabelInsertPt1.Size = New System.Drawing.Size(41, 12)
        Me.LabelInsertPt1.TabIndex = 142
        Me.LabelInsertPt1.Text = "基准点"
        Me.LabelInsertPt1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelInsertPt1, "基准点，就是对准文字中心的那个点")
        '
        'LabelSelectCurve1
        '
        Me.LabelSelectCurve1.AutoSize = True
        Me.LabelSelectCurve1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectCurve1.Location = New System.Drawing.Point(74, 32)
        Me.LabelSelectCurve1.Name = "LabelSelectCurve1"
        Me.LabelSelectCurve1.Size = New System.Drawing.Size(77, 12)
        Me.LabelSelectCurve1.TabIndex = 141
        Me.LabelSelectCurve1.Text = "选择任意曲线"
        Me.LabelSelectCurve1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbOtherCurve1
        '
        Me.RdbOtherCurve1.AutoSize = True
        Me.RdbOtherCurve1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbOtherCurve1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbOtherCurve1.Location = New System.Drawing.Point(4, 30)
        Me.RdbOtherCurve1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdbOtherCurve1.Name = "RdbOtherCurve1"
        Me.RdbOtherCurve1.Size = New System.Drawing.Size(70, 16)
        Me.RdbOtherCurve1.TabIndex = 140
        Me.RdbOtherCurve1.Text = "任意曲线"
        Me.RdbOtherCurve1.UseVisualStyleBackColor = True
        '
        'LabelDist1
        '
        Me.LabelDist1.AutoSize = True
        Me.LabelDist1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDist1.Location = New System.Drawing.Point(186, 56)
        Me.LabelDist1.Name = "LabelDist1"
        Me.LabelDist1.Size = New System.Drawing.Size(29, 12)
        Me.LabelDist1.TabIndex = 127
        Me.LabelDist1.Text = "间距"
        Me.LabelDist1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_DistScale1
        '
        Me.TextBox_DistScale1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_DistScale1.Location = New System.Drawing.Point(198, 78)
        Me.TextBox_DistScale1.Name = "TextBox_DistScale1"
        Me.TextBox_DistScale1.Size = New System.Drawing.Size(34, 21)
        Me.TextBox_DistScale1.TabIndex = 126
        '
        'ChkFilletLine1
        '
        Me.ChkFilletLine1.AutoSize = True
        Me.ChkFilletLine1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkFilletLine1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ChkFilletLine1.Location = New System.Drawing.Point(4, 6)
        Me.ChkFilletLine1.Name = "ChkFilletLine1"
        Me.ChkFilletLine1.Size = New System.Drawing.Size(73, 16)
        Me.ChkFilletLine1.TabIndex = 7
        Me.ChkFilletLine1.Text = "填充图案"
        Me.ChkFilletLine1.UseVisualStyleBackColor = True
        '
        'TextBox_DelatChar1
        '
        Me.TextBox_DelatChar1.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBox_DelatChar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_DelatChar1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_DelatChar1.Location = New System.Drawing.Point(48, 76)
        Me.TextBox_DelatChar1.MaxLength = 1
        Me.TextBox_DelatChar1.Name = "TextBox_DelatChar1"
        Me.TextBox_DelatChar1.Size = New System.Drawing.Size(32, 23)
        Me.TextBox_DelatChar1.TabIndex = 21
        Me.TextBox_DelatChar1.Text = "A"
        Me.TextBox_DelatChar1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_DelatChar1.WordWrap = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label25.Location = New System.Drawing.Point(240, 80)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 125
        Me.Label25.Text = "还原"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbRadLine1
        '
        Me.RdbRadLine1.AutoSize = True
        Me.RdbRadLine1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbRadLine1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbRadLine1.Location = New System.Drawing.Point(210, 6)
        Me.RdbRadLine1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdbRadLine1.Name = "RdbRadLine1"
        Me.RdbRadLine1.Size = New System.Drawing.Size(58, 16)
        Me.RdbRadLine1.TabIndex = 20
        Me.RdbRadLine1.Text = "径向线"
        Me.RdbRadLine1.UseVisualStyleBackColor = True
        '
        'LabelChar1
        '
        Me.LabelChar1.AutoSize = True
        Me.LabelChar1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelChar1.Location = New System.Drawing.Point(86, 80)
        Me.LabelChar1.Name = "LabelChar1"
        Me.LabelChar1.Size = New System.Drawing.Size(71, 12)
        Me.LabelChar1.TabIndex = 8
        Me.LabelChar1.Text = "起始值/系数"
        Me.LabelChar1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbCircle1
        '
        Me.RdbCircle1.AutoSize = True
        Me.RdbCircle1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbCircle1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbCircle1.Location = New System.Drawing.Point(144, 6)
        Me.RdbCircle1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdbCircle1.Name = "RdbCircle1"
        Me.RdbCircle1.Size = New System.Drawing.Size(58, 16)
        Me.RdbCircle1.TabIndex = 19
        Me.RdbCircle1.Text = "同心圆"
        Me.RdbCircle1.UseVisualStyleBackColor = True
        '
        'TextBox_Delat1
        '
        Me.TextBox_Delat1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Delat1.Location = New System.Drawing.Point(162, 78)
        Me.TextBox_Delat1.Name = "TextBox_Delat1"
        Me.TextBox_Delat1.Size = New System.Drawing.Size(34, 21)
        Me.TextBox_Delat1.TabIndex = 9
        '
        'TextBox_UnitDist1
        '
        Me.TextBox_UnitDist1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_UnitDist1.Location = New System.Drawing.Point(220, 54)
        Me.TextBox_UnitDist1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_UnitDist1.Name = "TextBox_UnitDist1"
        Me.TextBox_UnitDist1.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_UnitDist1.TabIndex = 18
        '
        'RdBLine1
        '
        Me.RdBLine1.AutoSize = True
        Me.RdBLine1.Checked = True
        Me.RdBLine1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBLine1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdBLine1.Location = New System.Drawing.Point(80, 6)
        Me.RdBLine1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdBLine1.Name = "RdBLine1"
        Me.RdBLine1.Size = New System.Drawing.Size(58, 16)
        Me.RdBLine1.TabIndex = 14
        Me.RdBLine1.TabStop = True
        Me.RdBLine1.Text = "平行线"
        Me.RdBLine1.UseVisualStyleBackColor = True
        '
        'Label_DiaType1
        '
        Me.Label_DiaType1.AutoSize = True
        Me.Label_DiaType1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_DiaType1.Location = New System.Drawing.Point(160, 56)
        Me.Label_DiaType1.Name = "Label_DiaType1"
        Me.Label_DiaType1.Size = New System.Drawing.Size(53, 12)
        Me.Label_DiaType1.TabIndex = 17
        Me.Label_DiaType1.Text = "中径间距"
        Me.Label_DiaType1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(70, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "斜度"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Angle1
        '
        Me.TextBox_Angle1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Angle1.Location = New System.Drawing.Point(104, 54)
        Me.TextBox_Angle1.Name = "TextBox_Angle1"
        Me.TextBox_Angle1.Size = New System.Drawing.Size(48, 21)
        Me.TextBox_Angle1.TabIndex = 16
        '
        'CheckBox_DeleteInputCurve
        '
        Me.CheckBox_DeleteInputCurve.AutoSize = True
        Me.CheckBox_DeleteInputCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_DeleteInputCurve.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBox_DeleteInputCurve.Location = New System.Drawing.Point(230, 40)
        Me.CheckBox_DeleteInputCurve.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_DeleteInputCurve.Name = "CheckBox_DeleteInputCurve"
        Me.CheckBox_DeleteInputCurve.Size = New System.Drawing.Size(93, 16)
        Me.CheckBox_DeleteInputCurve.TabIndex = 117
        Me.CheckBox_DeleteInputCurve.Text = "删除原始轮廓"
        Me.CheckBox_DeleteInputCurve.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label18.Location = New System.Drawing.Point(492, 733)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 122
        Me.Label18.Text = "重要说明"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.FlowLayoutPanel4)
        Me.Panel8.Controls.Add(Me.Label68)
        Me.Panel8.Controls.Add(Me.Rdb_U_Shape2)
        Me.Panel8.Controls.Add(Me.Rdb_Trapezoid_Shape2)
        Me.Panel8.Controls.Add(Me.Label67)
        Me.Panel8.Controls.Add(Me.TextBoxFillTopDia2)
        Me.Panel8.Controls.Add(Me.CheckBoxSinkText2)
        Me.Panel8.Controls.Add(Me.Label60)
        Me.Panel8.Controls.Add(Me.Label39)
        Me.Panel8.Controls.Add(Me.TextBoxSingleTextWidth2)
        Me.Panel8.Controls.Add(Me.Label50)
        Me.Panel8.Controls.Add(Me.Label48)
        Me.Panel8.Controls.Add(Me.TextBoxFillSolidHeightDelat2)
        Me.Panel8.Controls.Add(Me.Label42)
        Me.Panel8.Controls.Add(Me.TextBoxSolidFillTaper2)
        Me.Panel8.Controls.Add(Me.TextBoxSolidFillWidth2)
        Me.Panel8.Controls.Add(Me.Label43)
        Me.Panel8.Controls.Add(Me.CheckBoxSolidText2)
        Me.Panel8.Controls.Add(Me.TextBoxSolidTextTaper2)
        Me.Panel8.Controls.Add(Me.Label45)
        Me.Panel8.Controls.Add(Me.TextBoxSolidTextHeight2)
        Me.Panel8.Controls.Add(Me.Label47)
        Me.Panel8.Location = New System.Drawing.Point(286, 296)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(278, 168)
        Me.Panel8.TabIndex = 134
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.AutoSize = True
        Me.FlowLayoutPanel4.Controls.Add(Me.Rdb_ClosedFont2)
        Me.FlowLayoutPanel4.Controls.Add(Me.Rdb_OpenedFont2)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(146, 6)
        Me.FlowLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(120, 16)
        Me.FlowLayoutPanel4.TabIndex = 156
        '
        'Rdb_ClosedFont2
        '
        Me.Rdb_ClosedFont2.AutoSize = True
        Me.Rdb_ClosedFont2.Checked = True
        Me.Rdb_ClosedFont2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_ClosedFont2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Rdb_ClosedFont2.ImageIndex = 1
        Me.Rdb_ClosedFont2.Location = New System.Drawing.Point(0, 0)
        Me.Rdb_ClosedFont2.Margin = New System.Windows.Forms.Padding(0)
        Me.Rdb_ClosedFont2.Name = "Rdb_ClosedFont2"
        Me.Rdb_ClosedFont2.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_ClosedFont2.TabIndex = 139
        Me.Rdb_ClosedFont2.TabStop = True
        Me.Rdb_ClosedFont2.Text = "轮廓字"
        Me.ToolTip1.SetToolTip(Me.Rdb_ClosedFont2, "实心或空心字")
        Me.Rdb_ClosedFont2.UseVisualStyleBackColor = True
        '
        'Rdb_OpenedFont2
        '
        Me.Rdb_OpenedFont2.AutoSize = True
        Me.Rdb_OpenedFont2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_OpenedFont2.ImageIndex = 0
        Me.Rdb_OpenedFont2.Location = New System.Drawing.Point(62, 0)
        Me.Rdb_OpenedFont2.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Rdb_OpenedFont2.Name = "Rdb_OpenedFont2"
        Me.Rdb_OpenedFont2.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_OpenedFont2.TabIndex = 140
        Me.Rdb_OpenedFont2.Text = "单线字"
        Me.ToolTip1.SetToolTip(Me.Rdb_OpenedFont2, "单线字")
        Me.Rdb_OpenedFont2.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(80, 146)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(89, 12)
        Me.Label68.TabIndex = 155
        Me.Label68.Text = "填充线剖面形状"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Rdb_U_Shape2
        '
        Me.Rdb_U_Shape2.AutoSize = True
        Me.Rdb_U_Shape2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_U_Shape2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rdb_U_Shape2.Location = New System.Drawing.Point(226, 144)
        Me.Rdb_U_Shape2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Rdb_U_Shape2.Name = "Rdb_U_Shape2"
        Me.Rdb_U_Shape2.Size = New System.Drawing.Size(40, 16)
        Me.Rdb_U_Shape2.TabIndex = 153
        Me.Rdb_U_Shape2.Text = "U形"
        Me.Rdb_U_Shape2.UseVisualStyleBackColor = True
        '
        'Rdb_Trapezoid_Shape2
        '
        Me.Rdb_Trapezoid_Shape2.AutoSize = True
        Me.Rdb_Trapezoid_Shape2.Checked = True
        Me.Rdb_Trapezoid_Shape2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_Trapezoid_Shape2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Rdb_Trapezoid_Shape2.Location = New System.Drawing.Point(176, 144)
        Me.Rdb_Trapezoid_Shape2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Rdb_Trapezoid_Shape2.Name = "Rdb_Trapezoid_Shape2"
        Me.Rdb_Trapezoid_Shape2.Size = New System.Drawing.Size(46, 16)
        Me.Rdb_Trapezoid_Shape2.TabIndex = 152
        Me.Rdb_Trapezoid_Shape2.TabStop = True
        Me.Rdb_Trapezoid_Shape2.Text = "梯形"
        Me.Rdb_Trapezoid_Shape2.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(160, 98)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(53, 12)
        Me.Label67.TabIndex = 149
        Me.Label67.Text = "顶部直径"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFillTopDia2
        '
        Me.TextBoxFillTopDia2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFillTopDia2.Location = New System.Drawing.Point(220, 96)
        Me.TextBoxFillTopDia2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxFillTopDia2.Name = "TextBoxFillTopDia2"
        Me.TextBoxFillTopDia2.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxFillTopDia2.TabIndex = 148
        Me.TextBoxFillTopDia2.Text = "0.1"
        '
        'CheckBoxSinkText2
        '
        Me.CheckBoxSinkText2.AutoSize = True
        Me.CheckBoxSinkText2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSinkText2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxSinkText2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxSinkText2.Location = New System.Drawing.Point(84, 6)
        Me.CheckBoxSinkText2.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxSinkText2.Name = "CheckBoxSinkText2"
        Me.CheckBoxSinkText2.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxSinkText2.TabIndex = 146
        Me.CheckBoxSinkText2.Text = "凹字"
        Me.CheckBoxSinkText2.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label60.Location = New System.Drawing.Point(160, 32)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(83, 12)
        Me.Label60.TabIndex = 145
        Me.Label60.Text = "填充线部分："
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label39.Location = New System.Drawing.Point(6, 32)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(70, 12)
        Me.Label39.TabIndex = 144
        Me.Label39.Text = "文字部分："
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxSingleTextWidth2
        '
        Me.TextBoxSingleTextWidth2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSingleTextWidth2.Location = New System.Drawing.Point(66, 52)
        Me.TextBoxSingleTextWidth2.Name = "TextBoxSingleTextWidth2"
        Me.TextBoxSingleTextWidth2.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxSingleTextWidth2.TabIndex = 143
        Me.TextBoxSingleTextWidth2.Text = "0.4"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(6, 54)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(53, 12)
        Me.Label50.TabIndex = 142
        Me.Label50.Text = "文字线宽"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(160, 76)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(53, 12)
        Me.Label48.TabIndex = 125
        Me.Label48.Text = "低于文字"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFillSolidHeightDelat2
        '
        Me.TextBoxFillSolidHeightDelat2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFillSolidHeightDelat2.Location = New System.Drawing.Point(220, 74)
        Me.TextBoxFillSolidHeightDelat2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxFillSolidHeightDelat2.Name = "TextBoxFillSolidHeightDelat2"
        Me.TextBoxFillSolidHeightDelat2.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxFillSolidHeightDelat2.TabIndex = 124
        Me.TextBoxFillSolidHeightDelat2.Text = "0.2"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(160, 120)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(53, 12)
        Me.Label42.TabIndex = 123
        Me.Label42.Text = "双侧斜度"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxSolidFillTaper2
        '
        Me.TextBoxSolidFillTaper2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSolidFillTaper2.Location = New System.Drawing.Point(220, 118)
        Me.TextBoxSolidFillTaper2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxSolidFillTaper2.Name = "TextBoxSolidFillTaper2"
        Me.TextBoxSolidFillTaper2.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxSolidFillTaper2.TabIndex = 122
        Me.TextBoxSolidFillTaper2.Text = "60"
        '
        'TextBoxSolidFillWidth2
        '
        Me.TextBoxSolidFillWidth2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSolidFillWidth2.Location = New System.Drawing.Point(220, 52)
        Me.TextBoxSolidFillWidth2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxSolidFillWidth2.Name = "TextBoxSolidFillWidth2"
        Me.TextBoxSolidFillWidth2.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxSolidFillWidth2.TabIndex = 121
        Me.TextBoxSolidFillWidth2.Text = "0.2"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(160, 54)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 12)
        Me.Label43.TabIndex = 120
        Me.Label43.Text = "填充线宽"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxSolidText2
        '
        Me.CheckBoxSolidText2.AutoSize = True
        Me.CheckBoxSolidText2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSolidText2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxSolidText2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxSolidText2.Location = New System.Drawing.Point(4, 6)
        Me.CheckBoxSolidText2.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxSolidText2.Name = "CheckBoxSolidText2"
        Me.CheckBoxSolidText2.Size = New System.Drawing.Size(73, 16)
        Me.CheckBoxSolidText2.TabIndex = 114
        Me.CheckBoxSolidText2.Text = "创建实体"
        Me.CheckBoxSolidText2.UseVisualStyleBackColor = True
        '
        'TextBoxSolidTextTaper2
        '
        Me.TextBoxSolidTextTaper2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSolidTextTaper2.Location = New System.Drawing.Point(66, 96)
        Me.TextBoxSolidTextTaper2.Name = "TextBoxSolidTextTaper2"
        Me.TextBoxSolidTextTaper2.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxSolidTextTaper2.TabIndex = 119
        Me.TextBoxSolidTextTaper2.Text = "0"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 98)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(53, 12)
        Me.Label45.TabIndex = 118
        Me.Label45.Text = "双侧斜度"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxSolidTextHeight2
        '
        Me.TextBoxSolidTextHeight2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSolidTextHeight2.Location = New System.Drawing.Point(66, 74)
        Me.TextBoxSolidTextHeight2.Name = "TextBoxSolidTextHeight2"
        Me.TextBoxSolidTextHeight2.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxSolidTextHeight2.TabIndex = 116
        Me.TextBoxSolidTextHeight2.Text = "0.6"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(6, 76)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(35, 12)
        Me.Label47.TabIndex = 115
        Me.Label47.Text = "深/高"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label20)
        Me.Panel6.Controls.Add(Me.CheckBox_OffsetValue2)
        Me.Panel6.Controls.Add(Me.Label28)
        Me.Panel6.Controls.Add(Me.TextBox_OffsetExtValue2)
        Me.Panel6.Controls.Add(Me.Label27)
        Me.Panel6.Controls.Add(Me.RadioButton_CircleEnd2)
        Me.Panel6.Controls.Add(Me.Label21)
        Me.Panel6.Controls.Add(Me.TextBox_OffsetSingle2)
        Me.Panel6.Controls.Add(Me.RadioButton_RectEnd2)
        Me.Panel6.Controls.Add(Me.TextBox_CharSingle2)
        Me.Panel6.Controls.Add(Me.TextBox_OffsetValue2)
        Me.Panel6.Controls.Add(Me.ChkOffset_Single2)
        Me.Panel6.Controls.Add(Me.Label22)
        Me.Panel6.Location = New System.Drawing.Point(286, 212)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(278, 80)
        Me.Panel6.TabIndex = 133
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label20.Location = New System.Drawing.Point(4, 60)
        Me.Label20.Margin = New System.Windows.Forms.Padding(0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(125, 12)
        Me.Label20.TabIndex = 139
        Me.Label20.Text = "不封闭曲线的端部形状"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox_OffsetValue2
        '
        Me.CheckBox_OffsetValue2.AutoSize = True
        Me.CheckBox_OffsetValue2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_OffsetValue2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox_OffsetValue2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBox_OffsetValue2.Location = New System.Drawing.Point(4, 6)
        Me.CheckBox_OffsetValue2.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_OffsetValue2.Name = "CheckBox_OffsetValue2"
        Me.CheckBox_OffsetValue2.Size = New System.Drawing.Size(73, 16)
        Me.CheckBox_OffsetValue2.TabIndex = 123
        Me.CheckBox_OffsetValue2.Text = "偏置轮廓"
        Me.CheckBox_OffsetValue2.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label28.Location = New System.Drawing.Point(238, 34)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 12)
        Me.Label28.TabIndex = 138
        Me.Label28.Text = "还原"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_OffsetExtValue2
        '
        Me.TextBox_OffsetExtValue2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_OffsetExtValue2.Location = New System.Drawing.Point(234, 6)
        Me.TextBox_OffsetExtValue2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_OffsetExtValue2.Name = "TextBox_OffsetExtValue2"
        Me.TextBox_OffsetExtValue2.Size = New System.Drawing.Size(36, 21)
        Me.TextBox_OffsetExtValue2.TabIndex = 128
        Me.TextBox_OffsetExtValue2.Text = "10"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label27.Location = New System.Drawing.Point(206, 34)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 12)
        Me.Label27.TabIndex = 137
        Me.Label27.Text = "查看"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadioButton_CircleEnd2
        '
        Me.RadioButton_CircleEnd2.AutoSize = True
        Me.RadioButton_CircleEnd2.Checked = True
        Me.RadioButton_CircleEnd2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_CircleEnd2.Location = New System.Drawing.Point(156, 58)
        Me.RadioButton_CircleEnd2.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButton_CircleEnd2.Name = "RadioButton_CircleEnd2"
        Me.RadioButton_CircleEnd2.Size = New System.Drawing.Size(46, 16)
        Me.RadioButton_CircleEnd2.TabIndex = 129
        Me.RadioButton_CircleEnd2.TabStop = True
        Me.RadioButton_CircleEnd2.Text = "圆头"
        Me.RadioButton_CircleEnd2.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.Location = New System.Drawing.Point(176, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 12)
        Me.Label21.TabIndex = 127
        Me.Label21.Text = "延伸系数"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_OffsetSingle2
        '
        Me.TextBox_OffsetSingle2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_OffsetSingle2.Location = New System.Drawing.Point(158, 32)
        Me.TextBox_OffsetSingle2.Name = "TextBox_OffsetSingle2"
        Me.TextBox_OffsetSingle2.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_OffsetSingle2.TabIndex = 134
        '
        'RadioButton_RectEnd2
        '
        Me.RadioButton_RectEnd2.AutoSize = True
        Me.RadioButton_RectEnd2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_RectEnd2.Location = New System.Drawing.Point(218, 58)
        Me.RadioButton_RectEnd2.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButton_RectEnd2.Name = "RadioButton_RectEnd2"
        Me.RadioButton_RectEnd2.Size = New System.Drawing.Size(46, 16)
        Me.RadioButton_RectEnd2.TabIndex = 130
        Me.RadioButton_RectEnd2.Text = "方头"
        Me.RadioButton_RectEnd2.UseVisualStyleBackColor = True
        '
        'TextBox_CharSingle2
        '
        Me.TextBox_CharSingle2.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBox_CharSingle2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CharSingle2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_CharSingle2.Location = New System.Drawing.Point(126, 30)
        Me.TextBox_CharSingle2.MaxLength = 1
        Me.TextBox_CharSingle2.Name = "TextBox_CharSingle2"
        Me.TextBox_CharSingle2.Size = New System.Drawing.Size(30, 23)
        Me.TextBox_CharSingle2.TabIndex = 135
        Me.TextBox_CharSingle2.Text = "A"
        Me.TextBox_CharSingle2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_CharSingle2.WordWrap = False
        '
        'TextBox_OffsetValue2
        '
        Me.TextBox_OffsetValue2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_OffsetValue2.Location = New System.Drawing.Point(112, 6)
        Me.TextBox_OffsetValue2.Name = "TextBox_OffsetValue2"
        Me.TextBox_OffsetValue2.Size = New System.Drawing.Size(58, 21)
        Me.TextBox_OffsetValue2.TabIndex = 125
        Me.TextBox_OffsetValue2.Text = "1"
        '
        'ChkOffset_Single2
        '
        Me.ChkOffset_Single2.AutoSize = True
        Me.ChkOffset_Single2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkOffset_Single2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ChkOffset_Single2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ChkOffset_Single2.Location = New System.Drawing.Point(4, 32)
        Me.ChkOffset_Single2.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkOffset_Single2.Name = "ChkOffset_Single2"
        Me.ChkOffset_Single2.Size = New System.Drawing.Size(117, 16)
        Me.ChkOffset_Single2.TabIndex = 133
        Me.ChkOffset_Single2.Text = "单独调整延伸系数"
        Me.ChkOffset_Single2.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(78, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 124
        Me.Label22.Text = "宽度"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.LabelDefFillRem2)
        Me.Panel5.Controls.Add(Me.LabelShowOtherFillCurve2)
        Me.Panel5.Controls.Add(Me.Label51)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.LabelInsertPt2)
        Me.Panel5.Controls.Add(Me.LabelSelectCurve2)
        Me.Panel5.Controls.Add(Me.RdbOtherCurve2)
        Me.Panel5.Controls.Add(Me.LabelDist2)
        Me.Panel5.Controls.Add(Me.TextBox_DistScale2)
        Me.Panel5.Controls.Add(Me.ChkFilletLine2)
        Me.Panel5.Controls.Add(Me.TextBox_DelatChar2)
        Me.Panel5.Controls.Add(Me.LabelChar2)
        Me.Panel5.Controls.Add(Me.RdbRadLine2)
        Me.Panel5.Controls.Add(Me.TextBox_Delat2)
        Me.Panel5.Controls.Add(Me.RdbCircle2)
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Controls.Add(Me.TextBox_UnitDist2)
        Me.Panel5.Controls.Add(Me.RdBLine2)
        Me.Panel5.Controls.Add(Me.Label_DiaType2)
        Me.Panel5.Controls.Add(Me.Label16)
        Me.Panel5.Controls.Add(Me.TextBox_Angle2)
        Me.Panel5.Location = New System.Drawing.Point(286, 104)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(278, 104)
        Me.Panel5.TabIndex = 132
        '
        'LabelDefFillRem2
        '
        Me.LabelDefFillRem2.AutoSize = True
        Me.LabelDefFillRem2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDefFillRem2.Location = New System.Drawing.Point(232, 32)
        Me.LabelDefFillRem2.Name = "LabelDefFillRem2"
        Me.LabelDefFillRem2.Size = New System.Drawing.Size(29, 12)
        Me.LabelDefFillRem2.TabIndex = 150
        Me.LabelDefFillRem2.Text = "说明"
        Me.LabelDefFillRem2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelShowOtherFillCurve2
        '
        Me.LabelShowOtherFillCurve2.AutoSize = True
        Me.LabelShowOtherFillCurve2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelShowOtherFillCurve2.Location = New System.Drawing.Point(196, 32)
        Me.LabelShowOtherFillCurve2.Name = "LabelShowOtherFillCurve2"
        Me.LabelShowOtherFillCurve2.Size = New System.Drawing.Size(29, 12)
        Me.LabelShowOtherFillCurve2.TabIndex = 149
        Me.LabelShowOtherFillCurve2.Text = "显示"
        Me.LabelShowOtherFillCurve2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label51.Location = New System.Drawing.Point(4, 80)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(41, 12)
        Me.Label51.TabIndex = 148
        Me.Label51.Text = "微调："
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 147
        Me.Label5.Text = "填充参数："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelInsertPt2
        '
        Me.LabelInsertPt2.AutoSize = True
        Me.LabelInsertPt2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelInsertPt2.Location = New System.Drawing.Point(152, 32)
        Me.LabelInsertPt2.Name = "LabelInsertPt2"
        Me.LabelInsertPt2.Size = New System.Drawing.Size(41, 12)
        Me.LabelInsertPt2.TabIndex = 145
        Me.LabelInsertPt2.Text = "基准点"
        Me.LabelInsertPt2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelSelectCurve2
        '
        Me.LabelSelectCurve2.AutoSize = True
        Me.LabelSelectCurve2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectCurve2.Location = New System.Drawing.Point(74, 32)
        Me.LabelSelectCurve2.Name = "LabelSelectCurve2"
        Me.LabelSelectCurve2.Size = New System.Drawing.Size(77, 12)
        Me.LabelSelectCurve2.TabIndex = 144
        Me.LabelSelectCurve2.Text = "选择任意曲线"
        Me.LabelSelectCurve2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbOtherCurve2
        '
        Me.RdbOtherCurve2.AutoSize = True
        Me.RdbOtherCurve2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbOtherCurve2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbOtherCurve2.Location = New System.Drawing.Point(4, 30)
        Me.RdbOtherCurve2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdbOtherCurve2.Name = "RdbOtherCurve2"
        Me.RdbOtherCurve2.Size = New System.Drawing.Size(70, 16)
        Me.RdbOtherCurve2.TabIndex = 143
        Me.RdbOtherCurve2.Text = "任意曲线"
        Me.RdbOtherCurve2.UseVisualStyleBackColor = True
        '
        'LabelDist2
        '
        Me.LabelDist2.AutoSize = True
        Me.LabelDist2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDist2.Location = New System.Drawing.Point(186, 56)
        Me.LabelDist2.Name = "LabelDist2"
        Me.LabelDist2.Size = New System.Drawing.Size(29, 12)
        Me.LabelDist2.TabIndex = 136
        Me.LabelDist2.Text = "间距"
        Me.LabelDist2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_DistScale2
        '
        Me.TextBox_DistScale2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_DistScale2.Location = New System.Drawing.Point(198, 78)
        Me.TextBox_DistScale2.Name = "TextBox_DistScale2"
        Me.TextBox_DistScale2.Size = New System.Drawing.Size(34, 21)
        Me.TextBox_DistScale2.TabIndex = 135
        '
        'ChkFilletLine2
        '
        Me.ChkFilletLine2.AutoSize = True
        Me.ChkFilletLine2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkFilletLine2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ChkFilletLine2.Location = New System.Drawing.Point(4, 6)
        Me.ChkFilletLine2.Name = "ChkFilletLine2"
        Me.ChkFilletLine2.Size = New System.Drawing.Size(73, 16)
        Me.ChkFilletLine2.TabIndex = 7
        Me.ChkFilletLine2.Text = "填充图案"
        Me.ChkFilletLine2.UseVisualStyleBackColor = True
        '
        'TextBox_DelatChar2
        '
        Me.TextBox_DelatChar2.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBox_DelatChar2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_DelatChar2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_DelatChar2.Location = New System.Drawing.Point(48, 76)
        Me.TextBox_DelatChar2.MaxLength = 1
        Me.TextBox_DelatChar2.Name = "TextBox_DelatChar2"
        Me.TextBox_DelatChar2.Size = New System.Drawing.Size(32, 23)
        Me.TextBox_DelatChar2.TabIndex = 28
        Me.TextBox_DelatChar2.Text = "A"
        Me.TextBox_DelatChar2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_DelatChar2.WordWrap = False
        '
        'LabelChar2
        '
        Me.LabelChar2.AutoSize = True
        Me.LabelChar2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelChar2.Location = New System.Drawing.Point(86, 80)
        Me.LabelChar2.Name = "LabelChar2"
        Me.LabelChar2.Size = New System.Drawing.Size(71, 12)
        Me.LabelChar2.TabIndex = 8
        Me.LabelChar2.Text = "起始值/系数"
        Me.LabelChar2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbRadLine2
        '
        Me.RdbRadLine2.AutoSize = True
        Me.RdbRadLine2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbRadLine2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbRadLine2.Location = New System.Drawing.Point(210, 6)
        Me.RdbRadLine2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdbRadLine2.Name = "RdbRadLine2"
        Me.RdbRadLine2.Size = New System.Drawing.Size(58, 16)
        Me.RdbRadLine2.TabIndex = 27
        Me.RdbRadLine2.Text = "径向线"
        Me.RdbRadLine2.UseVisualStyleBackColor = True
        '
        'TextBox_Delat2
        '
        Me.TextBox_Delat2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Delat2.Location = New System.Drawing.Point(162, 78)
        Me.TextBox_Delat2.Name = "TextBox_Delat2"
        Me.TextBox_Delat2.Size = New System.Drawing.Size(34, 21)
        Me.TextBox_Delat2.TabIndex = 9
        '
        'RdbCircle2
        '
        Me.RdbCircle2.AutoSize = True
        Me.RdbCircle2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbCircle2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbCircle2.Location = New System.Drawing.Point(144, 6)
        Me.RdbCircle2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdbCircle2.Name = "RdbCircle2"
        Me.RdbCircle2.Size = New System.Drawing.Size(58, 16)
        Me.RdbCircle2.TabIndex = 26
        Me.RdbCircle2.Text = "同心圆"
        Me.RdbCircle2.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label26.Location = New System.Drawing.Point(240, 80)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 134
        Me.Label26.Text = "还原"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_UnitDist2
        '
        Me.TextBox_UnitDist2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_UnitDist2.Location = New System.Drawing.Point(220, 54)
        Me.TextBox_UnitDist2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_UnitDist2.Name = "TextBox_UnitDist2"
        Me.TextBox_UnitDist2.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_UnitDist2.TabIndex = 25
        '
        'RdBLine2
        '
        Me.RdBLine2.AutoSize = True
        Me.RdBLine2.Checked = True
        Me.RdBLine2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBLine2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdBLine2.Location = New System.Drawing.Point(80, 6)
        Me.RdBLine2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RdBLine2.Name = "RdBLine2"
        Me.RdBLine2.Size = New System.Drawing.Size(58, 16)
        Me.RdBLine2.TabIndex = 21
        Me.RdBLine2.TabStop = True
        Me.RdBLine2.Text = "平行线"
        Me.RdBLine2.UseVisualStyleBackColor = True
        '
        'Label_DiaType2
        '
        Me.Label_DiaType2.AutoSize = True
        Me.Label_DiaType2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_DiaType2.Location = New System.Drawing.Point(160, 56)
        Me.Label_DiaType2.Name = "Label_DiaType2"
        Me.Label_DiaType2.Size = New System.Drawing.Size(53, 12)
        Me.Label_DiaType2.TabIndex = 24
        Me.Label_DiaType2.Text = "中径间距"
        Me.Label_DiaType2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(70, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "斜度"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Angle2
        '
        Me.TextBox_Angle2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Angle2.Location = New System.Drawing.Point(104, 54)
        Me.TextBox_Angle2.Name = "TextBox_Angle2"
        Me.TextBox_Angle2.Size = New System.Drawing.Size(48, 21)
        Me.TextBox_Angle2.TabIndex = 23
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label34)
        Me.Panel4.Controls.Add(Me.Chk_Arc2)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.TextBoxVer2)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.TextBoxHor2)
        Me.Panel4.Controls.Add(Me.TextBoxRad2)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.TextBoxNum2)
        Me.Panel4.Controls.Add(Me.TextBoxDlt2)
        Me.Panel4.Location = New System.Drawing.Point(286, 24)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(278, 76)
        Me.Panel4.TabIndex = 131
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label34.Location = New System.Drawing.Point(124, 8)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 12)
        Me.Label34.TabIndex = 18
        Me.Label34.Text = "说明"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chk_Arc2
        '
        Me.Chk_Arc2.AutoSize = True
        Me.Chk_Arc2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_Arc2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Chk_Arc2.Location = New System.Drawing.Point(4, 6)
        Me.Chk_Arc2.Name = "Chk_Arc2"
        Me.Chk_Arc2.Size = New System.Drawing.Size(112, 16)
        Me.Chk_Arc2.TabIndex = 0
        Me.Chk_Arc2.Text = "添加动态同心圆"
        Me.Chk_Arc2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(140, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "基准半径"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxVer2
        '
        Me.TextBoxVer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxVer2.Location = New System.Drawing.Point(64, 50)
        Me.TextBoxVer2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxVer2.Name = "TextBoxVer2"
        Me.TextBoxVer2.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxVer2.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(140, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "半径增量"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "垂直偏移"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(182, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "数量"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxHor2
        '
        Me.TextBoxHor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHor2.Location = New System.Drawing.Point(64, 28)
        Me.TextBoxHor2.Name = "TextBoxHor2"
        Me.TextBoxHor2.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxHor2.TabIndex = 15
        '
        'TextBoxRad2
        '
        Me.TextBoxRad2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRad2.Location = New System.Drawing.Point(198, 28)
        Me.TextBoxRad2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxRad2.MaxLength = 0
        Me.TextBoxRad2.Name = "TextBoxRad2"
        Me.TextBoxRad2.Size = New System.Drawing.Size(74, 21)
        Me.TextBoxRad2.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "水平偏移"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxNum2
        '
        Me.TextBoxNum2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxNum2.Location = New System.Drawing.Point(218, 6)
        Me.TextBoxNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxNum2.MaxLength = 0
        Me.TextBoxNum2.Name = "TextBoxNum2"
        Me.TextBoxNum2.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxNum2.TabIndex = 5
        '
        'TextBoxDlt2
        '
        Me.TextBoxDlt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDlt2.Location = New System.Drawing.Point(198, 50)
        Me.TextBoxDlt2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxDlt2.MaxLength = 0
        Me.TextBoxDlt2.Name = "TextBoxDlt2"
        Me.TextBoxDlt2.Size = New System.Drawing.Size(74, 21)
        Me.TextBoxDlt2.TabIndex = 6
        '
        'BtnOk
        '
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.Location = New System.Drawing.Point(520, 804)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(44, 24)
        Me.BtnOk.TabIndex = 50
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Location = New System.Drawing.Point(424, 804)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(44, 24)
        Me.BtnCancel.TabIndex = 3
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnApply
        '
        Me.BtnApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnApply.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnApply.Location = New System.Drawing.Point(472, 804)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(44, 24)
        Me.BtnApply.TabIndex = 4
        Me.BtnApply.Text = "应用"
        Me.BtnApply.UseVisualStyleBackColor = True
        '
        'Chk_LockCharHight
        '
        Me.Chk_LockCharHight.AutoSize = True
        Me.Chk_LockCharHight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_LockCharHight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Chk_LockCharHight.Location = New System.Drawing.Point(230, 18)
        Me.Chk_LockCharHight.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_LockCharHight.Name = "Chk_LockCharHight"
        Me.Chk_LockCharHight.Size = New System.Drawing.Size(93, 16)
        Me.Chk_LockCharHight.TabIndex = 123
        Me.Chk_LockCharHight.Text = "字高保持不变"
        Me.Chk_LockCharHight.UseVisualStyleBackColor = True
        '
        'CheckBox_0W2
        '
        Me.CheckBox_0W2.AutoSize = True
        Me.CheckBox_0W2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_0W2.Location = New System.Drawing.Point(4, 38)
        Me.CheckBox_0W2.Name = "CheckBox_0W2"
        Me.CheckBox_0W2.Size = New System.Drawing.Size(153, 16)
        Me.CheckBox_0W2.TabIndex = 125
        Me.CheckBox_0W2.Text = "二类字间距以字中心为准"
        Me.CheckBox_0W2.UseVisualStyleBackColor = True
        '
        'CheckBox_0W1
        '
        Me.CheckBox_0W1.AutoSize = True
        Me.CheckBox_0W1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_0W1.Location = New System.Drawing.Point(4, 16)
        Me.CheckBox_0W1.Name = "CheckBox_0W1"
        Me.CheckBox_0W1.Size = New System.Drawing.Size(153, 16)
        Me.CheckBox_0W1.TabIndex = 124
        Me.CheckBox_0W1.Text = "一类字间距以字中心为准"
        Me.CheckBox_0W1.UseVisualStyleBackColor = True
        '
        'CheckBox_RoughOffset1
        '
        Me.CheckBox_RoughOffset1.AutoSize = True
        Me.CheckBox_RoughOffset1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_RoughOffset1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBox_RoughOffset1.Location = New System.Drawing.Point(338, 18)
        Me.CheckBox_RoughOffset1.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_RoughOffset1.Name = "CheckBox_RoughOffset1"
        Me.CheckBox_RoughOffset1.Size = New System.Drawing.Size(105, 16)
        Me.CheckBox_RoughOffset1.TabIndex = 126
        Me.CheckBox_RoughOffset1.Text = "一类字粗略偏置"
        Me.CheckBox_RoughOffset1.UseVisualStyleBackColor = True
        '
        'CheckBox_RoughOffset2
        '
        Me.CheckBox_RoughOffset2.AutoSize = True
        Me.CheckBox_RoughOffset2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_RoughOffset2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBox_RoughOffset2.Location = New System.Drawing.Point(338, 40)
        Me.CheckBox_RoughOffset2.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_RoughOffset2.Name = "CheckBox_RoughOffset2"
        Me.CheckBox_RoughOffset2.Size = New System.Drawing.Size(105, 16)
        Me.CheckBox_RoughOffset2.TabIndex = 127
        Me.CheckBox_RoughOffset2.Text = "二类字粗略偏置"
        Me.CheckBox_RoughOffset2.UseVisualStyleBackColor = True
        '
        'ChkOverlap
        '
        Me.ChkOverlap.AutoSize = True
        Me.ChkOverlap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkOverlap.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ChkOverlap.Location = New System.Drawing.Point(4, 98)
        Me.ChkOverlap.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkOverlap.Name = "ChkOverlap"
        Me.ChkOverlap.Size = New System.Drawing.Size(69, 16)
        Me.ChkOverlap.TabIndex = 128
        Me.ChkOverlap.Text = "各行重叠"
        Me.ChkOverlap.UseVisualStyleBackColor = True
        '
        'ChkFillByLib2
        '
        Me.ChkFillByLib2.AutoSize = True
        Me.ChkFillByLib2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkFillByLib2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ChkFillByLib2.Location = New System.Drawing.Point(166, 38)
        Me.ChkFillByLib2.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkFillByLib2.Name = "ChkFillByLib2"
        Me.ChkFillByLib2.Size = New System.Drawing.Size(105, 16)
        Me.ChkFillByLib2.TabIndex = 130
        Me.ChkFillByLib2.Text = "二类字局部填充"
        Me.ChkFillByLib2.UseVisualStyleBackColor = True
        '
        'ChkFillByLib1
        '
        Me.ChkFillByLib1.AutoSize = True
        Me.ChkFillByLib1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkFillByLib1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ChkFillByLib1.Location = New System.Drawing.Point(166, 16)
        Me.ChkFillByLib1.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkFillByLib1.Name = "ChkFillByLib1"
        Me.ChkFillByLib1.Size = New System.Drawing.Size(105, 16)
        Me.ChkFillByLib1.TabIndex = 129
        Me.ChkFillByLib1.Text = "一类字局部填充"
        Me.ChkFillByLib1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBoxExtenFillLine)
        Me.GroupBox3.Controls.Add(Me.Label64)
        Me.GroupBox3.Controls.Add(Me.Label63)
        Me.GroupBox3.Controls.Add(Me.Label62)
        Me.GroupBox3.Controls.Add(Me.CheckBoxHoleMoveFollowSingleOffset)
        Me.GroupBox3.Controls.Add(Me.TextBoxFillLineExtenValue)
        Me.GroupBox3.Controls.Add(Me.ChkFillByLib2)
        Me.GroupBox3.Controls.Add(Me.ChkFillByLib1)
        Me.GroupBox3.Controls.Add(Me.ChkOverlap)
        Me.GroupBox3.Controls.Add(Me.CheckBox_0W1)
        Me.GroupBox3.Controls.Add(Me.CheckBox_0W2)
        Me.GroupBox3.Controls.Add(Me.CheckBoxDrawCharHole)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.TextBoxCharHoleDia)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox3.Location = New System.Drawing.Point(288, 574)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(276, 124)
        Me.GroupBox3.TabIndex = 131
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "本区其他设置"
        '
        'CheckBoxExtenFillLine
        '
        Me.CheckBoxExtenFillLine.AutoSize = True
        Me.CheckBoxExtenFillLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxExtenFillLine.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxExtenFillLine.Location = New System.Drawing.Point(90, 98)
        Me.CheckBoxExtenFillLine.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxExtenFillLine.Name = "CheckBoxExtenFillLine"
        Me.CheckBoxExtenFillLine.Size = New System.Drawing.Size(135, 16)
        Me.CheckBoxExtenFillLine.TabIndex = 148
        Me.CheckBoxExtenFillLine.Text = "延伸填充图案 延伸量"
        Me.CheckBoxExtenFillLine.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label64.Location = New System.Drawing.Point(160, 22)
        Me.Label64.Margin = New System.Windows.Forms.Padding(0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(1, 38)
        Me.Label64.TabIndex = 147
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label63.Location = New System.Drawing.Point(8, 92)
        Me.Label63.Margin = New System.Windows.Forms.Padding(0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(256, 1)
        Me.Label63.TabIndex = 146
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label62.Location = New System.Drawing.Point(8, 60)
        Me.Label62.Margin = New System.Windows.Forms.Padding(0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(256, 1)
        Me.Label62.TabIndex = 145
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxHoleMoveFollowSingleOffset
        '
        Me.CheckBoxHoleMoveFollowSingleOffset.AutoSize = True
        Me.CheckBoxHoleMoveFollowSingleOffset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxHoleMoveFollowSingleOffset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxHoleMoveFollowSingleOffset.Location = New System.Drawing.Point(164, 68)
        Me.CheckBoxHoleMoveFollowSingleOffset.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxHoleMoveFollowSingleOffset.Name = "CheckBoxHoleMoveFollowSingleOffset"
        Me.CheckBoxHoleMoveFollowSingleOffset.Size = New System.Drawing.Size(105, 16)
        Me.CheckBoxHoleMoveFollowSingleOffset.TabIndex = 143
        Me.CheckBoxHoleMoveFollowSingleOffset.Text = "随偏置边界移动"
        Me.ToolTip1.SetToolTip(Me.CheckBoxHoleMoveFollowSingleOffset, "排气孔是否跟随单向偏置的轮廓，调整位置")
        Me.CheckBoxHoleMoveFollowSingleOffset.UseVisualStyleBackColor = True
        '
        'TextBoxFillLineExtenValue
        '
        Me.TextBoxFillLineExtenValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFillLineExtenValue.Location = New System.Drawing.Point(230, 98)
        Me.TextBoxFillLineExtenValue.Name = "TextBoxFillLineExtenValue"
        Me.TextBoxFillLineExtenValue.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxFillLineExtenValue.TabIndex = 134
        Me.TextBoxFillLineExtenValue.Text = "0.3"
        '
        'CheckBoxDrawCharHole
        '
        Me.CheckBoxDrawCharHole.AutoSize = True
        Me.CheckBoxDrawCharHole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxDrawCharHole.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxDrawCharHole.Location = New System.Drawing.Point(4, 68)
        Me.CheckBoxDrawCharHole.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxDrawCharHole.Name = "CheckBoxDrawCharHole"
        Me.CheckBoxDrawCharHole.Size = New System.Drawing.Size(81, 16)
        Me.CheckBoxDrawCharHole.TabIndex = 140
        Me.CheckBoxDrawCharHole.Text = "绘制排气孔"
        Me.CheckBoxDrawCharHole.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(84, 70)
        Me.Label36.Margin = New System.Windows.Forms.Padding(0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(29, 12)
        Me.Label36.TabIndex = 141
        Me.Label36.Text = "直径"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCharHoleDia
        '
        Me.TextBoxCharHoleDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCharHoleDia.Location = New System.Drawing.Point(118, 68)
        Me.TextBoxCharHoleDia.Name = "TextBoxCharHoleDia"
        Me.TextBoxCharHoleDia.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxCharHoleDia.TabIndex = 142
        Me.TextBoxCharHoleDia.Text = "2.0"
        '
        'LabelReset2
        '
        Me.LabelReset2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelReset2.AutoSize = True
        Me.LabelReset2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelReset2.Location = New System.Drawing.Point(244, 48)
        Me.LabelReset2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelReset2.Name = "LabelReset2"
        Me.LabelReset2.Size = New System.Drawing.Size(29, 23)
        Me.LabelReset2.TabIndex = 144
        Me.LabelReset2.Text = "还原"
        Me.LabelReset2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelReset1
        '
        Me.LabelReset1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelReset1.AutoSize = True
        Me.LabelReset1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelReset1.Location = New System.Drawing.Point(244, 20)
        Me.LabelReset1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelReset1.Name = "LabelReset1"
        Me.LabelReset1.Size = New System.Drawing.Size(29, 23)
        Me.LabelReset1.TabIndex = 143
        Me.LabelReset1.Text = "还原"
        Me.LabelReset1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelShow2
        '
        Me.LabelShow2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelShow2.AutoSize = True
        Me.LabelShow2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelShow2.Location = New System.Drawing.Point(210, 48)
        Me.LabelShow2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelShow2.Name = "LabelShow2"
        Me.LabelShow2.Size = New System.Drawing.Size(29, 23)
        Me.LabelShow2.TabIndex = 142
        Me.LabelShow2.Text = "浏览"
        Me.LabelShow2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelShow1
        '
        Me.LabelShow1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelShow1.AutoSize = True
        Me.LabelShow1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelShow1.Location = New System.Drawing.Point(210, 20)
        Me.LabelShow1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelShow1.Name = "LabelShow1"
        Me.LabelShow1.Size = New System.Drawing.Size(29, 23)
        Me.LabelShow1.TabIndex = 141
        Me.LabelShow1.Text = "浏览"
        Me.LabelShow1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_WScaleValue2
        '
        Me.TextBox_WScaleValue2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_WScaleValue2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_WScaleValue2.Location = New System.Drawing.Point(85, 49)
        Me.TextBox_WScaleValue2.Name = "TextBox_WScaleValue2"
        Me.TextBox_WScaleValue2.Size = New System.Drawing.Size(56, 21)
        Me.TextBox_WScaleValue2.TabIndex = 140
        Me.TextBox_WScaleValue2.Text = "1.0"
        Me.ToolTip1.SetToolTip(Me.TextBox_WScaleValue2, "二类字符宽度系数")
        '
        'TextBox_WScaleValue1
        '
        Me.TextBox_WScaleValue1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_WScaleValue1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_WScaleValue1.Location = New System.Drawing.Point(85, 21)
        Me.TextBox_WScaleValue1.Name = "TextBox_WScaleValue1"
        Me.TextBox_WScaleValue1.Size = New System.Drawing.Size(56, 21)
        Me.TextBox_WScaleValue1.TabIndex = 139
        Me.TextBox_WScaleValue1.Text = "1.0"
        Me.ToolTip1.SetToolTip(Me.TextBox_WScaleValue1, "一类字符宽度系数")
        '
        'TextBox_WScaleChar2
        '
        Me.TextBox_WScaleChar2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_WScaleChar2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_WScaleChar2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_WScaleChar2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_WScaleChar2.Location = New System.Drawing.Point(49, 48)
        Me.TextBox_WScaleChar2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_WScaleChar2.MaxLength = 1
        Me.TextBox_WScaleChar2.Name = "TextBox_WScaleChar2"
        Me.TextBox_WScaleChar2.Size = New System.Drawing.Size(30, 23)
        Me.TextBox_WScaleChar2.TabIndex = 138
        Me.TextBox_WScaleChar2.Text = "A"
        Me.TextBox_WScaleChar2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox_WScaleChar2, "要设置的二类字符")
        Me.TextBox_WScaleChar2.WordWrap = False
        '
        'TextBox_WScaleChar1
        '
        Me.TextBox_WScaleChar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_WScaleChar1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_WScaleChar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_WScaleChar1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_WScaleChar1.Location = New System.Drawing.Point(49, 20)
        Me.TextBox_WScaleChar1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_WScaleChar1.MaxLength = 1
        Me.TextBox_WScaleChar1.Name = "TextBox_WScaleChar1"
        Me.TextBox_WScaleChar1.Size = New System.Drawing.Size(30, 23)
        Me.TextBox_WScaleChar1.TabIndex = 137
        Me.TextBox_WScaleChar1.Text = "A"
        Me.TextBox_WScaleChar1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox_WScaleChar1, "要设置的一类字符")
        Me.TextBox_WScaleChar1.WordWrap = False
        '
        'RdbSingleOffset
        '
        Me.RdbSingleOffset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbSingleOffset.AutoSize = True
        Me.RdbSingleOffset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbSingleOffset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbSingleOffset.Location = New System.Drawing.Point(69, 2)
        Me.RdbSingleOffset.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbSingleOffset.Name = "RdbSingleOffset"
        Me.RdbSingleOffset.Size = New System.Drawing.Size(70, 16)
        Me.RdbSingleOffset.TabIndex = 152
        Me.RdbSingleOffset.Text = "单向偏置"
        Me.ToolTip1.SetToolTip(Me.RdbSingleOffset, "单向偏置访法：外轮廓曲线向内偏置；内轮廓曲线向外偏置")
        Me.RdbSingleOffset.UseVisualStyleBackColor = True
        '
        'RdbDoubleOffset
        '
        Me.RdbDoubleOffset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbDoubleOffset.AutoSize = True
        Me.RdbDoubleOffset.Checked = True
        Me.RdbDoubleOffset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbDoubleOffset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbDoubleOffset.Location = New System.Drawing.Point(143, 2)
        Me.RdbDoubleOffset.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbDoubleOffset.Name = "RdbDoubleOffset"
        Me.RdbDoubleOffset.Size = New System.Drawing.Size(70, 16)
        Me.RdbDoubleOffset.TabIndex = 151
        Me.RdbDoubleOffset.TabStop = True
        Me.RdbDoubleOffset.Text = "双向偏置"
        Me.ToolTip1.SetToolTip(Me.RdbDoubleOffset, "无论内外轮廓，原始曲线均向两侧各偏置总宽度的一半。建议采用双向偏置")
        Me.RdbDoubleOffset.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(2, 2)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 2, 8, 2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 16)
        Me.Label14.TabIndex = 150
        Me.Label14.Text = "偏置方向"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelSetupOffset
        '
        Me.LabelSetupOffset.AutoSize = True
        Me.LabelSetupOffset.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSetupOffset.Location = New System.Drawing.Point(476, 42)
        Me.LabelSetupOffset.Name = "LabelSetupOffset"
        Me.LabelSetupOffset.Size = New System.Drawing.Size(53, 12)
        Me.LabelSetupOffset.TabIndex = 132
        Me.LabelSetupOffset.Text = "设置公差"
        Me.LabelSetupOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxConnetTanCurveForOffset
        '
        Me.CheckBoxConnetTanCurveForOffset.AutoSize = True
        Me.CheckBoxConnetTanCurveForOffset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxConnetTanCurveForOffset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxConnetTanCurveForOffset.Location = New System.Drawing.Point(460, 18)
        Me.CheckBoxConnetTanCurveForOffset.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxConnetTanCurveForOffset.Name = "CheckBoxConnetTanCurveForOffset"
        Me.CheckBoxConnetTanCurveForOffset.Size = New System.Drawing.Size(93, 16)
        Me.CheckBoxConnetTanCurveForOffset.TabIndex = 131
        Me.CheckBoxConnetTanCurveForOffset.Text = "曲线相切合并"
        Me.ToolTip1.SetToolTip(Me.CheckBoxConnetTanCurveForOffset, "注意：偏置失败时，勾选此项尝试。偏置正常时，不建议勾选此项。")
        Me.CheckBoxConnetTanCurveForOffset.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBoxAddArc5)
        Me.GroupBox4.Controls.Add(Me.TextBoxAddArc4)
        Me.GroupBox4.Controls.Add(Me.TextBoxAddArc3)
        Me.GroupBox4.Controls.Add(Me.TextBoxAddArc2)
        Me.GroupBox4.Controls.Add(Me.TextBoxAddArc1)
        Me.GroupBox4.Controls.Add(Me.RdbAddSpecifyChar)
        Me.GroupBox4.Controls.Add(Me.RdbBlankNoAddArc)
        Me.GroupBox4.Controls.Add(Me.Rdb_AllAddArc)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox4.Location = New System.Drawing.Point(2, 706)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Size = New System.Drawing.Size(440, 44)
        Me.GroupBox4.TabIndex = 132
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "本区一二类字添加同心圆设置"
        '
        'TextBoxAddArc5
        '
        Me.TextBoxAddArc5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAddArc5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxAddArc5.Location = New System.Drawing.Point(406, 16)
        Me.TextBoxAddArc5.MaxLength = 1
        Me.TextBoxAddArc5.Name = "TextBoxAddArc5"
        Me.TextBoxAddArc5.Size = New System.Drawing.Size(30, 23)
        Me.TextBoxAddArc5.TabIndex = 139
        Me.TextBoxAddArc5.Text = "1"
        Me.TextBoxAddArc5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxAddArc4
        '
        Me.TextBoxAddArc4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAddArc4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxAddArc4.Location = New System.Drawing.Point(374, 16)
        Me.TextBoxAddArc4.MaxLength = 1
        Me.TextBoxAddArc4.Name = "TextBoxAddArc4"
        Me.TextBoxAddArc4.Size = New System.Drawing.Size(30, 23)
        Me.TextBoxAddArc4.TabIndex = 138
        Me.TextBoxAddArc4.Text = "1"
        Me.TextBoxAddArc4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxAddArc3
        '
        Me.TextBoxAddArc3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAddArc3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxAddArc3.Location = New System.Drawing.Point(342, 16)
        Me.TextBoxAddArc3.MaxLength = 1
        Me.TextBoxAddArc3.Name = "TextBoxAddArc3"
        Me.TextBoxAddArc3.Size = New System.Drawing.Size(30, 23)
        Me.TextBoxAddArc3.TabIndex = 137
        Me.TextBoxAddArc3.Text = "1"
        Me.TextBoxAddArc3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxAddArc2
        '
        Me.TextBoxAddArc2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAddArc2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxAddArc2.Location = New System.Drawing.Point(310, 16)
        Me.TextBoxAddArc2.MaxLength = 1
        Me.TextBoxAddArc2.Name = "TextBoxAddArc2"
        Me.TextBoxAddArc2.Size = New System.Drawing.Size(30, 23)
        Me.TextBoxAddArc2.TabIndex = 136
        Me.TextBoxAddArc2.Text = "1"
        Me.TextBoxAddArc2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxAddArc1
        '
        Me.TextBoxAddArc1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAddArc1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxAddArc1.Location = New System.Drawing.Point(278, 16)
        Me.TextBoxAddArc1.MaxLength = 1
        Me.TextBoxAddArc1.Name = "TextBoxAddArc1"
        Me.TextBoxAddArc1.Size = New System.Drawing.Size(30, 23)
        Me.TextBoxAddArc1.TabIndex = 135
        Me.TextBoxAddArc1.Text = "1"
        Me.TextBoxAddArc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RdbAddSpecifyChar
        '
        Me.RdbAddSpecifyChar.AutoSize = True
        Me.RdbAddSpecifyChar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbAddSpecifyChar.Location = New System.Drawing.Point(166, 18)
        Me.RdbAddSpecifyChar.Name = "RdbAddSpecifyChar"
        Me.RdbAddSpecifyChar.Size = New System.Drawing.Size(106, 16)
        Me.RdbAddSpecifyChar.TabIndex = 134
        Me.RdbAddSpecifyChar.Text = "仅这些字符添加"
        Me.RdbAddSpecifyChar.UseVisualStyleBackColor = True
        '
        'RdbBlankNoAddArc
        '
        Me.RdbBlankNoAddArc.AutoSize = True
        Me.RdbBlankNoAddArc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbBlankNoAddArc.Location = New System.Drawing.Point(74, 18)
        Me.RdbBlankNoAddArc.Name = "RdbBlankNoAddArc"
        Me.RdbBlankNoAddArc.Size = New System.Drawing.Size(82, 16)
        Me.RdbBlankNoAddArc.TabIndex = 133
        Me.RdbBlankNoAddArc.Text = "空格不添加"
        Me.RdbBlankNoAddArc.UseVisualStyleBackColor = True
        '
        'Rdb_AllAddArc
        '
        Me.Rdb_AllAddArc.AutoSize = True
        Me.Rdb_AllAddArc.Checked = True
        Me.Rdb_AllAddArc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_AllAddArc.Location = New System.Drawing.Point(4, 18)
        Me.Rdb_AllAddArc.Name = "Rdb_AllAddArc"
        Me.Rdb_AllAddArc.Size = New System.Drawing.Size(58, 16)
        Me.Rdb_AllAddArc.TabIndex = 132
        Me.Rdb_AllAddArc.TabStop = True
        Me.Rdb_AllAddArc.Text = "全添加"
        Me.Rdb_AllAddArc.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TextBoxNotchRad)
        Me.GroupBox5.Controls.Add(Me.CheckBoxMaxNotchAngle)
        Me.GroupBox5.Controls.Add(Me.TextBoxMaxNotchAngle)
        Me.GroupBox5.Controls.Add(Me.Chk_LockCharHight)
        Me.GroupBox5.Controls.Add(Me.CheckBoxBlendVert)
        Me.GroupBox5.Controls.Add(Me.CheckBox_DeleteInputCurve)
        Me.GroupBox5.Controls.Add(Me.FlowLayoutPanel2)
        Me.GroupBox5.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox5.Controls.Add(Me.CheckBox_RoughOffset1)
        Me.GroupBox5.Controls.Add(Me.LabelSetupOffset)
        Me.GroupBox5.Controls.Add(Me.CheckBox_RoughOffset2)
        Me.GroupBox5.Controls.Add(Me.CheckBoxConnetTanCurveForOffset)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox5.Location = New System.Drawing.Point(2, 472)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Size = New System.Drawing.Size(562, 94)
        Me.GroupBox5.TabIndex = 133
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "本区轮廓偏置设置"
        '
        'TextBoxNotchRad
        '
        Me.TextBoxNotchRad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxNotchRad.Location = New System.Drawing.Point(122, 66)
        Me.TextBoxNotchRad.Name = "TextBoxNotchRad"
        Me.TextBoxNotchRad.Size = New System.Drawing.Size(70, 21)
        Me.TextBoxNotchRad.TabIndex = 150
        Me.TextBoxNotchRad.Text = "-1"
        Me.ToolTip1.SetToolTip(Me.TextBoxNotchRad, "本数据在创建三维实体文字时同样有效。输入0，倒圆半径为轮廓线宽度的一半。 输入负值，表示不倒圆")
        '
        'CheckBoxMaxNotchAngle
        '
        Me.CheckBoxMaxNotchAngle.AutoSize = True
        Me.CheckBoxMaxNotchAngle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxMaxNotchAngle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxMaxNotchAngle.Location = New System.Drawing.Point(202, 66)
        Me.CheckBoxMaxNotchAngle.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxMaxNotchAngle.Name = "CheckBoxMaxNotchAngle"
        Me.CheckBoxMaxNotchAngle.Size = New System.Drawing.Size(165, 16)
        Me.CheckBoxMaxNotchAngle.TabIndex = 149
        Me.CheckBoxMaxNotchAngle.Text = "外尖角需小于这个值才倒圆"
        Me.ToolTip1.SetToolTip(Me.CheckBoxMaxNotchAngle, "尖角倒圆附加限制条件：只有尖角小于这个角度时，才执行倒圆角")
        Me.CheckBoxMaxNotchAngle.UseVisualStyleBackColor = True
        '
        'TextBoxMaxNotchAngle
        '
        Me.TextBoxMaxNotchAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMaxNotchAngle.Location = New System.Drawing.Point(372, 66)
        Me.TextBoxMaxNotchAngle.Name = "TextBoxMaxNotchAngle"
        Me.TextBoxMaxNotchAngle.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxMaxNotchAngle.TabIndex = 148
        Me.TextBoxMaxNotchAngle.Text = "45.000"
        Me.ToolTip1.SetToolTip(Me.TextBoxMaxNotchAngle, "尖角倒圆附加限制条件：只有尖角小于这个角度时，才执行倒圆角")
        '
        'CheckBoxBlendVert
        '
        Me.CheckBoxBlendVert.AutoSize = True
        Me.CheckBoxBlendVert.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxBlendVert.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxBlendVert.Location = New System.Drawing.Point(6, 66)
        Me.CheckBoxBlendVert.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxBlendVert.Name = "CheckBoxBlendVert"
        Me.CheckBoxBlendVert.Size = New System.Drawing.Size(111, 16)
        Me.CheckBoxBlendVert.TabIndex = 135
        Me.CheckBoxBlendVert.Text = "外尖角倒圆 半径"
        Me.ToolTip1.SetToolTip(Me.CheckBoxBlendVert, "本数据在创建三维实体文字时同样有效。输入0，倒圆半径为轮廓线宽度的一半。 输入负值，表示不倒圆")
        Me.CheckBoxBlendVert.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.Label15)
        Me.FlowLayoutPanel2.Controls.Add(Me.RdbStandardOffset)
        Me.FlowLayoutPanel2.Controls.Add(Me.RdbAdvancedOffset)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(2, 16)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(215, 20)
        Me.FlowLayoutPanel2.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(2, 2)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 2, 8, 2)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 16)
        Me.Label15.TabIndex = 150
        Me.Label15.Text = "偏置类型"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbStandardOffset
        '
        Me.RdbStandardOffset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbStandardOffset.AutoSize = True
        Me.RdbStandardOffset.Checked = True
        Me.RdbStandardOffset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbStandardOffset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbStandardOffset.Location = New System.Drawing.Point(69, 2)
        Me.RdbStandardOffset.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbStandardOffset.Name = "RdbStandardOffset"
        Me.RdbStandardOffset.Size = New System.Drawing.Size(70, 16)
        Me.RdbStandardOffset.TabIndex = 151
        Me.RdbStandardOffset.TabStop = True
        Me.RdbStandardOffset.Text = "标准偏置"
        Me.ToolTip1.SetToolTip(Me.RdbStandardOffset, "只能用于封闭轮廓，封闭轮廓字体建议使用标准偏置")
        Me.RdbStandardOffset.UseVisualStyleBackColor = True
        '
        'RdbAdvancedOffset
        '
        Me.RdbAdvancedOffset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbAdvancedOffset.AutoSize = True
        Me.RdbAdvancedOffset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbAdvancedOffset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RdbAdvancedOffset.Location = New System.Drawing.Point(143, 2)
        Me.RdbAdvancedOffset.Margin = New System.Windows.Forms.Padding(2)
        Me.RdbAdvancedOffset.Name = "RdbAdvancedOffset"
        Me.RdbAdvancedOffset.Size = New System.Drawing.Size(70, 16)
        Me.RdbAdvancedOffset.TabIndex = 152
        Me.RdbAdvancedOffset.Text = "高级偏置"
        Me.ToolTip1.SetToolTip(Me.RdbAdvancedOffset, "开放式的字体曲线，采用高级偏置")
        Me.RdbAdvancedOffset.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.Label14)
        Me.FlowLayoutPanel1.Controls.Add(Me.RdbSingleOffset)
        Me.FlowLayoutPanel1.Controls.Add(Me.RdbDoubleOffset)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 38)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(215, 20)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'ChkHighLight
        '
        Me.ChkHighLight.AutoSize = True
        Me.ChkHighLight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkHighLight.ForeColor = System.Drawing.Color.Maroon
        Me.ChkHighLight.Location = New System.Drawing.Point(426, 776)
        Me.ChkHighLight.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkHighLight.Name = "ChkHighLight"
        Me.ChkHighLight.Size = New System.Drawing.Size(117, 16)
        Me.ChkHighLight.TabIndex = 133
        Me.ChkHighLight.Text = "高亮显示当前文字"
        Me.ChkHighLight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkHighLight.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 50
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 50
        Me.ToolTip1.ReshowDelay = 10
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "小提示"
        Me.ToolTip1.UseFading = False
        '
        'LabelSelectScaleDia
        '
        Me.LabelSelectScaleDia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelSelectScaleDia.AutoSize = True
        Me.LabelSelectScaleDia.Enabled = False
        Me.LabelSelectScaleDia.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectScaleDia.ForeColor = System.Drawing.Color.Maroon
        Me.LabelSelectScaleDia.Location = New System.Drawing.Point(342, 46)
        Me.LabelSelectScaleDia.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelSelectScaleDia.Name = "LabelSelectScaleDia"
        Me.LabelSelectScaleDia.Size = New System.Drawing.Size(11, 12)
        Me.LabelSelectScaleDia.TabIndex = 144
        Me.LabelSelectScaleDia.Text = "*"
        Me.LabelSelectScaleDia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectScaleDia, "选取基准直径上的任一点，获取基准直径")
        '
        'TextBox_WValue1
        '
        Me.TextBox_WValue1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_WValue1.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBox_WValue1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_WValue1.ForeColor = System.Drawing.Color.White
        Me.TextBox_WValue1.Location = New System.Drawing.Point(148, 21)
        Me.TextBox_WValue1.Name = "TextBox_WValue1"
        Me.TextBox_WValue1.Size = New System.Drawing.Size(56, 21)
        Me.TextBox_WValue1.TabIndex = 147
        Me.TextBox_WValue1.Text = "1.0"
        Me.ToolTip1.SetToolTip(Me.TextBox_WValue1, "一类字符宽度实际数值")
        '
        'TextBox_WValue2
        '
        Me.TextBox_WValue2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_WValue2.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBox_WValue2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_WValue2.ForeColor = System.Drawing.Color.White
        Me.TextBox_WValue2.Location = New System.Drawing.Point(148, 49)
        Me.TextBox_WValue2.Name = "TextBox_WValue2"
        Me.TextBox_WValue2.Size = New System.Drawing.Size(56, 21)
        Me.TextBox_WValue2.TabIndex = 148
        Me.TextBox_WValue2.Text = "1.0"
        Me.ToolTip1.SetToolTip(Me.TextBox_WValue2, "二类字符宽度实际数值")
        '
        'RdbBeltWidth
        '
        Me.RdbBeltWidth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbBeltWidth.AutoSize = True
        Me.RdbBeltWidth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbBeltWidth.ForeColor = System.Drawing.Color.Maroon
        Me.RdbBeltWidth.Location = New System.Drawing.Point(238, 18)
        Me.RdbBeltWidth.Margin = New System.Windows.Forms.Padding(2, 4, 0, 4)
        Me.RdbBeltWidth.Name = "RdbBeltWidth"
        Me.RdbBeltWidth.Size = New System.Drawing.Size(82, 16)
        Me.RdbBeltWidth.TabIndex = 150
        Me.RdbBeltWidth.Text = "缩放到宽度"
        Me.ToolTip1.SetToolTip(Me.RdbBeltWidth, "双击打开表达式输入界面")
        Me.RdbBeltWidth.UseVisualStyleBackColor = True
        '
        'TextBox_RadBeltWidth
        '
        Me.TextBox_RadBeltWidth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_RadBeltWidth.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBox_RadBeltWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_RadBeltWidth.ForeColor = System.Drawing.Color.White
        Me.TextBox_RadBeltWidth.Location = New System.Drawing.Point(324, 18)
        Me.TextBox_RadBeltWidth.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_RadBeltWidth.Name = "TextBox_RadBeltWidth"
        Me.TextBox_RadBeltWidth.Size = New System.Drawing.Size(82, 21)
        Me.TextBox_RadBeltWidth.TabIndex = 151
        Me.TextBox_RadBeltWidth.Text = "60"
        Me.ToolTip1.SetToolTip(Me.TextBox_RadBeltWidth, "双击打开表达式输入界面")
        Me.TextBox_RadBeltWidth.WordWrap = False
        '
        'CheckBoxRadScale
        '
        Me.CheckBoxRadScale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxRadScale.AutoSize = True
        Me.CheckBoxRadScale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxRadScale.ForeColor = System.Drawing.Color.Maroon
        Me.CheckBoxRadScale.Location = New System.Drawing.Point(4, 18)
        Me.CheckBoxRadScale.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.CheckBoxRadScale.Name = "CheckBoxRadScale"
        Me.CheckBoxRadScale.Size = New System.Drawing.Size(93, 16)
        Me.CheckBoxRadScale.TabIndex = 143
        Me.CheckBoxRadScale.Text = "打开径向缩放"
        Me.CheckBoxRadScale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxRadScale.UseVisualStyleBackColor = True
        '
        'TextBox_ScaleDia
        '
        Me.TextBox_ScaleDia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_ScaleDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_ScaleDia.Enabled = False
        Me.TextBox_ScaleDia.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox_ScaleDia.Location = New System.Drawing.Point(360, 44)
        Me.TextBox_ScaleDia.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_ScaleDia.Name = "TextBox_ScaleDia"
        Me.TextBox_ScaleDia.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_ScaleDia.TabIndex = 145
        Me.TextBox_ScaleDia.Text = "235"
        Me.TextBox_ScaleDia.WordWrap = False
        '
        'TextBox_RadScale
        '
        Me.TextBox_RadScale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_RadScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_RadScale.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox_RadScale.Location = New System.Drawing.Point(180, 18)
        Me.TextBox_RadScale.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_RadScale.Name = "TextBox_RadScale"
        Me.TextBox_RadScale.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_RadScale.TabIndex = 146
        Me.TextBox_RadScale.Text = "1.0"
        Me.TextBox_RadScale.WordWrap = False
        '
        'Label38
        '
        Me.Label38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label38.AutoSize = True
        Me.Label38.Enabled = False
        Me.Label38.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Maroon
        Me.Label38.Location = New System.Drawing.Point(242, 46)
        Me.Label38.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(89, 12)
        Me.Label38.TabIndex = 147
        Me.Label38.Text = "缩放基准圆直径"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox6.Controls.Add(Me.RdbCharWidthValue)
        Me.GroupBox6.Controls.Add(Me.RdbCharWidthScale)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox6.Location = New System.Drawing.Point(2, 574)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox6.Size = New System.Drawing.Size(282, 124)
        Me.GroupBox6.TabIndex = 145
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "本区字体宽度设置"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_WValue2, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_WValue1, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelReset2, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label59, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelReset1, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label52, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelShow2, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label53, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelShow1, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label54, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label55, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label56, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label57, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label58, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_WScaleValue2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_WScaleValue1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_WScaleChar1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_WScaleChar2, 1, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 40)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(276, 74)
        Me.TableLayoutPanel1.TabIndex = 149
        '
        'Label59
        '
        Me.Label59.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(3, 48)
        Me.Label59.Margin = New System.Windows.Forms.Padding(2)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(41, 23)
        Me.Label59.TabIndex = 149
        Me.Label59.Text = "二类字"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(3, 3)
        Me.Label52.Margin = New System.Windows.Forms.Padding(2)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 12)
        Me.Label52.TabIndex = 142
        Me.Label52.Text = "类型"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(49, 3)
        Me.Label53.Margin = New System.Windows.Forms.Padding(2)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(29, 12)
        Me.Label53.TabIndex = 143
        Me.Label53.Text = "字符"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(84, 3)
        Me.Label54.Margin = New System.Windows.Forms.Padding(2)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(53, 12)
        Me.Label54.TabIndex = 144
        Me.Label54.Text = "宽度系数"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(147, 3)
        Me.Label55.Margin = New System.Windows.Forms.Padding(2)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 12)
        Me.Label55.TabIndex = 145
        Me.Label55.Text = "实际宽度"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(210, 3)
        Me.Label56.Margin = New System.Windows.Forms.Padding(2)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(29, 12)
        Me.Label56.TabIndex = 146
        Me.Label56.Text = "浏览"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(244, 3)
        Me.Label57.Margin = New System.Windows.Forms.Padding(2)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(29, 12)
        Me.Label57.TabIndex = 147
        Me.Label57.Text = "还原"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label58
        '
        Me.Label58.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(3, 20)
        Me.Label58.Margin = New System.Windows.Forms.Padding(2)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(41, 23)
        Me.Label58.TabIndex = 148
        Me.Label58.Text = "一类字"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbCharWidthValue
        '
        Me.RdbCharWidthValue.AutoSize = True
        Me.RdbCharWidthValue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbCharWidthValue.Location = New System.Drawing.Point(108, 16)
        Me.RdbCharWidthValue.Name = "RdbCharWidthValue"
        Me.RdbCharWidthValue.Size = New System.Drawing.Size(94, 16)
        Me.RdbCharWidthValue.TabIndex = 146
        Me.RdbCharWidthValue.Text = "设置宽度数值"
        Me.RdbCharWidthValue.UseVisualStyleBackColor = True
        '
        'RdbCharWidthScale
        '
        Me.RdbCharWidthScale.AutoSize = True
        Me.RdbCharWidthScale.Checked = True
        Me.RdbCharWidthScale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbCharWidthScale.Location = New System.Drawing.Point(4, 16)
        Me.RdbCharWidthScale.Name = "RdbCharWidthScale"
        Me.RdbCharWidthScale.Size = New System.Drawing.Size(94, 16)
        Me.RdbCharWidthScale.TabIndex = 145
        Me.RdbCharWidthScale.TabStop = True
        Me.RdbCharWidthScale.Text = "设置宽度系数"
        Me.RdbCharWidthScale.UseVisualStyleBackColor = True
        '
        'RdbBeltScale
        '
        Me.RdbBeltScale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbBeltScale.AutoSize = True
        Me.RdbBeltScale.Checked = True
        Me.RdbBeltScale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbBeltScale.ForeColor = System.Drawing.Color.Maroon
        Me.RdbBeltScale.Location = New System.Drawing.Point(106, 18)
        Me.RdbBeltScale.Margin = New System.Windows.Forms.Padding(2, 4, 0, 4)
        Me.RdbBeltScale.Name = "RdbBeltScale"
        Me.RdbBeltScale.Size = New System.Drawing.Size(70, 16)
        Me.RdbBeltScale.TabIndex = 149
        Me.RdbBeltScale.TabStop = True
        Me.RdbBeltScale.Text = "缩放系数"
        Me.RdbBeltScale.UseVisualStyleBackColor = True
        '
        'GroupBoxRadialScale
        '
        Me.GroupBoxRadialScale.Controls.Add(Me.RdbBeltScale)
        Me.GroupBoxRadialScale.Controls.Add(Me.CheckBox_ScaleRadiusUseCharHeight)
        Me.GroupBoxRadialScale.Controls.Add(Me.TextBox_RadScale)
        Me.GroupBoxRadialScale.Controls.Add(Me.RdbBeltWidth)
        Me.GroupBoxRadialScale.Controls.Add(Me.Label38)
        Me.GroupBoxRadialScale.Controls.Add(Me.TextBox_RadBeltWidth)
        Me.GroupBoxRadialScale.Controls.Add(Me.CheckBoxRadScale)
        Me.GroupBoxRadialScale.Controls.Add(Me.LabelSelectScaleDia)
        Me.GroupBoxRadialScale.Controls.Add(Me.TextBox_ScaleDia)
        Me.GroupBoxRadialScale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBoxRadialScale.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBoxRadialScale.Location = New System.Drawing.Point(2, 758)
        Me.GroupBoxRadialScale.Name = "GroupBoxRadialScale"
        Me.GroupBoxRadialScale.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBoxRadialScale.Size = New System.Drawing.Size(412, 70)
        Me.GroupBoxRadialScale.TabIndex = 150
        Me.GroupBoxRadialScale.TabStop = False
        Me.GroupBoxRadialScale.Text = "径向缩放-以圆弧为基准线 (仅水平排布时有效，用于排布整圈图案)"
        '
        'CheckBox_ScaleRadiusUseCharHeight
        '
        Me.CheckBox_ScaleRadiusUseCharHeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_ScaleRadiusUseCharHeight.AutoSize = True
        Me.CheckBox_ScaleRadiusUseCharHeight.Checked = True
        Me.CheckBox_ScaleRadiusUseCharHeight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_ScaleRadiusUseCharHeight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_ScaleRadiusUseCharHeight.ForeColor = System.Drawing.Color.Maroon
        Me.CheckBox_ScaleRadiusUseCharHeight.Location = New System.Drawing.Point(4, 44)
        Me.CheckBox_ScaleRadiusUseCharHeight.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.CheckBox_ScaleRadiusUseCharHeight.Name = "CheckBox_ScaleRadiusUseCharHeight"
        Me.CheckBox_ScaleRadiusUseCharHeight.Size = New System.Drawing.Size(225, 16)
        Me.CheckBox_ScaleRadiusUseCharHeight.TabIndex = 148
        Me.CheckBox_ScaleRadiusUseCharHeight.Text = "以公称直径作为缩放基准圆直径(推荐)"
        Me.CheckBox_ScaleRadiusUseCharHeight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox_ScaleRadiusUseCharHeight.UseVisualStyleBackColor = True
        '
        'Label_SetupLetter1
        '
        Me.Label_SetupLetter1.AutoSize = True
        Me.Label_SetupLetter1.Location = New System.Drawing.Point(6, 4)
        Me.Label_SetupLetter1.Name = "Label_SetupLetter1"
        Me.Label_SetupLetter1.Size = New System.Drawing.Size(65, 12)
        Me.Label_SetupLetter1.TabIndex = 151
        Me.Label_SetupLetter1.Text = "一类字设置"
        Me.Label_SetupLetter1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_SetupLetter2
        '
        Me.Label_SetupLetter2.AutoSize = True
        Me.Label_SetupLetter2.Location = New System.Drawing.Point(290, 4)
        Me.Label_SetupLetter2.Name = "Label_SetupLetter2"
        Me.Label_SetupLetter2.Size = New System.Drawing.Size(65, 12)
        Me.Label_SetupLetter2.TabIndex = 152
        Me.Label_SetupLetter2.Text = "二类字设置"
        Me.Label_SetupLetter2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormFont_More
        '
        Me.AcceptButton = Me.BtnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(568, 831)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Label_SetupLetter2)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Label_SetupLetter1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBoxRadialScale)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.ChkHighLight)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.BtnApply)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.Label18)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormFont_More"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "字库高级设置"
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBoxRadialScale.ResumeLayout(False)
        Me.GroupBoxRadialScale.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
